<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Konfiguracja
    Inherits System.Windows.Forms.Form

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
        Me.DGV_Ustawienia = New System.Windows.Forms.DataGridView()
        Me.DGV_Ustawienia_Klucz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Ustawienia_Opis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Ustawienia_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Anuluj = New System.Windows.Forms.Button()
        CType(Me.DGV_Ustawienia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Ustawienia
        '
        Me.DGV_Ustawienia.AllowUserToAddRows = False
        Me.DGV_Ustawienia.AllowUserToDeleteRows = False
        Me.DGV_Ustawienia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Ustawienia.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Ustawienia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Ustawienia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Ustawienia_Klucz, Me.DGV_Ustawienia_Opis, Me.DGV_Ustawienia_Wartosc})
        Me.DGV_Ustawienia.Location = New System.Drawing.Point(12, 12)
        Me.DGV_Ustawienia.Name = "DGV_Ustawienia"
        Me.DGV_Ustawienia.RowHeadersVisible = False
        Me.DGV_Ustawienia.Size = New System.Drawing.Size(760, 500)
        Me.DGV_Ustawienia.TabIndex = 0
        '
        'DGV_Ustawienia_Klucz
        '
        Me.DGV_Ustawienia_Klucz.HeaderText = "Klucz"
        Me.DGV_Ustawienia_Klucz.Name = "DGV_Ustawienia_Klucz"
        Me.DGV_Ustawienia_Klucz.Visible = False
        '
        'DGV_Ustawienia_Opis
        '
        Me.DGV_Ustawienia_Opis.HeaderText = "Ustawienie"
        Me.DGV_Ustawienia_Opis.Name = "DGV_Ustawienia_Opis"
        Me.DGV_Ustawienia_Opis.ReadOnly = True
        Me.DGV_Ustawienia_Opis.Width = 520
        '
        'DGV_Ustawienia_Wartosc
        '
        Me.DGV_Ustawienia_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Ustawienia_Wartosc.HeaderText = "Wartość"
        Me.DGV_Ustawienia_Wartosc.Name = "DGV_Ustawienia_Wartosc"
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.Location = New System.Drawing.Point(588, 522)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(88, 28)
        Me.Button_Zapisz.TabIndex = 1
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Anuluj.Location = New System.Drawing.Point(684, 522)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(88, 28)
        Me.Button_Anuluj.TabIndex = 2
        Me.Button_Anuluj.Text = "Anuluj"
        Me.Button_Anuluj.UseVisualStyleBackColor = True
        '
        'Form_Konfiguracja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Anuluj
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.DGV_Ustawienia)
        Me.MinimizeBox = False
        Me.Name = "Form_Konfiguracja"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfiguracja"
        CType(Me.DGV_Ustawienia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_Ustawienia As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Ustawienia_Klucz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Ustawienia_Opis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Ustawienia_Wartosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
