<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Logowanie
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
        Me.TextBox_Operator = New System.Windows.Forms.TextBox()
        Me.TextBox_Haslo = New System.Windows.Forms.TextBox()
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
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Operator"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hasło"
        '
        'TextBox_Operator
        '
        Me.TextBox_Operator.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox_Operator.Location = New System.Drawing.Point(100, 21)
        Me.TextBox_Operator.Name = "TextBox_Operator"
        Me.TextBox_Operator.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Operator.TabIndex = 1
        '
        'TextBox_Haslo
        '
        Me.TextBox_Haslo.Location = New System.Drawing.Point(100, 53)
        Me.TextBox_Haslo.Name = "TextBox_Haslo"
        Me.TextBox_Haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Haslo.Size = New System.Drawing.Size(180, 20)
        Me.TextBox_Haslo.TabIndex = 3
        '
        'Label_Blad
        '
        Me.Label_Blad.ForeColor = System.Drawing.Color.Red
        Me.Label_Blad.Location = New System.Drawing.Point(20, 82)
        Me.Label_Blad.Name = "Label_Blad"
        Me.Label_Blad.Size = New System.Drawing.Size(260, 30)
        Me.Label_Blad.TabIndex = 4
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(100, 118)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(88, 28)
        Me.Button_OK.TabIndex = 5
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Anuluj
        '
        Me.Button_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Anuluj.Location = New System.Drawing.Point(192, 118)
        Me.Button_Anuluj.Name = "Button_Anuluj"
        Me.Button_Anuluj.Size = New System.Drawing.Size(88, 28)
        Me.Button_Anuluj.TabIndex = 6
        Me.Button_Anuluj.Text = "Anuluj"
        Me.Button_Anuluj.UseVisualStyleBackColor = True
        '
        'Form_Logowanie
        '
        Me.AcceptButton = Me.Button_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Anuluj
        Me.ClientSize = New System.Drawing.Size(304, 162)
        Me.Controls.Add(Me.Button_Anuluj)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Blad)
        Me.Controls.Add(Me.TextBox_Haslo)
        Me.Controls.Add(Me.TextBox_Operator)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Logowanie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logowanie"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TextBox_Operator As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Haslo As System.Windows.Forms.TextBox
    Friend WithEvents Label_Blad As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Anuluj As System.Windows.Forms.Button
End Class
