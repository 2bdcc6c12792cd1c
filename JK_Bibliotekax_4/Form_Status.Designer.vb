<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Status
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
        Me.RTB_Opis = New System.Windows.Forms.RichTextBox()
        Me.Label_Liczniki = New System.Windows.Forms.Label()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RTB_Opis
        '
        Me.RTB_Opis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RTB_Opis.BackColor = System.Drawing.Color.White
        Me.RTB_Opis.Location = New System.Drawing.Point(12, 12)
        Me.RTB_Opis.Name = "RTB_Opis"
        Me.RTB_Opis.ReadOnly = True
        Me.RTB_Opis.Size = New System.Drawing.Size(560, 300)
        Me.RTB_Opis.TabIndex = 0
        Me.RTB_Opis.Text = ""
        '
        'Label_Liczniki
        '
        Me.Label_Liczniki.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Liczniki.AutoSize = True
        Me.Label_Liczniki.Location = New System.Drawing.Point(12, 327)
        Me.Label_Liczniki.Name = "Label_Liczniki"
        Me.Label_Liczniki.Size = New System.Drawing.Size(140, 13)
        Me.Label_Liczniki.TabIndex = 1
        Me.Label_Liczniki.Text = "Błędów: 0   Ostrzeżeń: 0"
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.Location = New System.Drawing.Point(472, 320)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(100, 27)
        Me.Button_Zamknij.TabIndex = 2
        Me.Button_Zamknij.Text = "Zamknij"
        Me.Button_Zamknij.UseVisualStyleBackColor = True
        '
        'Form_Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Controls.Add(Me.Label_Liczniki)
        Me.Controls.Add(Me.RTB_Opis)
        Me.MinimizeBox = False
        Me.Name = "Form_Status"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Status"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RTB_Opis As System.Windows.Forms.RichTextBox
    Friend WithEvents Label_Liczniki As System.Windows.Forms.Label
    Friend WithEvents Button_Zamknij As System.Windows.Forms.Button
End Class
