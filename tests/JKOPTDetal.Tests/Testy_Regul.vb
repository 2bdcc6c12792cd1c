Imports JK_OPT_Detal

' The rules the jobs rest on: stock, discounts, totals, permissions, payment, the ERP document
' in the demo, the print setting and the filters of the pickers.
Public Class Testy_Regul

    <Fact>
    Sub Stan_pozwala_na_jedna_sztuke_wiecej_niz_na_obu_WZ()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' Each click on the quick button adds a row for the same product.
                    For i = 1 To 4
                        F1.Button4.PerformClick()
                    Next
                    ' One row moves to WZ2 and, after F10, one more is added there, giving 3 rows
                    ' on WZ1 and 2 on WZ2.
                    Zdarzenie(F1, "Button_przenies_do_WZ_Click", EventArgs.Empty)
                    Klawisz(Keys.F10)
                    F1.Button4.PerformClick()
                    Assert.Equal(2, F1.DGV_Pozycje_WZ2.Rows.Count)
                    Dim tresc As New List(Of String)
                    ' tresc collects each message text in order, so the later quantity message
                    ' lands at index 1.
                    Odpowiedz(Komunikat(True, tresc))
                    ' A sixth piece is refused with a stock message and no row is added.
                    Assert.False(Module1._Dodaj_Pozycje(F1.Button4, 1, ""))
                    Assert.Equal(5, F1.DGV_Pozycje_WZ1.Rows.Count + F1.DGV_Pozycje_WZ2.Rows.Count)
                    Assert.Contains("brakuje towaru", tresc(0))
                    Skanuj("IGLAKI_TUJA")
                    ' Raising the quantity of this row to 99 gives a message naming the product.
                    Wybierz_Wiersz(F1.DGV_Pozycje_WZ2, "DGV_Pozycje_WZ2_Kod", "IGLAKI_CYPRYS")
                    Odpowiedz(Wpisz("99"), Komunikat(True, tresc))
                    Klawisz(Keys.F6)
                    Assert.Contains("Dla towaru IGLAKI_CYPRYS", tresc(1))
                End Sub)
    End Sub

    <Fact>
    Sub Rabat_procentowy_cena_stala_i_brak_rabatu()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_CYPRYS")
                    ' Each case is customer, expected price and discount, from list price 54:
                    ' customer 3 takes 10% (48.6); customer 2 has a fixed 45, so (54 - 45) / 54 =
                    ' 16.67%; customer 1 gets none.
                    For Each p In {({3, 48.6, 10.0}), ({2, 45.0, 16.67}), ({1, 54.0, 0.0})}
                        ' Both IDs are set directly; p is a Double array, hence CInt.
                        F1.Label_KNT_Nazwa.Tag = {CInt(p(0)), CInt(p(0))}
                        Module1.Ustaw_Cene_Po_Rabacie_OPT(F1, 1, 0, 1)
                        Assert.Equal(p(1), CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                        Assert.Equal(p(2), Math.Round(CDbl(Pozycja(1, 0, "Rabat")), 2))
                    Next
                End Sub)
    End Sub

    <Fact>
    Sub Sumy_z_obu_WZ_i_przycisk_zaplaty()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Skanuj("IGLAKI_CYPRYS")
                    Zdarzenie(F1, "Button_przenies_do_WZ_Click", EventArgs.Empty)
                    Skanuj("IGLAKI_TUJA")
                    ' Values are written straight into the cells, one as the string "12.5"; net is
                    ' 12.5 + 30 = 42,50.
                    F1.DGV_Pozycje_WZ1.Rows(0).Cells("DGV_Pozycje_WZ1_Wartosc").Value = "12.5"
                    F1.DGV_Pozycje_WZ2.Rows(0).Cells("DGV_Pozycje_WZ2_Wartosc").Value = 30
                    Module1.Oblicz_Wartosc()
                    Assert.Equal("42,50", F1.Label_Zaplac_Netto.Text)
                    Assert.Equal("86,40", F1.Label_Zaplac_Brutto.Text)
                    Assert.True(F1.Button_Zaplac.Enabled)
                    ' An empty cell and a zero leave nothing to pay, which disables the pay
                    ' button.
                    F1.DGV_Pozycje_WZ1.Rows(0).Cells("DGV_Pozycje_WZ1_Wartosc").Value = Nothing
                    F1.DGV_Pozycje_WZ2.Rows(0).Cells("DGV_Pozycje_WZ2_Wartosc").Value = 0
                    Module1.Oblicz_Wartosc()
                    Assert.False(F1.Button_Zaplac.Enabled)
                End Sub)
    End Sub

    <Fact>
    Sub Poziom_1_wymaga_trybu_menadzera_i_PIN()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' Switches to KASJER; the Finally logs ADMIN back in, because the started till
                    ' is shared with later tests.
                    Odpowiedz(Zaloguj("KASJER", "kasjer"))
                    Zdarzenie(F1, "Button_Operator_Click", EventArgs.Empty)
                    Try
                        Skanuj("IGLAKI_CYPRYS")
                        ' The cashier cannot change a price outside manager mode.
                        Assert.False(F1.Button_Cena_WZ.Enabled)
                        Klawisz(Keys.F7)
                        ' "##" in the search box turns manager mode on and enables price change.
                        Skanuj("##")
                        Assert.True(Module1._Tryb_Managera And F1.Button_Cena_WZ.Enabled)
                        Dim tresc As New List(Of String)
                        ' PIN 9999 is refused with a message, manager mode drops and the price
                        ' stays at 54.
                        Odpowiedz(Wpisz("9999"), Komunikat(True, tresc))
                        Klawisz(Keys.F7)
                        Assert.Contains("Brak uprawnień", tresc(0))
                        Assert.False(Module1._Tryb_Managera)
                        Assert.Equal(54.0, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                        Skanuj("##")
                        ' Once PIN 1111 is accepted, the second answer sets price 30.
                        Odpowiedz(Wpisz("1111"), Wpisz("30"))
                        Klawisz(Keys.F7)
                        Assert.Equal(30.0, CDbl(Pozycja(1, 0, "CenaPoRabacie")))
                    Finally
                        Odpowiedz(Zaloguj("ADMIN", "admin"))
                        Zdarzenie(F1, "Button_Operator_Click", EventArgs.Empty)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Sub Zaplata_reszta_i_druga_forma_platnosci()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    ' The payment window is opened on its own, with 100,00 to pay.
                    Dim z As New Form_Zaplac
                    z.Label_DoZaplaty.Text = "100,00"
                    z.Show()
                    Try
                        z.NumericUpDown_Gotowka.Value = 30
                        ' Cash 30 of 100 leaves -70,00, so saving is blocked and the first extra
                        ' payment form opens.
                        Assert.Equal("-70,00", z.Label_Reszta.Text)
                        Assert.False(z.Button_Zapisz.Enabled)
                        Assert.True(z.ComboBox_FPL1.Enabled)
                        ' Choosing the form at index 2 fills in the missing 70, so the change
                        ' reaches 0,00.
                        z.ComboBox_FPL1.SelectedIndex = 2
                        Assert.Equal(70D, z.NumericUpDown_Fpl1.Value)
                        Assert.Equal("0,00", z.Label_Reszta.Text)
                        Assert.True(z.Button_Zapisz.Enabled)
                        Assert.False(z.ComboBox_FPL2.Enabled)
                        z.NumericUpDown_Fpl1.Value = 50
                        ' With 30 + 50 paid, the second form takes the remaining 20.
                        z.ComboBox_FPL2.SelectedIndex = 1
                        Assert.Equal(20D, z.NumericUpDown_Fpl2.Value)
                        ' Index 0 on the first form clears both extra amounts, back to -70,00.
                        z.ComboBox_FPL1.SelectedIndex = 0
                        Assert.Equal(0D, z.NumericUpDown_Fpl2.Value)
                        Assert.Equal("-70,00", z.Label_Reszta.Text)
                        Assert.False(z.Button_Zapisz.Enabled)
                        z.ComboBox_FPL1.SelectedIndex = 2
                        z.NumericUpDown_Fpl1.Value = 50
                        ' Cash 150 plus 50 on a form gives 150 + 50 - 100 = 100,00 change; with
                        ' cash alone covering the total, the first form is locked and the second
                        ' form takes 0.
                        z.NumericUpDown_Gotowka.Value = 150
                        Assert.Equal("100,00", z.Label_Reszta.Text)
                        Assert.False(z.ComboBox_FPL1.Enabled)
                        z.ComboBox_FPL2.SelectedIndex = 2
                        Assert.Equal(0D, z.NumericUpDown_Fpl2.Value)
                    Finally
                        z.Close()
                    End Try
                End Sub)
    End Sub

    ' Behind the ERP's licence refusal, as the till would go on with a session.
    Private Function Dokument_WZ(wierszy As Integer) As Integer
        ' Each scan of the same product adds to the receipt the document is built from.
        Nowy_Paragon()
        For i = 1 To wierszy
            Skanuj("ZIEMIA_50L")
        Next
        ' Logs into the ERP directly; the assertion requires the licence refusal before Dodaj_WZ
        ' builds the document.
        Module_OPT.JK_OPT_Application = New CDNBase.ApplicationClass
        Module_OPT.JK_OPT_Login = Module_OPT.JK_OPT_Application.Login("ADMIN", "", "DEMO")
        Assert.Contains("HASP", Module_OPT.JK_OPT_Application.HASPErrorDesc)
        Return Module_OPT.Dodaj_WZ(False, False, True, True)
    End Function

    <Fact>
    Sub Dodaj_WZ_w_wersji_demo_bierze_szesc_pozycji_i_nie_zapisuje()
        W_Watku_UI(Sub()
                    Dim id = Dokument_WZ(8)
                    Assert.True(id > -1)
                    ' Eight scans, but the document holds six positions in the demo.
                    Assert.Equal(6, Module_OPT.JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").Item("TrN_TrNID=" & id).Elementy.Count)
                    ' A fresh session cannot load the document, matching the status message that
                    ' the demo does not save.
                    Assert.ThrowsAny(Of Exception)(Sub() Module_OPT.JK_OPT_Login.CreateSession().CreateObject("CDN.DokumentyHaMag").Item("TrN_TrNID=" & id))
                    Assert.Contains("Wersja DEMO nie zapisuje", Status())
                    ' Clearing one row's quantity leaves that position out, giving 5.
                    F1.DGV_Pozycje_WZ1.Rows(0).Cells("DGV_Pozycje_WZ1_Ilosc").Value = Nothing
                    id = Module_OPT.Dodaj_WZ(False, False, True, True)
                    Assert.Equal(5, Module_OPT.JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").Item("TrN_TrNID=" & id).Elementy.Count)
                End Sub)
    End Sub

    <Fact>
    Sub Drukuj_bierze_typ_i_ID_wydruku_z_ustawienia()
        W_Watku_UI(Sub()
                    Dim id = Dokument_WZ(1)
                    ' Saved so that Drukuj can find and print the document.
                    Module_OPT.JK_OPT_Sesja.Save()
                    Const klucz = "Typ i ID wydruku WZ <0#1011>"
                    Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "ERP.Wydruki")
                    Try
                        ' The setting holds type#ID: "1#7" must reach the print output as source
                        ' 1, ID 7.
                        JK_Rejestry.Rejestr_Zapisz(klucz, "1#7", False)
                        Module_OPT.Drukuj(id, False, False, False)
                        ' The newest file in the temp print folder, by write time, is the one just
                        ' produced.
                        Dim plik = IO.Directory.GetFiles(folder, "Wydruk_*").OrderBy(Function(n) IO.File.GetLastWriteTime(n)).Last()
                        Assert.Contains("(ZrodloID 1), ID 7", IO.File.ReadAllText(plik))
                        ' A value without # makes printing fail with an error status.
                        JK_Rejestry.Rejestr_Zapisz(klucz, "1011", False)
                        Module_OPT.Drukuj(id, False, False, False)
                        Assert.Contains("Błąd generowania wydruku", Status())
                    Finally
                        ' Restored so that other tests see the usual setting.
                        JK_Rejestry.Rejestr_Zapisz(klucz, "0#1011", False)
                    End Try
                End Sub)
    End Sub

    <Fact>
    Sub Filtry_kontrahentow_i_towarow_biora_znaki_doslownie()
        W_Watku_UI(Sub()
                    Nowy_Paragon()
                    Dim k As New Form_KNT
                    Dim f3 As New Form3 With {._Grupa_Startowa = -1}
                    k.Show()
                    f3.Show()
                    Try
                        ' Each case is customer text, product text and expected rows; a quote, a
                        ' percent sign and a bracket must match nothing rather than fail or match
                        ' everything, so they are taken literally.
                        For Each p In {({"OGRODEX", "sekat", 1}), ({"'", "'", 0}), ({"%", "%", 0}), ({"[", "[", 0})}
                            k.TextBox_Szukaj.Text = p(0)
                            k.Button_Filtruj.PerformClick()
                            Assert.Equal(CInt(p(2)), k.DGV_KNT.Rows.Count)
                            f3.TextBox_Szukaj.Text = p(1)
                            f3.Button_Filtruj.PerformClick()
                            Assert.Equal(CInt(p(2)), f3.DGV_Towary.Rows.Count)
                        Next
                    Finally
                        k.Close()
                        f3.Close()
                    End Try
                End Sub)
    End Sub
End Class
