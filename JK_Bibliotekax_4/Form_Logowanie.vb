'Logowanie operatora programu (JK_Operatorzy); po OK Logowanie_ParamT_1..6 mają parametry operatora
Public Class Form_Logowanie

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Try
            ' The operator name is trimmed but the password is used exactly as typed, because its
            ' hash must match.
            Dim _Wiersz As DataRow = Operator_Sprawdz(TextBox_Operator.Text.Trim, TextBox_Haslo.Text)
            If _Wiersz Is Nothing Then
                Label_Blad.Text = "Błędny operator lub hasło."
                ' On failure the dialog stays open with the password cleared for another try.
                TextBox_Haslo.Text = ""
                TextBox_Haslo.Select()
                Exit Sub
            End If
            Dim _Parametry(5) As String
            For i As Integer = 0 To 5
                _Parametry(i) = JK_Nothing(_Wiersz("ParamT_" & (i + 1)), "").ToString.Trim
            Next
            'puste uprawnienie (ParamT_1..4) - brak uprawnienia
            Logowanie_ParamT_1 = If(_Parametry(0) = "", "0", _Parametry(0))
            Logowanie_ParamT_2 = If(_Parametry(1) = "", "0", _Parametry(1))
            Logowanie_ParamT_3 = If(_Parametry(2) = "", "0", _Parametry(2))
            Logowanie_ParamT_4 = If(_Parametry(3) = "", "0", _Parametry(3))
            Logowanie_ParamT_5 = _Parametry(4)
            Logowanie_ParamT_6 = _Parametry(5)
            ' Form_Zmiana_Hasla later checks and updates this code.
            _Logowanie_Operator = _Wiersz("Operator").ToString.Trim
            TextBox_Operator.Text = _Logowanie_Operator
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' Database errors are shown in the label and the dialog stays open.
            Label_Blad.Text = ex.Message
        End Try
    End Sub

End Class
