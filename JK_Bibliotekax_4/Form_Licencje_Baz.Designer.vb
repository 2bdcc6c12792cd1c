<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Licencje_Baz
    Inherits JK_Bibliotekax_4.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DGV_Bazy = New System.Windows.Forms.DataGridView()
        Me.DGV_Bazy_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Bazy_NazwaBazy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Bazy_Licencja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        CType(Me.DGV_Bazy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        Me._Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        Me._Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'DGV_Bazy
        '
        Me.DGV_Bazy.AllowUserToAddRows = False
        Me.DGV_Bazy.AllowUserToDeleteRows = False
        Me.DGV_Bazy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Bazy.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Bazy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Bazy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Bazy_Nazwa, Me.DGV_Bazy_NazwaBazy, Me.DGV_Bazy_Licencja})
        Me.DGV_Bazy.Location = New System.Drawing.Point(12, 12)
        Me.DGV_Bazy.Name = "DGV_Bazy"
        Me.DGV_Bazy.ReadOnly = True
        Me.DGV_Bazy.RowHeadersVisible = False
        Me.DGV_Bazy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Bazy.Size = New System.Drawing.Size(560, 300)
        Me.DGV_Bazy.TabIndex = 0
        '
        'DGV_Bazy_Nazwa
        '
        Me.DGV_Bazy_Nazwa.HeaderText = "Firma"
        Me.DGV_Bazy_Nazwa.Name = "DGV_Bazy_Nazwa"
        Me.DGV_Bazy_Nazwa.ReadOnly = True
        Me.DGV_Bazy_Nazwa.Width = 170
        '
        'DGV_Bazy_NazwaBazy
        '
        Me.DGV_Bazy_NazwaBazy.HeaderText = "Baza danych"
        Me.DGV_Bazy_NazwaBazy.Name = "DGV_Bazy_NazwaBazy"
        Me.DGV_Bazy_NazwaBazy.ReadOnly = True
        Me.DGV_Bazy_NazwaBazy.Width = 170
        '
        'DGV_Bazy_Licencja
        '
        Me.DGV_Bazy_Licencja.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Bazy_Licencja.HeaderText = "Licencja"
        Me.DGV_Bazy_Licencja.Name = "DGV_Bazy_Licencja"
        Me.DGV_Bazy_Licencja.ReadOnly = True
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Zamknij.Location = New System.Drawing.Point(472, 320)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(100, 28)
        Me.Button_Zamknij.TabIndex = 1
        Me.Button_Zamknij.Text = "Zamknij"
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Form_Licencje_Baz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Zamknij
        Me.ClientSize = New System.Drawing.Size(584, 386)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.DGV_Bazy)
        Me.MinimizeBox = False
        Me.Name = "Form_Licencje_Baz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licencje baz"
        CType(Me.DGV_Bazy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_Bazy As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Bazy_Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Bazy_NazwaBazy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Bazy_Licencja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
End Class
