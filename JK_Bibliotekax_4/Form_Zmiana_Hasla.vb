'Zmiana hasła zalogowanego operatora (JK_Operatorzy)
Friend Class Form_Zmiana_Hasla

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Try
            ' The old password is checked again against the logged-in operator before any change.
            If Operator_Sprawdz(_Logowanie_Operator, TextBox_Stare.Text) Is Nothing Then
                Label_Blad.Text = "Błędne hasło."
                TextBox_Stare.Select()
                Exit Sub
            End If
            ' The two new entries must match exactly; the check is case-sensitive.
            If TextBox_Nowe.Text <> TextBox_Powtorz.Text Then
                Label_Blad.Text = "Powtórzone hasło różni się od nowego."
                TextBox_Powtorz.Select()
                Exit Sub
            End If
            ' Stores the hash in the same form Operator_Sprawdz compares against, so the new
            ' password works at the next login.
            Tabela_Wykonaj("UPDATE JK_Operatorzy SET Haslo = @haslo WHERE Operator = @operator", False, "@haslo", Haslo_MD5(TextBox_Nowe.Text), "@operator", _Logowanie_Operator)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' Errors are shown in the label and the dialog stays open.
            Label_Blad.Text = ex.Message
        End Try
    End Sub

End Class
