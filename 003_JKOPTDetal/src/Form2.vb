Public Class Form2
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Format the accepted number is written back with, e.g. "### ### ### ### ##0.00".
    ''' </summary>
    Public _format As String = "##############0"
    ''' <summary>
    ''' A number above this value is refused and the dialog stays open.
    ''' </summary>
    Public _Max_Wartosc As Double = Double.MaxValue

    Private Sub Form2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                e.Handled = True
                Button_OK.PerformClick()
            Case Keys.Escape
                Button_Anuluj.PerformClick()
        End Select
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        JK_Status_Bar.Visible = False
        TextBox1.SelectAll()
        TextBox1.Select()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Spaces of the digit groups are dropped and a dot is read as the decimal comma.
        Dim _Tekst As String = TextBox1.Text.Replace(" ", "").Replace(ChrW(160), "").Replace(".", ",")
        If Not IsNumeric(_Tekst) OrElse CDbl(_Tekst) > _Max_Wartosc Then
            JK_Komunikat(Form_Komunikat_Module._Tlo.Czerwony, Form_Komunikat_Module._Ikona.Wykrzyknik, "", "||Błędna wartość!" & IIf(_Max_Wartosc < Double.MaxValue, "|Wartość maksymalna: " & _Max_Wartosc, ""),,,, Form_Komunikat_Module._Button_Ikona.OK,,, DialogResult.OK)
            TextBox1.SelectAll()
            TextBox1.Select()
            Exit Sub
        End If
        TextBox1.Text = Format(CDbl(_Tekst), _format).Trim
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_Anuluj_Click(sender As Object, e As EventArgs) Handles Button_Anuluj.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
