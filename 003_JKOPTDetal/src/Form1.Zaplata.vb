' Handles checkout for the point-of-sale form and nine shortcut buttons that add positions. After
' the payment dialog returns OK, the code logs in, then creates, updates or deletes up to two WZ
' documents, one for each position grid. It tracks them in WZ1_ID and WZ2_ID, where -1 means no
' document. It then aggregates the remaining WZ documents into a sale document, assigns one
' payment form or several split payment events, and saves unless in demo mode. It ends by
' fiscalizing or printing and logging out. JK_OPT_Sesja is replaced by a fresh session before each
' delete and before aggregation, so objects from one group are not reused in the next.
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Excel
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports System.Windows.Forms
Imports ADODB
Imports JK_Bibliotekax_4.Module_JK_SQL

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Button_Zaplac_Click(sender As Object, e As EventArgs) Handles Button_Zaplac.Click
        Dim _Form_Zaplac As New Form_Zaplac
        ' Dots are turned into commas before CDbl, so under a comma-decimal culture the label text
        ' "12.5" parses as 12.5 and is shown with two decimals and at least one integer digit.
        _Form_Zaplac.Label_DoZaplaty.Text = Format(CDbl(Label_Zaplac_Brutto.Text.Replace(".", ",")), "######0.00")
        ' A blank customer name falls back to "Paragon".
        _Form_Zaplac.TextBox_KNT.Text = IIf(Label_KNT_Nazwa.Text.Trim <> "", Label_KNT_Nazwa.Text.Trim, "Paragon")
        ' When the first tag element is 1, both payment lists are cut to a blank entry plus
        ' "Karta". The blank at index 0 matters because later checks treat SelectedIndex > 0 as a
        ' chosen method.
        If Label_KNT_Nazwa.Tag(0) = 1 Then
            _Form_Zaplac.ComboBox_FPL1.Items.Clear()
            _Form_Zaplac.ComboBox_FPL1.Items.AddRange({"", "Karta"})
            _Form_Zaplac.ComboBox_FPL2.Items.Clear()
            _Form_Zaplac.ComboBox_FPL2.Items.AddRange({"", "Karta"})
        End If

        _Form_Zaplac.ComboBox_FPL1.Enabled = True

        ' Only OK runs the document logic; button state is refreshed and the dialog disposed
        ' whatever the result.
        If _Form_Zaplac.ShowDialog = Windows.Forms.DialogResult.OK Then    'wystawiam wz do faktury posprzedazowej i drukuje doki

            ' This flag chooses the aggregation target type and whether the result is fiscalized
            ' or printed.
            Dim _DLa_Paragonu As Boolean = Label_KNT_Nazwa.Tag(0) = 1

            ' Nothing below runs, including the logout, unless the login call returns True.
            If JK_CDN_LogowanieAutomatyczne("KB;HA", Nothing) Then
                If DGV_Pozycje_WZ1.Rows.Count > 0 Then
                    ' The second argument is True when a WZ already exists for this grid. A result
                    ' of -1 means no document, so printing is skipped.
                    WZ1_ID = Dodaj_WZ(False, (WZ1_ID <> -1), False, _DLa_Paragonu)
                    If WZ1_ID > -1 Then
                        Form_Status_Dodaj_Opis("Drukowanie dokumentu WZ...")
                        Drukuj(WZ1_ID, False, False, False)
                    Else
                        Form_Status_Dodaj_Opis("#PPomijam wydruk dokumentu WZ.")
                    End If
                Else
                    ' The grid is empty but an earlier WZ exists, so it is deleted and the ID
                    ' reset to -1, which keeps it out of the aggregation query.
                    If WZ1_ID > -1 Then
                        Form_Status_Dodaj_Opis("Kasowanie zbędnego dokumentu WZ...")
                        JK_OPT_Sesja = JK_OPT_Login.CreateSession
                        Dim _Doki_wz As CDNHlmn.DokumentyHaMag = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag")
                        _Doki_wz.Delete("Trn_TrnID = " & WZ1_ID)
                        If Not _Czy_Wersja_Demo Then JK_OPT_Sesja.Save() Else Form_Status_Dodaj_Opis("#CWersja DEMO nie zapisuje dokumentów do bazy!")
                        WZ1_ID = -1
                        Form_Status_Dodaj_Opis("Skasowano zbędny dokument WZ.")
                    End If
                End If

                If DGV_Pozycje_WZ2.Rows.Count > 0 Then
                    ' Same flow as the first grid, with True as the first argument to select the
                    ' second WZ.
                    WZ2_ID = Dodaj_WZ(True, (WZ2_ID <> -1), False, _DLa_Paragonu)
                    If WZ2_ID > -1 Then
                        Form_Status_Dodaj_Opis("Drukowanie dokumentu WZ PLAC...")
                        Drukuj(WZ2_ID, False, False, False)
                    Else
                        Form_Status_Dodaj_Opis("#PPomijam wydruk dokumentu WZ PLAC.")
                    End If
                Else
                    If WZ2_ID > -1 Then
                        Form_Status_Dodaj_Opis("Kasowanie zbędnego dokumentu WZ PLAC...")
                        JK_OPT_Sesja = JK_OPT_Login.CreateSession
                        Dim _Doki_wz As CDNHlmn.DokumentyHaMag = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag")
                        _Doki_wz.Delete("Trn_TrnID = " & WZ2_ID)
                        If Not _Czy_Wersja_Demo Then JK_OPT_Sesja.Save() Else Form_Status_Dodaj_Opis("#CWersja DEMO nie zapisuje dokumentów do bazy!")
                        WZ2_ID = -1
                        Form_Status_Dodaj_Opis("Skasowano zbędny dokument WZ PLAC.")
                    End If
                End If


                'agreguje wz i wystawiam fakturę
                If (DGV_Pozycje_WZ1.Rows.Count > 0) Or (DGV_Pozycje_WZ2.Rows.Count > 0) Then
                    JK_OPT_Sesja = JK_OPT_Login.CreateSession
                    Try
                        Dim _RecordSet As ADODB.Recordset = JK_OPT_Sesja.CreateObject("ADODB.Recordset")
                        Dim _Serwis_Ha_Mag As CDNHlmn.SerwisHaMagClass = JK_OPT_Sesja.CreateObject("CDN.SerwisHaMag")
                        Dim _FRM_ID As Integer
                        Dim _MAG_ID As Integer
                        Dim _Nowy_ID As Integer

                        Dim _SQL As String = ""
                        ' Builds a one-column query of WZ IDs: IDs 15 and -1 give "select ID=15",
                        ' while 15 and 22 give "select ID=15 union all select ID=22".
                        If WZ1_ID > -1 Then _SQL = "select ID=" & WZ1_ID
                        If WZ2_ID > -1 Then
                            If _SQL.Trim <> "" Then _SQL &= " union all "
                            _SQL &= "select ID=" & WZ2_ID
                        End If
                        ' ADO options 3, 3, 1 open a static, optimistically locked recordset from
                        ' command text.
                        _RecordSet.Open(_SQL, JK_OPT_Sesja.Connection, 3, 3, 1)

                        ' The codes 306 and 305/302 are passed as given, the latter chosen by the
                        ' receipt flag. The next lookup relies on this call having filled
                        ' _Nowy_ID.
                        _Serwis_Ha_Mag.AgregujDokumenty2(306, _RecordSet, 0, IIf(_DLa_Paragonu, 305, 302), _FRM_ID, _MAG_ID, _Nowy_ID)
                        _RecordSet.Close()

                        Dim _Faktura As CDNHlmn.DokumentHaMag = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").item("Trn_TrnID = " & _Nowy_ID)
                        ' When the two tag elements differ, the receiver is set to the contractor
                        ' whose ID is the second element.
                        If Label_KNT_Nazwa.Tag(0) <> Label_KNT_Nazwa.Tag(1) Then _Faktura.Odbiorca = JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_kntid= " & Label_KNT_Nazwa.Tag(1))
                        Dim _Ile_Metod_Platnosci = 0
                        ' Cash sets the name; a single other method (card or transfer alone) sets
                        ' its own; otherwise the name stays "Przelew".
                        Dim _Jaka_Metoda As String = "Przelew"
                        ' Example: cash 50 with card 30 gives a count of 2 and the name "Gotówka".
                        ' Card 80 alone gives 1 and "Karta". Nothing selected gives 0 and keeps
                        ' "Przelew".
                        If _Form_Zaplac.NumericUpDown_Gotowka.Value > 0 Then _Ile_Metod_Platnosci += 1 : _Jaka_Metoda = "Gotówka"
                        If (_Form_Zaplac.ComboBox_FPL1.SelectedIndex > 0) And (_Form_Zaplac.NumericUpDown_Fpl1.Value > 0) Then _Ile_Metod_Platnosci += 1
                        If (_Form_Zaplac.ComboBox_FPL2.SelectedIndex > 0) And (_Form_Zaplac.NumericUpDown_Fpl2.Value > 0) Then _Ile_Metod_Platnosci += 1
                        If _Ile_Metod_Platnosci = 1 And _Form_Zaplac.NumericUpDown_Gotowka.Value = 0 Then _Jaka_Metoda = IIf((_Form_Zaplac.ComboBox_FPL1.SelectedIndex > 0) And (_Form_Zaplac.NumericUpDown_Fpl1.Value > 0), _Form_Zaplac.ComboBox_FPL1.Text, _Form_Zaplac.ComboBox_FPL2.Text)

                        Try
                            ' A lookup failure is only logged; the invoice keeps its previous
                            ' payment form and processing continues.
                            _Faktura.FormaPlatnosci = JK_OPT_Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa='" & _Jaka_Metoda & "'")
                        Catch ex As Exception
                            Form_Status_Dodaj_Opis("#CBłędna forma płatności: " & _Jaka_Metoda)
                        End Try

                        ' A single method is covered by the payment form alone; split events are
                        ' built only for two or more.
                        If _Ile_Metod_Platnosci > 1 Then


                            ' Existing payments are cleared first so the new events are not added
                            ' to them.
                            _Faktura.SkasujKolekcjePlatnosci()

                            Dim _Platnosc As OP_KASBOLib.PlatnoscDokumentuClass = _Faktura.PlatnoscDokumentu
                            Dim _ZdarzeniaKB As CDNBase.ClientCollectionClass = _Platnosc.ZdarzeniaKB
                            Dim _ZapisyKB As CDNBase.ClientCollectionClass = _Platnosc.ZapisyKB

                            ' Cash uses the KASA account and KP definition, and is the only method
                            ' that also gets a matching ZapisKB entry with the same amount.
                            If _Form_Zaplac.NumericUpDown_Gotowka.Value > 0 Then
                                Dim _Gotowka As OP_KASBOLib.ZdarzenieKBClass = _ZdarzeniaKB.AddNew

                                _Gotowka.FormaPlatnosci = JK_OPT_Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa='Gotówka'")
                                Dim _Rachunek As Object = JK_OPT_Sesja.CreateObject("CDN.Rachunki").Item("BrA_Akronim = 'KASA'")
                                _Gotowka.Rachunek = _Rachunek

                                Dim _Definicja_dok As Object = JK_OPT_Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Symbol='KP'")
                                _Gotowka.DefinicjaDokumentu = _Definicja_dok
                                _Gotowka.Kwota = _Form_Zaplac.NumericUpDown_Gotowka.Value
                                Dim _Gotowka_Zapis As OP_KASBOLib.ZapisKB = _ZapisyKB.AddNew
                                _Gotowka_Zapis.Rachunek = _Rachunek
                                _Gotowka_Zapis.DefinicjaDokumentu = _Definicja_dok
                                _Gotowka_Zapis.Kwota = _Form_Zaplac.NumericUpDown_Gotowka.Value
                                ' The counter now holds how many methods remain, which later
                                ' decides whether an amount is set explicitly.
                                _Ile_Metod_Platnosci -= 1
                                oo()
                            End If

                            If (_Form_Zaplac.ComboBox_FPL1.SelectedIndex > 0) And (_Form_Zaplac.NumericUpDown_Fpl1.Value > 0) Then
                                Dim _Fpl1 As OP_KASBOLib.ZdarzenieKBClass = _ZdarzeniaKB.AddNew

                                _Fpl1.FormaPlatnosci = JK_OPT_Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa='" & _Form_Zaplac.ComboBox_FPL1.Text & "'")

                                ' "Przelew" maps to the PKO account; every other name maps to
                                ' KARTA.
                                _Fpl1.Rachunek = JK_OPT_Sesja.CreateObject("CDN.Rachunki").Item("BrA_Akronim = '" & IIf(_Form_Zaplac.ComboBox_FPL1.Text = "Przelew", "PKO", "KARTA") & "'")


                                Dim _Definicja_dok As Object = JK_OPT_Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Symbol='KP'")
                                _Fpl1.DefinicjaDokumentu = _Definicja_dok
                                ' An amount is set only while more than one method remains. For
                                ' example, cash 50 + card 30 leaves a count of 1 here, so this
                                ' event gets no explicit Kwota. With cash 50, card 30 and transfer
                                ' 20, this event gets 30.
                                If _Ile_Metod_Platnosci > 1 Then
                                    _Fpl1.Kwota = _Form_Zaplac.NumericUpDown_Fpl1.Value
                                    _Ile_Metod_Platnosci -= 1
                                End If
                                oo()
                            End If

                            If (_Form_Zaplac.ComboBox_FPL2.SelectedIndex > 0) And (_Form_Zaplac.NumericUpDown_Fpl2.Value > 0) Then
                                Dim _Fpl2 As OP_KASBOLib.ZdarzenieKBClass = _ZdarzeniaKB.AddNew

                                _Fpl2.FormaPlatnosci = JK_OPT_Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa='" & _Form_Zaplac.ComboBox_FPL2.Text & "'")

                                _Fpl2.Rachunek = JK_OPT_Sesja.CreateObject("CDN.Rachunki").Item("BrA_Akronim = '" & IIf(_Form_Zaplac.ComboBox_FPL2.Text = "Przelew", "PKO", "KARTA") & "'")


                                Dim _Definicja_dok As Object = JK_OPT_Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Symbol='KP'")
                                _Fpl2.DefinicjaDokumentu = _Definicja_dok
                                ' As the last possible event, this sets an amount only if the
                                ' counter is still above 1, and the counter is not decremented.
                                If _Ile_Metod_Platnosci > 1 Then _Fpl2.Kwota = _Form_Zaplac.NumericUpDown_Fpl2.Value
                                oo()
                            End If
                        End If


                        _Faktura.Bufor = 0 'zatwierdzam dokument

                        ' In demo mode nothing is written and only a status message is added, yet
                        ' fiscalization or printing below still runs.
                        If Not _Czy_Wersja_Demo Then JK_OPT_Sesja.Save() Else Form_Status_Dodaj_Opis("#CWersja DEMO nie zapisuje dokumentów do bazy!")
                        If _DLa_Paragonu = True Then
                            Form_Status_Dodaj_Opis("Fiskalizacja paragonu...")
                            _Faktura.Fiskalizuj()
                        Else
                            Form_Status_Dodaj_Opis("Wydruk faktury...")
                            ' The fourth argument is True when the chosen payment name,
                            ' upper-cased, is "GOTÓWKA".
                            Drukuj(_Faktura.ID, False, True, _Jaka_Metoda.ToUpper = "GOTÓWKA")
                        End If
                        ' Resetting the form through the cancel button happens only on success,
                        ' since an exception skips it.
                        Button_AnulujParagon.PerformClick()
                    Catch ex As Exception
                        oo()
                        ' The inner exception's message is appended when present, as COM wrappers
                        ' often put the useful text there.
                        If Not IsNothing(ex.InnerException) Then
                            Form_Status_Dodaj_Opis("#CBłąd generowania zapisu! " & vbNewLine & ex.Message & vbNewLine & ex.InnerException.Message)
                        Else
                            Form_Status_Dodaj_Opis("#CBłąd generowania zapisu! " & vbNewLine & ex.Message)
                        End If

                    End Try
                End If

                ' Logout runs after every path inside a successful login, including failed
                ' aggregation.
                JK_OPT_Detal.Wylogowanie()
                ' The status window closes automatically only when no errors and no warnings were
                ' recorded.
                If (Form_Status_Bledow = 0) And (Form_Status_Ostrzerzen = 0) Then Form_Status_Zamknij_Okno()
                ' Pending UI messages are processed before the status strip is cleared.
                My.Application.DoEvents()
                TSL_Status.Visible = True
                TSL_Status.Text = ""

            End If
            ' Runs whether the dialog was confirmed or cancelled.
            Ustaw_Przyciski_Po_Tryb_Managera()
        End If
        _Form_Zaplac.Dispose()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' All nine handlers pass the same 1 and empty string, so they differ only in the button
        ' given as sender.
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        _Dodaj_Pozycje(sender, 1, "")
    End Sub

End Class
