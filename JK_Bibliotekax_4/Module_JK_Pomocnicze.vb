''' <summary>
''' Small shared helpers: reversible hex coding of text, a late-bound minimum, a fallback for
''' Nothing or DBNull, a debugger stop, and button hover highlighting. The hover part works as a
''' chain. JK_Dodaj_Handler_MouseEnter_Leave attaches both handlers to every Button under a control.
''' MouseEnter stores the button's own colour in _Kolory_Przyciskow before painting it. MouseLeave
''' puts that colour back and drops the entry.
''' </summary>
Public Module Module_JK_Pomocnicze

    ''' <summary>
    ''' Keyed by the button itself; an entry exists only between a button's MouseEnter and its
    ''' MouseLeave.
    ''' </summary>
    Private _Kolory_Przyciskow As New Dictionary(Of Control, Color)

    'Odwracalne kodowanie danych (np. zapamiętanego hasła): _Koduj = True koduje, False odkodowuje; pusty klucz - klucz domyślny
    Public Function JK_Kr(ByVal _Tekst As String, ByVal _Koduj As Boolean, ByVal _Klucz As String) As String
        If _Klucz = "" Then _Klucz = "JK_Bibliotekax_4"
        Dim _Bajty_Klucza() As Byte = Text.Encoding.UTF8.GetBytes(_Klucz)
        Dim _Bajty() As Byte
        If _Koduj Then
            _Bajty = Text.Encoding.UTF8.GetBytes(If(_Tekst, ""))
        Else
            ' Decoding reads two hex digits per byte, so "0A1B" gives two bytes; a trailing odd
            ' digit is dropped by the integer division, and Nothing gives an empty array.
            _Bajty = New Byte(Len(_Tekst) \ 2 - 1) {}
            For i As Integer = 0 To _Bajty.Length - 1
                _Bajty(i) = Convert.ToByte(_Tekst.Substring(i * 2, 2), 16)
            Next
        End If
        For i As Integer = 0 To _Bajty.Length - 1
            ' The mask is the key byte at the same position, cycling through the key, XORed with
            ' the index mod 256, so byte 300 also takes 44; applying the same mask again undoes
            ' it, which lets one loop serve both directions.
            _Bajty(i) = _Bajty(i) Xor _Bajty_Klucza(i Mod _Bajty_Klucza.Length) Xor CByte(i Mod 256)
        Next
        ' BitConverter writes uppercase pairs separated by dashes; removing the dashes gives the
        ' plain hex that the decoding branch reads back.
        If _Koduj Then Return BitConverter.ToString(_Bajty).Replace("-", "")
        Return Text.Encoding.UTF8.GetString(_Bajty)
    End Function

    Public Function JK_MIN(ByVal _A As Object, ByVal _B As Object) As Object
        ' Compared late-bound, so both arguments must support <; on a tie _B is returned.
        Return If(_A < _B, _A, _B)
    End Function

    'Wartość albo _Zamiast, gdy wartości brak (Nothing / DBNull)
    Public Function JK_Nothing(ByVal _Wartosc As Object, ByVal _Zamiast As Object) As Object
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Zamiast
        Return _Wartosc
    End Function

    'Punkt zatrzymania w miejscach błędów: pod debuggerem zatrzymuje program, bez debuggera nic nie robi
    Public Sub oo()
        If Debugger.IsAttached Then Debugger.Break()
    End Sub

    'Podświetla przyciski formularza (także w kontenerach), gdy kursor jest nad nimi
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal _Kontrolka As Control)
        ' Recurses into every child, so buttons inside panels and group boxes are reached too;
        ' each call attaches the handlers again, so one call per form is expected.
        For Each _Podrzedna As Control In _Kontrolka.Controls
            If TypeOf _Podrzedna Is Button Then
                AddHandler _Podrzedna.MouseEnter, AddressOf Przycisk_MouseEnter
                AddHandler _Podrzedna.MouseLeave, AddressOf Przycisk_MouseLeave
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(_Podrzedna)
        Next
    End Sub

    Private Sub Przycisk_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        ' Remembers the colour from before the highlight so MouseLeave can restore it.
        _Kolory_Przyciskow(sender) = sender.BackColor
        sender.BackColor = Color.LightSkyBlue
    End Sub

    Private Sub Przycisk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        ' Only a button seen by MouseEnter is restored; removing the entry stops the dictionary
        ' from keeping the button referenced.
        If _Kolory_Przyciskow.ContainsKey(sender) Then
            sender.BackColor = _Kolory_Przyciskow(sender)
            _Kolory_Przyciskow.Remove(sender)
        End If
    End Sub

End Module
