''' <summary>
''' Builds and shows a modal message window on a new Form_Komunikat, returning the result of the
''' button the user pressed. JK_Komunikat sets the background colour and a system icon, then sizes
''' the text label so it wraps at 460 pixels. It asks Ustaw_Przycisk to prepare each of the two
''' buttons, lays the visible ones out in a row under the text and shrinks the window around them.
''' When given a positive number of seconds, it starts the form's timer, which closes the window
''' with the default result.
''' </summary>
Public Module Form_Komunikat_Module

    Public Enum _Tlo
        _Bez = 0
        Domyslne = 1
        Czerwony = 2
        Zolte = 3
        Nieudany_Zapis_Danych = 4
    End Enum

    Public Enum _Ikona
        _Brak = 0
        Informacja = 1
        Pytanie = 2
        Pytanie_czy_na_pewno = 3
        Wykrzyknik = 4
        _Informacja = 5
    End Enum

    Public Enum _Button_Ikona
        Brak = 0
        OK = 1
        Zamknij = 2
        Boczna_zielona_OK = 5
    End Enum

    'Okno komunikatu (modalne); '|' łamie wiersz; pierwszy przycisk daje OK, drugi Cancel;
    'przycisk bez tekstu i ikony nie jest pokazywany (gdy żaden - jeden przycisk OK);
    '_Na_Wierzchu - okno ponad innymi; _Czas_Sekundy - samo zamyka się po tylu sekundach (-1 - nie zamyka się);
    '_Wynik_Domyslny - wynik po samoczynnym zamknięciu, Enter naciska przycisk dający ten wynik
    Public Function JK_Komunikat(ByVal _Tlo_Okna As _Tlo, ByVal _Ikona_Okna As _Ikona, Optional ByVal _Tytul As String = "", Optional ByVal _Tekst As String = "",
                                 Optional ByVal _Przycisk1_Tekst As String = "", Optional ByVal _Przycisk1_Ikona As _Button_Ikona = _Button_Ikona.Brak,
                                 Optional ByVal _Przycisk2_Tekst As String = "", Optional ByVal _Przycisk2_Ikona As _Button_Ikona = _Button_Ikona.Brak,
                                 Optional ByVal _Na_Wierzchu As Boolean = True, Optional ByVal _Czas_Sekundy As Integer = -1,
                                 Optional ByVal _Wynik_Domyslny As DialogResult = DialogResult.OK) As DialogResult
        Using _Form As New Form_Komunikat
            _Form.Text = If(_Tytul = "", "Komunikat", _Tytul)
            _Form.TopMost = _Na_Wierzchu
            ' Choose counts from 1, so the enum value is shifted by one: Czerwony (2) picks the
            ' third colour, LightCoral, and _Bez (0) picks the first, SystemColors.Control.
            _Form.BackColor = Choose(_Tlo_Okna + 1, SystemColors.Control, Color.White, Color.LightCoral, Color.Khaki, Color.MistyRose)
            ' _Brak has no case, so the image stays empty; the next two lines then hide the
            ' picture box and move the text left into its place.
            Select Case _Ikona_Okna
                Case _Ikona.Informacja, _Ikona._Informacja : _Form.PictureBox_Ikona.Image = SystemIcons.Information.ToBitmap
                Case _Ikona.Pytanie : _Form.PictureBox_Ikona.Image = SystemIcons.Question.ToBitmap
                Case _Ikona.Pytanie_czy_na_pewno : _Form.PictureBox_Ikona.Image = SystemIcons.Warning.ToBitmap
                Case _Ikona.Wykrzyknik : _Form.PictureBox_Ikona.Image = SystemIcons.Exclamation.ToBitmap
            End Select
            _Form.PictureBox_Ikona.Visible = _Form.PictureBox_Ikona.Image IsNot Nothing
            If _Form.PictureBox_Ikona.Image Is Nothing Then _Form.Label_Tekst.Left = _Form.PictureBox_Ikona.Left
            _Form.Label_Tekst.Text = _Tekst.Replace("|", vbCrLf)
            ' Width is capped at 460 and height is left at 0 so TextRenderer breaks long lines and
            ' returns however many lines of height they need.
            _Form.Label_Tekst.Size = TextRenderer.MeasureText(_Form.Label_Tekst.Text & " ", _Form.Label_Tekst.Font, New Size(460, 0), TextFormatFlags.WordBreak)

            Dim _Przyciski As New List(Of Button)
            If Ustaw_Przycisk(_Form.Button_1, _Przycisk1_Tekst, _Przycisk1_Ikona) Then _Przyciski.Add(_Form.Button_1)
            If Ustaw_Przycisk(_Form.Button_2, _Przycisk2_Tekst, _Przycisk2_Ikona) Then _Przyciski.Add(_Form.Button_2)
            ' The fallback reuses Button_1, which is why Ustaw_Przycisk clears any earlier text
            ' and image first.
            If _Przyciski.Count = 0 AndAlso Ustaw_Przycisk(_Form.Button_1, "OK", _Button_Ikona.Brak) Then _Przyciski.Add(_Form.Button_1)
            ' Escape maps to the second button only when it is shown; with only the first button,
            ' Escape has no button to press.
            If _Przyciski.Contains(_Form.Button_2) Then _Form.CancelButton = _Form.Button_2
            ' Enter goes to the second button only when Cancel is the default result and that
            ' button is visible; otherwise it goes to the first visible button.
            _Form.AcceptButton = If(_Wynik_Domyslny = DialogResult.Cancel AndAlso _Przyciski.Contains(_Form.Button_2), _Form.Button_2, _Przyciski(0))

            'układ: tekst obok ikony, przyciski pod spodem
            Dim _Dol As Integer = Math.Max(If(_Form.PictureBox_Ikona.Image Is Nothing, 0, _Form.PictureBox_Ikona.Bottom), _Form.Label_Tekst.Bottom) + 16
            Dim _Prawy As Integer = _Form.Label_Tekst.Right
            Dim _Lewy As Integer = _Form.PictureBox_Ikona.Left
            ' Buttons go left to right from the icon's left edge, 8 px apart, and _Prawy keeps the
            ' rightmost edge so the window is wide enough for the text and every button.
            For Each _Przycisk As Button In _Przyciski
                _Przycisk.Location = New Point(_Lewy, _Dol)
                _Lewy = _Przycisk.Right + 8
                _Prawy = Math.Max(_Prawy, _Przycisk.Right)
            Next
            ' The row height is taken from Button_1 even when only Button_2 is visible.
            _Form.ClientSize = New Size(_Prawy + 16, _Dol + _Form.Button_1.Height + 16)

            ' Only a positive time starts the timer, so -1 or 0 leaves the window open; for
            ' example, 5 seconds gives an interval of 5000 ms.
            If _Czas_Sekundy > 0 Then
                _Form.Timer_Zamknij.Interval = _Czas_Sekundy * 1000
                _Form.Timer_Zamknij.Tag = _Wynik_Domyslny
                _Form.Timer_Zamknij.Start()
            End If
            ' ShowDialog blocks until a button, Escape, Enter or the timer sets DialogResult;
            ' Using then disposes the form.
            Return _Form.ShowDialog
        End Using
    End Function

    'Przycisk z tekstem i (lub) ikoną; bez nich nie jest pokazywany (zwraca False)
    Private Function Ustaw_Przycisk(ByVal _Przycisk As Button, ByVal _Tekst As String, ByVal _Ikona_Przycisku As _Button_Ikona) As Boolean
        ' A Nothing text is treated as empty so the visibility test below can compare with "".
        _Przycisk.Text = If(_Tekst, "")
        _Przycisk.Image = Nothing
        If _Ikona_Przycisku <> _Button_Ikona.Brak Then
            ' Draws on a 24×24 bitmap with a 4 px pen: Zamknij gives a red cross from corner to
            ' corner, and every other icon gives a green tick.
            Dim _Obraz As New Bitmap(24, 24)
            Using _Grafika As Graphics = Graphics.FromImage(_Obraz), _Pioro As New Pen(If(_Ikona_Przycisku = _Button_Ikona.Zamknij, Color.Firebrick, Color.ForestGreen), 4)
                _Grafika.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                If _Ikona_Przycisku = _Button_Ikona.Zamknij Then
                    _Grafika.DrawLine(_Pioro, 5, 5, 19, 19)
                    _Grafika.DrawLine(_Pioro, 19, 5, 5, 19)
                Else
                    _Grafika.DrawLines(_Pioro, {New Point(4, 13), New Point(10, 19), New Point(20, 5)})
                End If
            End Using
            _Przycisk.Image = _Obraz
            'ikona boczna - obok tekstu, pozostałe - nad tekstem
            _Przycisk.TextImageRelation = If(_Ikona_Przycisku = _Button_Ikona.Boczna_zielona_OK, TextImageRelation.ImageBeforeText, TextImageRelation.ImageAboveText)
        End If
        ' The button counts as shown when it has text or an image.
        Ustaw_Przycisk = _Przycisk.Text <> "" Or _Przycisk.Image IsNot Nothing
        _Przycisk.Visible = Ustaw_Przycisk
        ' An icon-only button is made square.
        If _Przycisk.Text = "" Then _Przycisk.Width = _Przycisk.Height
    End Function

End Module
