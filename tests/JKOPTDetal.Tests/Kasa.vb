Imports JK_OPT_Detal

' Test helper: the till started once as the program starts it (its default Form1, the login
' answered), and the user's actions on it.
Friend Module Kasa
    Private Uruchomiona As Boolean

    ReadOnly Property F1 As Form1
        Get
            Return JK_OPT_Detal.My.MyProject.Forms.Form1
        End Get
    End Property

    ' Shows the main window as ADMIN (once) and starts an empty receipt.
    Sub Nowy_Paragon()
        If Not Uruchomiona Then
            Odpowiedz(Zaloguj("ADMIN", "admin"))
            F1.Show()
            Uruchomiona = True
        End If
        Zdarzenie(F1, "Button_AnulujParagon_Click", EventArgs.Empty)
        Module_Form_Status.Form_Status_Zamknij_Okno()
    End Sub

    Function Zaloguj(op As String, haslo As String) As Action(Of Form)
        Return Sub(f)
                   Dim l = DirectCast(f, Form_Logowanie)
                   l.TextBox_Operator.Text = op
                   Przycisk(f, "TextBox_Haslo").Text = haslo
                   Kliknij(f, "Button_OK")
               End Sub
    End Function

    ' Types a number into Form2 and confirms it.
    Function Wpisz(tekst As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, Form2).TextBox1.Text = tekst
                   Kliknij(f, "Button_OK")
               End Sub
    End Function

    ' Answers a JK_Komunikat message with its first (OK) or second button, keeping its text.
    Function Komunikat(pierwszy As Boolean, Optional tresc As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(f)
                   If tresc IsNot Nothing Then tresc.Add(Tekst(f))
                   Kliknij(f, If(pierwszy, "Button_1", "Button_2"))
               End Sub
    End Function

    Function Przycisk(f As Control, nazwa As String) As Control
        Return f.Controls.Find(nazwa, True)(0)
    End Function

    Sub Kliknij(f As Control, nazwa As String)
        DirectCast(Przycisk(f, nazwa), Button).PerformClick()
    End Sub

    ' Text typed or scanned into the search box, then Enter (or another key).
    Sub Skanuj(tekst As String)
        F1.TextBox_Szukaj.Text = tekst
        Klawisz(Keys.Enter)
    End Sub

    Sub Klawisz(k As Keys)
        Zdarzenie(F1, "TextBox_Szukaj_KeyDown", New KeyEventArgs(k))
    End Sub

    Function Pozycja(wz As Integer, wiersz As Integer, kolumna As String) As Object
        Dim dgv = If(wz = 1, F1.DGV_Pozycje_WZ1, F1.DGV_Pozycje_WZ2)
        Return dgv.Rows(wiersz).Cells("DGV_Pozycje_WZ" & wz & "_" & kolumna).Value
    End Function

    ' The status window's text ("" when it is closed).
    Function Status() As String
        For Each f As Form In Application.OpenForms
            If f.GetType.Name = "Form_Status" Then Return Tekst(f)
        Next
        Return ""
    End Function

    ' Selects the grid row whose column holds the value.
    Sub Wybierz_Wiersz(dgv As DataGridView, kolumna As String, wartosc As String)
        dgv.ClearSelection()
        For Each w As DataGridViewRow In dgv.Rows
            If w.Cells(kolumna).Value.ToString = wartosc Then w.Selected = True : Return
        Next
        Throw New Exception(wartosc & " not in " & dgv.Name)
    End Sub
End Module
