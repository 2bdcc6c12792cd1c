Imports JK_OPT_Detal

' One test per job of the till, through Form1 and its handlers on the demo database.
Public Class Testy_Prac

    <Fact>
    Sub Start_laduje_dane_i_szybkie_przyciski()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' Start must have loaded products, groups and customers; any empty table fails
                    ' the test.
                    Assert.True(Module1._Towary.Rows.Count > 0 AndAlso Module1._Grupy.Rows.Count > 0 AndAlso Module1._Kontrahenci.Rows.Count > 0)
                    ' The display price number is expected at 1 in the registry.
                    Assert.Equal("1", JK_Rejestry.Rejestr_Odczytaj("Numer ceny do wyświetlenia", False))
                    ' Quick buttons are read back: Button4 holds a product code, Button1 a group
                    ' ("#G_14" in AccessibleDescription) with its name, and Button3 is hidden.
                    Assert.Equal("IGLAKI_CYPRYS", F1.Button4.AccessibleName)
                    Assert.Equal("#G_14", F1.Button1.AccessibleDescription)
                    Assert.Equal("NARZEDZIA", F1.Button1.AccessibleName)
                    Assert.False(F1.Button3.Visible)
                    ' With no customer chosen the NIP label reads "Paragon".
                    Assert.Equal("Paragon", F1.Label_KNT_NIP.Text)
                    ' ADMIN sees both administration menu items; And evaluates both sides.
                    Assert.True(F1.TSMI_Konfiguracja.Available And F1.TSMI_Operatorzy.Available)
                End Sub)
    End Sub

    <Fact>
    Sub Skan_dodaje_towar_a_nieznany_tekst_otwiera_wybor_towaru()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' A known barcode adds one row on WZ1 at price 54, and the total label uses a
                    ' decimal comma.
                    Skanuj("5901234000017")
                    Assert.Equal(1, F1.DGV_Pozycje_WZ1.Rows.Count)
                    Assert.Equal("IGLAKI_CYPRYS", Pozycja(1, 0, "Kod"))
                    Assert.Equal(54.0, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                    Assert.Equal("54,00", F1.Label_Zaplac_Brutto.Text)
                    ' Starts at -1 so the count check fails if the picker never opened.
                    Dim wiersze As Integer = -1
                    ' The answer is registered before the scan that opens Form3.
                    Odpowiedz(Sub(f)
                                  Dim f3 = DirectCast(f, Form3)
                                  Assert.Equal("sekat", f3.TextBox_Szukaj.Text)
                                  wiersze = f3.DGV_Towary.Rows.Count
                              End Sub)
                    ' Unmatched text opens the product picker with the text already in its search
                    ' box, filtered to one row, while the receipt keeps its single row.
                    Skanuj("sekat")
                    Assert.Equal(1, wiersze)
                    Assert.Equal(1, F1.DGV_Pozycje_WZ1.Rows.Count)
                End Sub)
    End Sub

    <Fact>
    Sub Wybor_z_grupy_ilosc_i_jednostka()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Dim grupy As New List(Of String)
                    ' Two answers, in the order the windows appear: first the product picker, then
                    ' the quantity and unit window.
                    Odpowiedz(Sub(f)
                                  Dim f3 = DirectCast(f, Form3)
                                  ' Group buttons are listed as the picker opens, before any
                                  ' click; only RECZNE is expected.
                                  For Each b As Control In f3.FlowLayoutPanel1.Controls
                                      If b.Name.StartsWith("Button_") Then grupy.Add(b.Text)
                                  Next
                                  Kliknij(f3, "Button_1")
                                  f3.Button00.PerformClick()
                                  ' First throws if no RECZNE button exists, which fails the test.
                                  DirectCast(f3.FlowLayoutPanel1.Controls.Cast(Of Control).First(Function(b) b.Text = "RECZNE"), Button).PerformClick()
                                  Wybierz_Wiersz(f3.DGV_Towary, "DGV_Towary_Kod", "NARZ_SEKATOR")
                                  f3.Button_Wybierz.PerformClick()
                              End Sub,
                              Sub(f)
                                  Dim f4 = DirectCast(f, Form4)
                                  f4.NumericUpDown1.Value = 2
                                  f4.ComboBox1.Text = "opak (10/1)"
                                  f4.Button_Wybierz_Zamknij.PerformClick()
                              End Sub)
                    ' Button1 is the quick group button, so clicking it opens the picker that the
                    ' answers above handle.
                    F1.Button1.PerformClick()
                    Assert.Equal({"RECZNE"}, grupy)
                    Assert.Equal("NARZ_SEKATOR", Pozycja(1, 0, "Kod"))
                    Assert.Equal(2.0, CDbl(Pozycja(1, 0, "Ilosc")))
                    Assert.Equal("opak (10/1)", Pozycja(1, 0, "JM"))
                    Assert.Equal("98,40", F1.Label_Zaplac_Brutto.Text)
                End Sub)
    End Sub

    <Fact>
    Sub Ilosc_cena_rabat_i_kasowanie_pozycji()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_CYPRYS")
                    ' Each Wpisz answers the number window that the next key opens: F6 for
                    ' quantity, F7 for price and F3 for discount.
                    Odpowiedz(Wpisz("2"))
                    Klawisz(Keys.F6)
                    ' Quantity 2 at 54 gives 108.
                    Assert.Equal(108.0, CDbl(Pozycja(1, 0, "Wartosc")))
                    Odpowiedz(Wpisz("40"))
                    Klawisz(Keys.F7)
                    Assert.Equal(40.0, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                    ' Setting price 40 derives the discount: (54 - 40) / 54 × 100 = 25.925...,
                    ' rounded to 25.93.
                    Assert.Equal(25.93, Math.Round(CDbl(Pozycja(1, 0, "Rabat")), 2))
                    Odpowiedz(Wpisz("10"))
                    Klawisz(Keys.F3)
                    ' The 10% discount is taken from the list price 54, not from 40: 54 × 0.9 =
                    ' 48.6, and 2 × 48.6 = 97.20.
                    Assert.Equal(48.6, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                    Assert.Equal("97,20", F1.Label_Zaplac_Brutto.Text)
                    ' Shift+Delete removes the row; with nothing left on the receipt the pay
                    ' button is disabled.
                    Klawisz(Keys.Delete Or Keys.Shift)
                    Assert.Equal(0, F1.DGV_Pozycje_WZ1.Rows.Count)
                    Assert.False(F1.Button_Zaplac.Enabled)
                End Sub)
    End Sub

    <Fact>
    Sub Przeniesienie_miedzy_WZ_i_zmiana_aktywnego()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' Both scans land on WZ1.
                    Skanuj("IGLAKI_TUJA")
                    Skanuj("IGLAKI_CYPRYS")
                    ' F10 makes WZ2 active; with WZ2 empty, the quantity and transfer buttons are
                    ' disabled.
                    Klawisz(Keys.F10)
                    Assert.False(F1.Button_Ilosc_WZ.Enabled Or F1.Button_przenies_do_WZ.Enabled)
                    ' Back on WZ1, Up then Down leaves the second row current, and that row is the
                    ' one the transfer moves.
                    Klawisz(Keys.F10)
                    Klawisz(Keys.Up)
                    Klawisz(Keys.Down)
                    F1.Button_przenies_do_WZ.PerformClick()
                    Assert.Equal("IGLAKI_TUJA", Pozycja(1, 0, "Kod"))
                    Assert.Equal("IGLAKI_CYPRYS", Pozycja(2, 0, "Kod"))
                    Klawisz(Keys.F10)
                    ' Once WZ2 is active the transfer button offers the way back to WZ1.
                    Assert.Equal(2, Module1._Aktywny_WZ)
                    Assert.Equal("do WZ1", F1.Button_przenies_do_WZ.Text)
                    ' Up switches the active WZ back to 1.
                    Klawisz(Keys.Up)
                    Assert.Equal(1, Module1._Aktywny_WZ)
                End Sub)
    End Sub

    <Fact>
    Sub Kontrahent_wybrany_zeskanowany_i_szczegoly()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_TUJA")
                    Skanuj("IGLAKI_CYPRYS")
                    ' Two answers: the customer picker, then the message that follows the choice,
                    ' answered with its first button.
                    Odpowiedz(Sub(f)
                                  Dim k = DirectCast(f, Form_KNT)
                                  k.TextBox_Szukaj.Text = "ogrodex"
                                  k.Button_Filtruj.PerformClick()
                                  k.DGV_KNT.Rows(0).Selected = True
                                  k.Button_Wybierz.PerformClick()
                              End Sub, Komunikat(True))
                    Zdarzenie(F1, "Button_KNT_Click", EventArgs.Empty)
                    ' Tag holds a pair of customer IDs; the first one is now the chosen customer
                    ' 2.
                    Assert.Equal(2, F1.Label_KNT_Nazwa.Tag(0))
                    ' Customer 2's prices are 32.4 and 45.0, which sum to 77.40.
                    Assert.Equal(32.4, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                    Assert.Equal(45.0, CDbl(Pozycja(1, 1, "CenaPoRabacie")))
                    Assert.Equal("77,40", F1.Label_Zaplac_Brutto.Text)
                    Dim nip As String = ""
                    Odpowiedz(Sub(f) nip = DirectCast(f, Form6).Label_NIP.Text)
                    Zdarzenie(F1, "Button_KNT_Szczegoly_Click", EventArgs.Empty)
                    Assert.Equal("527-100-34-09", nip)
                    Dim fpl As String = Nothing
                    ' With payment form ID 99 the details window is expected to show an empty
                    ' payment form label; the Finally puts back 3, because every test shares the
                    ' demo database.
                    Tabela_WykonajPolecenie_ExecuteReader("UPDATE cdn.Kontrahenci SET Knt_FplID = 99 WHERE Knt_KntID = 2")
                    Try
                        Odpowiedz(Sub(f) fpl = DirectCast(f, Form6).Label_FPL.Text)
                        Zdarzenie(F1, "Button_KNT_Szczegoly_Click", EventArgs.Empty)
                    Finally
                        Tabela_WykonajPolecenie_ExecuteReader("UPDATE cdn.Kontrahenci SET Knt_FplID = 3 WHERE Knt_KntID = 2")
                    End Try
                    Assert.Equal("", fpl)
                    ' Scanning another customer's code raises a message; answering with the second
                    ' button changes only the second ID, and the price stays at 45.
                    Odpowiedz(Komunikat(False))
                    Skanuj("5909876000037")
                    Assert.Equal(4, F1.Label_KNT_Nazwa.Tag(1))
                    Assert.Equal(45.0, CDbl(Pozycja(1, 1, "CenaPoRabacie")))
                End Sub)
    End Sub

    <Fact>
    Sub Stany_na_magazynach_i_stan_kasy()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_CYPRYS")
                    Dim magazyny As New List(Of String)
                    Odpowiedz(Sub(f)
                                  ' Rows are read from the grid's DataTable rather than from its
                                  ' cells; CDbl keeps the numbers in the strings free of trailing
                                  ' decimals.
                                  For Each w As DataRow In DirectCast(DirectCast(f, Form7).DGV_Towary.DataSource, DataTable).Rows
                                      magazyny.Add(w("Magazyn") & "=" & CDbl(w("Dostepne")))
                                  Next
                              End Sub)
                    Zdarzenie(F1, "Button_Zasoby_Click", EventArgs.Empty)
                    ' Stock of the scanned product is expected per warehouse.
                    Assert.Contains("MAGAZYN=5", magazyny)
                    Assert.Contains("PLAC=10", magazyny)
                    Dim saldo As String = ""
                    ' Form5's Label7 holds the till balance.
                    Odpowiedz(Sub(f) saldo = DirectCast(f, Form5).Label7.Text.Trim)
                    Zdarzenie(F1, "Button_StanKasy_Click", EventArgs.Empty)
                    Assert.Equal("160,00", saldo)
                End Sub)
    End Sub

    <Fact>
    Sub Zaplata_i_wydruk_koncza_sie_odmowa_licencji_ERP()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_CYPRYS")
                    Dim reszta As String = ""
                    ' Pays 100 in cash for 54, so the change reads 46,00 before saving.
                    Odpowiedz(Sub(f)
                                  Dim z = DirectCast(f, Form_Zaplac)
                                  z.NumericUpDown_Gotowka.Value = 100
                                  reszta = z.Label_Reszta.Text
                                  z.Button_Zapisz.PerformClick()
                              End Sub)
                    Klawisz(Keys.F12)
                    Assert.Equal("46,00", reszta)
                    ' The ERP refuses the licence: the status window shows HASPError, no document
                    ' ID is set (-1) and the receipt keeps its row.
                    Assert.Contains("HASPError", Status())
                    Assert.Equal(-1, Module_OPT.WZ1_ID)
                    Assert.Equal(1, F1.DGV_Pozycje_WZ1.Rows.Count)
                    ' Closed so that the printing check below reads a fresh status.
                    Module_Form_Status.Form_Status_Zamknij_Okno()
                    ' Printing meets the same refusal and sets no ID either.
                    F1.Button_Drukuj_WZ1.PerformClick()
                    Assert.Contains("HASPError", Status())
                    Assert.Equal(-1, Module_OPT.WZ1_ID)
                End Sub)
    End Sub

    <Fact>
    Sub Anulowanie_paragonu_i_zmiana_operatora()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("5901234000017")
                    ' Answers, with its second button, the message raised by scanning the
                    ' customer's NIP digits.
                    Odpowiedz(Komunikat(False))
                    Skanuj("5271003409")
                    ' Cancelling empties both WZ grids and resets both customer IDs to 1 and the
                    ' total to 0,00.
                    Zdarzenie(F1, "Button_AnulujParagon_Click", EventArgs.Empty)
                    Assert.Equal(0, F1.DGV_Pozycje_WZ1.Rows.Count + F1.DGV_Pozycje_WZ2.Rows.Count)
                    Assert.Equal({1, 1}, F1.Label_KNT_Nazwa.Tag)
                    Assert.Equal("0,00", F1.Label_Zaplac_Brutto.Text)
                    Odpowiedz(Zaloguj("KASJER", "kasjer"))
                    Zdarzenie(F1, "Button_Operator_Click", EventArgs.Empty)
                    Assert.Equal("KASJER", Module_OPT._Operator)
                    ' KASJER logs in with parameter 1 and loses both administration menus; ADMIN's
                    ' parameter is 2 and brings them back.
                    Assert.Equal("1", Logowanie_ParamT_1)
                    Assert.False(F1.TSMI_Operatorzy.Available Or F1.TSMI_Konfiguracja.Available)
                    Odpowiedz(Zaloguj("ADMIN", "admin"))
                    Zdarzenie(F1, "Button_Operator_Click", EventArgs.Empty)
                    Assert.Equal("2", Logowanie_ParamT_1)
                    Assert.True(F1.TSMI_Operatorzy.Available)
                End Sub)
    End Sub

    <Fact>
    Sub Menu_administratora_otwiera_ustawienia_i_operatorow()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Dim teksty As New List(Of String)
                    ' Each menu item gets its own answer, registered before its click.
                    For Each m In {F1.TSMI_Konfiguracja, F1.TSMI_Operatorzy, F1.TSMI_ZmianaHasla}
                        Odpowiedz(Sub(f)
                                      ' Find also searches nested controls; a form without these
                                      ' grids adds only its name.
                                      For Each g In f.Controls.Find("DGV_Ustawienia", True).Concat(f.Controls.Find("DGV_Operatorzy", True))
                                          For Each w As DataGridViewRow In DirectCast(g, DataGridView).Rows
                                              For Each c As DataGridViewCell In w.Cells
                                                  teksty.Add(c.FormattedValue.ToString)
                                              Next
                                          Next
                                      Next
                                      teksty.Add(f.Name)
                                  End Sub)
                        m.PerformClick()
                    Next
                    ' The settings, operators and password change windows must all have opened.
                    Assert.Contains("Numer ceny do wyświetlenia", teksty)
                    Assert.Contains("KASJER", teksty)
                    Assert.Contains("Form_Zmiana_Hasla", teksty)
                End Sub)
    End Sub
End Class
