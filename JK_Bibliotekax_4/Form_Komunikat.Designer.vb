<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Komunikat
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
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox_Ikona = New System.Windows.Forms.PictureBox()
        Me.Label_Tekst = New System.Windows.Forms.Label()
        Me.Button_1 = New System.Windows.Forms.Button()
        Me.Button_2 = New System.Windows.Forms.Button()
        Me.Timer_Zamknij = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox_Ikona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_Ikona
        '
        Me.PictureBox_Ikona.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Ikona.Location = New System.Drawing.Point(16, 16)
        Me.PictureBox_Ikona.Name = "PictureBox_Ikona"
        Me.PictureBox_Ikona.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox_Ikona.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Ikona.TabIndex = 0
        Me.PictureBox_Ikona.TabStop = False
        '
        'Label_Tekst
        '
        Me.Label_Tekst.AutoSize = False
        Me.Label_Tekst.BackColor = System.Drawing.Color.Transparent
        Me.Label_Tekst.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_Tekst.Location = New System.Drawing.Point(80, 16)
        Me.Label_Tekst.Name = "Label_Tekst"
        Me.Label_Tekst.Size = New System.Drawing.Size(260, 20)
        Me.Label_Tekst.TabIndex = 1
        '
        'Button_1
        '
        Me.Button_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_1.Location = New System.Drawing.Point(16, 80)
        Me.Button_1.Name = "Button_1"
        Me.Button_1.Size = New System.Drawing.Size(180, 56)
        Me.Button_1.TabIndex = 2
        Me.Button_1.UseVisualStyleBackColor = True
        '
        'Button_2
        '
        Me.Button_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_2.Location = New System.Drawing.Point(204, 80)
        Me.Button_2.Name = "Button_2"
        Me.Button_2.Size = New System.Drawing.Size(180, 56)
        Me.Button_2.TabIndex = 3
        Me.Button_2.UseVisualStyleBackColor = True
        '
        'Form_Komunikat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 150)
        Me.Controls.Add(Me.Button_2)
        Me.Controls.Add(Me.Button_1)
        Me.Controls.Add(Me.Label_Tekst)
        Me.Controls.Add(Me.PictureBox_Ikona)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Komunikat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Komunikat"
        CType(Me.PictureBox_Ikona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_Ikona As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Tekst As System.Windows.Forms.Label
    Friend WithEvents Button_1 As System.Windows.Forms.Button
    Friend WithEvents Button_2 As System.Windows.Forms.Button
    Friend WithEvents Timer_Zamknij As System.Windows.Forms.Timer
End Class
