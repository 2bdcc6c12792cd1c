<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Operatorzy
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV_Operatorzy = New System.Windows.Forms.DataGridView()
        Me.Label_Opis = New System.Windows.Forms.Label()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Anuluj = New System.Windows.Forms.Button()
        CType(Me.DGV_Operatorzy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV_Operatorzy
        '
        Me.DGV_Operatorzy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Operatorzy.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Operatorzy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Operatorzy.ColumnHeadersHeight = 64
        Me.DGV_Operatorzy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV_Operatorzy.Location = New System.Drawing.Point(12, 12)
        Me.DGV_Operatorzy.Name = "DGV_Operatorzy"
        Me.DGV_Operatorzy.Size = New System.Drawing.Size(860, 360)
        Me.DGV_Operatorzy.TabIndex = 0
        '
        'Label_Opis
        '
        Me.Label_Opis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Opis.Location = New System.Drawing.Point(12, 380)
        Me.Label_Opis.Name = "Label_Opis"
        Me.Label_Opis.Size = New System.Drawing.Size(660, 40)
        Me.Label_Opis.TabIndex = 1
        Me.Label_Opis.Text = "Nowy operator - ostatni wiersz; usunięcie - klawisz Delete; kolumna Nowe hasło - puste pozostawia hasło bez zmian."
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.Location = New System.Drawing.Point(688, 384)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(88, 28)
        Me.Button_Zapisz.TabIndex = 2
        Me.Button_Zapisz.Text = "Zapisz"
        Me.Button_Zapisz.UseVisualStyleBackColor = True
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Anuluj.Location = New System.Drawing.Point(784, 384)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(88, 28)
        Me.Button_Anuluj.TabIndex = 3
        Me.Button_Anuluj.Text = "Anuluj"
        Me.Button_Anuluj.UseVisualStyleBackColor = True
        '
        'Form_Operatorzy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Anuluj
        Me.ClientSize = New System.Drawing.Size(884, 424)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Controls.Add(Me.Button_Zapisz)
        Me.Controls.Add(Me.Label_Opis)
        Me.Controls.Add(Me.DGV_Operatorzy)
        Me.MinimizeBox = False
        Me.Name = "Form_Operatorzy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Operatorzy"
        CType(Me.DGV_Operatorzy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV_Operatorzy As System.Windows.Forms.DataGridView
    Friend WithEvents Label_Opis As System.Windows.Forms.Label
    Friend WithEvents Button_Zapisz As System.Windows.Forms.Button
    Friend WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
