<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Zmiana_Hasla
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Stare = New System.Windows.Forms.TextBox()
        Me.TextBox_Nowe = New System.Windows.Forms.TextBox()
        Me.TextBox_Powtorz = New System.Windows.Forms.TextBox()
        Me.Label_Blad = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Anuluj = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stare hasło"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nowe hasło"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Powtórz hasło"
        '
        'TextBox_Stare
        '
        Me.TextBox_Stare.Location = New System.Drawing.Point(110, 21)
        Me.TextBox_Stare.Name = "TextBox_Stare"
        Me.TextBox_Stare.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Stare.Size = New System.Drawing.Size(170, 20)
        Me.TextBox_Stare.TabIndex = 1
        '
        'TextBox_Nowe
        '
        Me.TextBox_Nowe.Location = New System.Drawing.Point(110, 53)
        Me.TextBox_Nowe.Name = "TextBox_Nowe"
        Me.TextBox_Nowe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Nowe.Size = New System.Drawing.Size(170, 20)
        Me.TextBox_Nowe.TabIndex = 3
        '
        'TextBox_Powtorz
        '
        Me.TextBox_Powtorz.Location = New System.Drawing.Point(110, 85)
        Me.TextBox_Powtorz.Name = "TextBox_Powtorz"
        Me.TextBox_Powtorz.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Powtorz.Size = New System.Drawing.Size(170, 20)
        Me.TextBox_Powtorz.TabIndex = 5
        '
        'Label_Blad
        '
        Me.Label_Blad.ForeColor = System.Drawing.Color.Red
        Me.Label_Blad.Location = New System.Drawing.Point(20, 114)
        Me.Label_Blad.Name = "Label_Blad"
        Me.Label_Blad.Size = New System.Drawing.Size(260, 30)
        Me.Label_Blad.TabIndex = 6
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(100, 150)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(88, 28)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Anuluj.Location = New System.Drawing.Point(192, 150)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(88, 28)
        Me.Button_Anuluj.TabIndex = 8
        Me.Button_Anuluj.Text = "Anuluj"
        Me.Button_Anuluj.UseVisualStyleBackColor = True
        '
        'Form_Zmiana_Hasla
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Anuluj
        Me.ClientSize = New System.Drawing.Size(304, 194)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Blad)
        Me.Controls.Add(Me.TextBox_Powtorz)
        Me.Controls.Add(Me.TextBox_Nowe)
        Me.Controls.Add(Me.TextBox_Stare)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Zmiana_Hasla"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zmiana hasła"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Stare As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Nowe As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Powtorz As System.Windows.Forms.TextBox
    Friend WithEvents Label_Blad As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
