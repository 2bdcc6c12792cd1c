' Sets up the quick-pick buttons from registry settings, looks up scanned text among contractors
' and items, clears the current sale back to a plain receipt, and adds an item picked from a
' dialog. Quick buttons carry their item or group code in AccessibleName and a "#G_" marker in
' AccessibleDescription, the same shape Button_Dodaj_na_WZ_Click builds by hand before calling
' _Dodaj_Pozycje. Lookups run DataTable.Select against the in-memory _Towary, _Grupy and
' _Kontrahenci tables, with apostrophes in the text doubled. Each handler ends by calling
' Ustaw_Przyciski_Po_Tryb_Managera and selecting the whole search box, so the next scan replaces
' the old text.
Imports System.Data.OleDb
Imports System.IO
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Komorka_danych
Imports JK_Bibliotekax_4.InfoEX
Imports JK_Bibliotekax_4.JKZebra
Imports JK_Bibliotekax_4.Cechy
Imports JK_Bibliotekax_4.Form_Komunikat_Module
Imports JK_Bibliotekax_4.Form_Wprowadz_WartoscModule
Imports JK_Bibliotekax_4.Form_Wybierz_z_ListyModule
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridView
Imports JK_Bibliotekax_4.JK_Lista_Plikow
Imports JK_Bibliotekax_4.JK_Przelicznik_walut


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta


#Region "Deklaracje_zmiennych"

#Region "Deklaracje_zmiennych_FORM"

#End Region

#End Region



#Region "Przyciski_Szybkie - Ustawianie po załadowaniu"
    ''' <summary>
    ''' Does nothing unless the registry key for this button number exists. A value of "####" (after
    ''' trimming and upper-casing) hides the button. Any other value shows it, even when the lookup
    ''' fails; in that case the button is labelled "!!! BRAK !!!" and disabled.
    ''' </summary>
    Private Sub Butony(_Numer As String, _Button As Button)
        Dim _Kod As String = ""

        If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Czy_jest("Klawisz " & _Numer & " - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", False) Then
            _Kod = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Klawisz " & _Numer & " - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", False).ToString.Trim.ToUpper

            If _Kod <> "####" Then
                ' A "#G_" prefix marks an item group. For example, "#G_14" gives the filter
                ' TwG_GIDNumer = 14. The number goes into the filter without quotes.
                If Mid(_Kod, 1, 3) = "#G_" Then
                    _Button.BackgroundImage = My.Resources.Resources.Szary
                    _Button.AccessibleDescription = _Kod
                    Dim _View As DataRow() = _Grupy.Select("(TwG_GIDTyp = -16) AND (TwG_GrOTyp = - 16) and TwG_GIDNumer = " & _Kod.Replace("#G_", ""))

                    If _View.Length > 0 Then
                        _Button.AccessibleName = _View(0)("TwG_Kod")
                        ' _Przyciski_Szybkie_Kody_Zawartosc selects the content: "T" shows the
                        ' code as text, "F" shows the picture, and "TF" shows both. Position "D"
                        ' puts the picture above the text; any other value puts it before the
                        ' text.
                        If _Przyciski_Szybkie_Kody_Zawartosc = "T" Or _Przyciski_Szybkie_Kody_Zawartosc = "TF" Then _Button.Text = _View(0)("TwG_Kod")

                        If _Przyciski_Szybkie_Kody_Zawartosc = "F" Or _Przyciski_Szybkie_Kody_Zawartosc = "TF" Then
                            _Button.TextImageRelation = IIf(_Przyciski_Szybkie_Kody_Polozenie_Tekstu = "D", TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)

                            If Not IsDBNull(_View(0)("DAB_Wartosc")) Then
                                Dim imageAsByteArray As Byte() = CType(_View(0)("DAB_Wartosc"), Byte())
                                ' The MemoryStream is left open because Image.FromStream needs its
                                ' stream for the life of the image. The button grows to the
                                ' picture height plus 20 pixels.
                                Dim ms As New MemoryStream(imageAsByteArray)
                                Dim myImage As Image = Image.FromStream(ms)
                                _Button.Image = myImage
                                _Button.Height = _Button.Image.Height + 20
                            End If
                        End If
                    Else
                        JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, , "Błędna konfiguracja przycisku: " & _Numer & "||Brak grupy o TwG_GIDNumer = " & _Kod.Replace("#G_", ""))
                        _Button.Text = "!!! BRAK !!!"
                        _Button.Enabled = False
                    End If
                Else
                    ' Any other value is taken as an item code and must match Twr_kod exactly. The
                    ' apostrophes are doubled so the Select filter literal stays valid.
                    Dim _View As DataRow() = _Towary.Select("Twr_kod = '" & Replace(_Kod, "'", "''") & "'")

                    If _View.Length > 0 Then
                        _Button.AccessibleName = _View(0)("Twr_kod")
                        If _Przyciski_Szybkie_Kody_Zawartosc = "T" Or _Przyciski_Szybkie_Kody_Zawartosc = "TF" Then _Button.Text = _View(0)("Twr_kod")

                        If _Przyciski_Szybkie_Kody_Zawartosc = "F" Or _Przyciski_Szybkie_Kody_Zawartosc = "TF" Then
                            _Button.TextImageRelation = IIf(_Przyciski_Szybkie_Kody_Polozenie_Tekstu = "D", TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)

                            If Not IsDBNull(_View(0)("foto")) Then
                                Dim imageAsByteArray As Byte() = CType(_View(0)("foto"), Byte())
                                Dim ms As New MemoryStream(imageAsByteArray)
                                Dim myImage As Image = Image.FromStream(ms)
                                _Button.Image = myImage
                                _Button.Height = _Button.Image.Height + 20
                            End If
                        End If
                    Else
                        JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, , "Błędna konfiguracja przycisku: " & _Numer & "||Brak towaru o Twr_Kod = " & _Kod)
                        _Button.Text = "!!! BRAK !!!"
                        _Button.Enabled = False
                    End If
                End If

                _Button.Visible = True
            Else
                _Button.Visible = False
            End If
        End If
    End Sub
#End Region

#Region "Event_Sprawdzaj_JAN13"
    ''' <summary>
    ''' Returns an Object array: {True, first matching contractor row} when found, or {False, False}
    ''' when not. Callers must check element 0 before using element 1. The text is matched against
    ''' NIP, EAN, code and GLN; if several rows match, only the first is used.
    ''' </summary>
    Private Function _Skanuj_KNT(sender_text As String)
        sender_text = Replace(sender_text, "'", "''")
        _Rows_KNT = _Kontrahenci.Select(" (nip = '" & sender_text & "') or (Knt_EAN = '" & sender_text & "') or  (Knt_Kod = '" & sender_text & "') or  (Knt_GLN = '" & sender_text & "')")

        If _Rows_KNT.Length > 0 Then
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()

            Return {True, _Rows_KNT(0)}
        Else
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()

            Return {False, False}
        End If
    End Function
    ''' <summary>
    ''' Matches the text against EAN, code or name. The first match is added with quantity 1 in that
    ''' item's unit. Without a match, Form3 opens with the search text preset and start group -1,
    ''' and its dialog result is not used here.
    ''' </summary>
    Private Sub _Skanuj_Pozycje(sender_text As String)
        sender_text = Replace(sender_text, "'", "''")
        _Rows_TWR = _Towary.Select(" (Twr_EAN = '" & sender_text & "') or  (Twr_Kod = '" & sender_text & "') or  (Twr_Nazwa = '" & sender_text & "')")

        If _Rows_TWR.Length > 0 Then
            Dodaj_Pozycje1(_Rows_TWR, 1, _Rows_TWR(0)("Twr_JM"))
        Else
            Dim _WybierzTwr As New Form3
            _WybierzTwr._Grupa_Startowa = -1
            _WybierzTwr._Szukaj_Towar = TextBox_Szukaj.Text
            _WybierzTwr.DGV_Towary.Focus()

            If _WybierzTwr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            End If
        End If

        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
#End Region

#Region "Anuluj_Paragon"
    ''' <summary>
    ''' Empties both document grids and resets the customer to a receipt, with Tag {1,1}. It then
    ''' recalculates totals and sets the print buttons from the row counts, which leaves them
    ''' disabled.
    ''' </summary>
    Private Sub Button_AnulujParagon_Click(sender As Object, e As EventArgs) Handles Button_AnulujParagon.Click
        DGV_Pozycje_WZ1.Rows.Clear()
        DGV_Pozycje_WZ2.Rows.Clear()

        Label_KNT_Nazwa.Tag = {1, 1}
        Label_KNT_Nazwa.Text = ""
        Label_KNT_NIP.Text = "Paragon"
        Label_KNT_Adres.Text = ""

        Button_KNT_Szczegoly.Enabled = False

        Oblicz_Wartosc()

        Button_Drukuj_WZ1.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0
        Button_Drukuj_WZ2.Enabled = DGV_Pozycje_WZ2.Rows.Count > 0

        ' The active document is set to 2 before the switch button is clicked, so the switch
        ' handler always starts from the same state.
        _Aktywny_WZ = 2
        Button_Zmien_WZ.PerformClick()

        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
#End Region
    ''' <summary>
    ''' Opens Form3 at group 0. On OK, a throwaway Button with an empty AccessibleDescription and
    ''' the chosen item code as AccessibleName is passed to _Dodaj_Pozycje, so the pick goes through
    ''' the same path as a quick button.
    ''' </summary>
    Private Sub Button_Dodaj_na_WZ_Click(sender As Object, e As EventArgs) Handles Button_Dodaj_na_WZ.Click
        Dim _WybierzTwr As New Form3
        _WybierzTwr._Grupa_Startowa = 0

        If _WybierzTwr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim _SenderButton As New Button
            _SenderButton.AccessibleDescription = ""
            _SenderButton.AccessibleName = _WybierzTwr._Wybrany_Towar
            _Dodaj_Pozycje(_SenderButton, _WybierzTwr._Wybrany_Towar_Ilosc, _WybierzTwr._Wybrany_Towar_JM)
        End If

        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
End Class
