''' <summary>
''' Collects timestamped, coloured messages in one non-modal status window that is created on
''' demand, and counts errors and warnings until Form_Status_Zamknij_Okno resets them. Closing the
''' window also triggers that reset through Form_Status.
''' </summary>
Public Module Module_Form_Status

    'Okno statusu (niemodalne) oraz liczniki komunikatów od jego otwarcia
    Friend _Form_Status As Form_Status = Nothing
    Public Form_Status_Bledow As Integer = 0
    Public Form_Status_Ostrzerzen As Integer = 0
    Public _Bledy_Ostatni_Komunikat As String = ""

    'Dodaje opis do okna statusu; prefiks #C - błąd, #P - ostrzeżenie, #Z - sukces, '|' łamie wiersz
    Public Sub Form_Status_Dodaj_Opis(ByVal _Opis As String)
        Dim _Kolor As Color = Color.Black
        If _Opis Is Nothing Then _Opis = ""
        ' The prefix is compared in upper case, so "#c" also counts; for example, "#CBrak pliku"
        ' is shown in red as "Brak pliku" and adds one error.
        Select Case Left(_Opis, 2).ToUpper
            Case "#C"
                _Kolor = Color.Red
                _Opis = Mid(_Opis, 3)
                Form_Status_Bledow += 1
                _Bledy_Ostatni_Komunikat = _Opis
            Case "#P"
                _Kolor = Color.DarkOrange
                _Opis = Mid(_Opis, 3)
                Form_Status_Ostrzerzen += 1
            Case "#Z"
                _Kolor = Color.Green
                _Opis = Mid(_Opis, 3)
        End Select
        _Opis = _Opis.Replace("|", vbCrLf)

        ' A window the user closed is disposed, so a new one is opened for the next message.
        If _Form_Status Is Nothing OrElse _Form_Status.IsDisposed Then
            _Form_Status = New Form_Status
            _Form_Status.Show()
        End If
        With _Form_Status.RTB_Opis
            ' The caret goes to the end with nothing selected so SelectionColor applies to the
            ' text appended next.
            .SelectionStart = .TextLength
            .SelectionLength = 0
            .SelectionColor = _Kolor
            .AppendText(Now.ToString("HH:mm:ss") & "  " & _Opis & vbCrLf)
            .ScrollToCaret()
        End With
        _Form_Status.Label_Liczniki.Text = "Błędów: " & Form_Status_Bledow & "   Ostrzeżeń: " & Form_Status_Ostrzerzen
        _Form_Status.Refresh()
        ' DoEvents lets the window repaint while long work keeps the UI thread busy.
        Application.DoEvents()
    End Sub

    'Zamyka okno statusu i zeruje liczniki oraz ostatni błąd
    Public Sub Form_Status_Zamknij_Okno()
        If _Form_Status IsNot Nothing AndAlso Not _Form_Status.IsDisposed Then _Form_Status.Close()
        _Form_Status = Nothing
        Form_Status_Bledow = 0
        Form_Status_Ostrzerzen = 0
        _Bledy_Ostatni_Komunikat = ""
    End Sub

End Module
