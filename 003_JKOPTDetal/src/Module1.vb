' Module-wide state and helpers for Form1's sales screen, which holds two item grids
' (DGV_Pozycje_WZ1 and DGV_Pozycje_WZ2), each tied to its own warehouse ID. _Aktywny_WZ selects
' the grid and warehouse at every step: 1 means WZ1 with _Magazyn_ID, and any other value means
' WZ2 with _Magazyn2_ID. An item is added in four steps. _Dodaj_Pozycje or Dodaj_Pozycje1 checks
' stock with JK_Dostepne_MAG_TWR. Dodaj_Pozycje_WZ1/2 fills a row from the shared _Rows_TWR.
' Ustaw_Cene_Po_Rabacie_OPT applies the customer discount, and Oblicz_Wartosc refreshes the totals
' and the pay button. Odswiez_Towary and Odswiez_Kontrahentow load the goods and customer tables
' that these lookups read.
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Form_Komunikat_Module

Module Module1


    ''' <summary>
    ''' Set to False by Ustaw_Przyciski_Po_Tryb_Managera; in this module it is only read inside the
    ''' button-enabling expressions.
    ''' </summary>
    Public _Tryb_Managera As Boolean = False
    Public _Tryb_Managera_Kod As String = "##"

    ''' <summary>
    ''' Returns True when _par is above 0, with one exception: for exactly 1 it returns True only
    ''' after a matching PIN. Zero, negative or non-numeric-comparable values give False. For
    ''' example, _par = 2 returns True with no prompt. _par is an Object, so the comparisons are
    ''' late-bound.
    ''' </summary>
    Function Sprawdz_Uprawnienia(ByVal _par As Object) As Boolean
        Sprawdz_Uprawnienia = False
        If _par > 0 Then
            If _par = 1 Then
                ' For level 1, a modal numeric entry dialog asks for a PIN, with the typed text
                ' masked by asterisks.
                Dim Form2 As New Form2
                Form2.Label1.Text = "Podaj PIN"
                Form2._format = "##############0"
                Form2.TextBox1.PasswordChar = "*"
                Form2.TextBox1.Text = "0"
                If Form2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The PIN is accepted only when the logged-in operator's ParamT_5 is non-blank
                    ' and at least one row in JK_Operatorzy has ParamT_5 equal to the entered
                    ' text. The PIN may belong to any operator. Single quotes are doubled so the
                    ' text stays inside the SQL literal.
                    If Logowanie_ParamT_5.Trim <> "" Then
                        Dim Dt = Tabela_Select("*", "JK_Operatorzy", "ParamT_5 = '" & Form2.TextBox1.Text.Trim.Replace("'", "''") & "'")
                        If Dt.Rows.Count > 0 Then
                            Sprawdz_Uprawnienia = True
                        End If
                    End If
                End If
            Else
                Sprawdz_Uprawnienia = True
            End If

        End If

        ' Any refusal, including a cancelled PIN dialog, shows the message and then resets the
        ' buttons to the non-manager state.
        If Sprawdz_Uprawnienia = False Then
            JK_Komunikat(_Tlo._Bez, _Ikona._Brak, "", "||Brak uprawnień!",,,, _Button_Ikona.OK,,, DialogResult.OK)

            Ustaw_Przyciski_Po_Tryb_Managera()

        End If

    End Function

    ''' <summary>
    ''' Resets manager mode, then enables price, discount and delete only when the active grid has a
    ''' selected row. Each button also needs its own logged-in permission (ParamT_1, _2 or _3) above
    ''' 1. Because _Tryb_Managera was just set to False, those permission values alone decide. The
    ''' sub also restores the default background and clears the search box.
    ''' </summary>
    Sub Ustaw_Przyciski_Po_Tryb_Managera()
        ' Stays True throughout, so it never narrows the enabling result.
        Dim Mozna_Usuwac_Magazynowane As Boolean = True
        _Tryb_Managera = False
        'stosowanie uprawnien dla towarow
        If _Aktywny_WZ = 1 Then
            If Form1.DGV_Pozycje_WZ1.SelectedRows.Count > 0 Then
                Form1.Button_Cena_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_1 > 1 Or _Tryb_Managera)
                Form1.Button_Rabat_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_2 > 1 Or _Tryb_Managera)
                Form1.Button_Usun_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_3 > 1 Or _Tryb_Managera)
            Else
                Form1.Button_Cena_WZ.Enabled = False
                Form1.Button_Rabat_WZ.Enabled = False
                Form1.Button_Usun_WZ.Enabled = False
            End If
        Else
            If Form1.DGV_Pozycje_WZ2.SelectedRows.Count > 0 Then
                Form1.Button_Cena_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_1 > 1 Or _Tryb_Managera)
                Form1.Button_Rabat_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_2 > 1 Or _Tryb_Managera)
                Form1.Button_Usun_WZ.Enabled = Mozna_Usuwac_Magazynowane And (Logowanie_ParamT_3 > 1 Or _Tryb_Managera)
            Else
                Form1.Button_Cena_WZ.Enabled = False
                Form1.Button_Rabat_WZ.Enabled = False
                Form1.Button_Usun_WZ.Enabled = False
            End If
        End If

        Form1.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        Form1.TextBox_Szukaj.Text = ""
    End Sub

    ''' <summary>
    ''' Appends a row to the WZ1 grid from _Rows_TWR(0), so the caller must set the module field
    ''' _Rows_TWR first. A parameter with that name does not count, because this sub reads the
    ''' module field. Passes _Aktywny_WZ to the discount routine, so _Aktywny_WZ must be 1 here, or
    ''' the new row index would address the WZ2 grid.
    ''' </summary>
    Sub Dodaj_Pozycje_WZ1(ByVal _Ilosc As Double, ByVal _JM As String)

        Dim Nowy_Wiersz_Indeks = Form1.DGV_Pozycje_WZ1.Rows.Add(1)

        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_ID").Value = _Rows_TWR(0).Item("twr_twrId")
        ' The code cell shows Twr_Kod when _Pokazuj_Kod_Ean is 1, and Twr_Ean for any other value.
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Kod").Value = IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean"))
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Nazwa").Value = _Rows_TWR(0).Item("twr_Nazwa")
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Dostepne").Value = _Rows_TWR(0).Item("dostepne")

        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Ilosc").Value = _Ilosc
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_JM").Value = _JM

        ' Formatting to two decimals and converting back to Double drops any digits beyond the
        ' second decimal.
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_CenaNetto").Value = CDbl(Format(_Rows_TWR(0).Item("Cena_Netto"), "### ##0.00"))
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_CenaBrutto").Value = CDbl(Format(_Rows_TWR(0).Item("Cena_Brutto"), "### ##0.00"))


        ' Fills Rabat, CenaPoRabacie and a rounded Wartosc for the new row, so it must run after
        ' the price cells are set.
        Ustaw_Cene_Po_Rabacie_OPT(Form1, Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_ID").Value, Nowy_Wiersz_Indeks, _Aktywny_WZ)

        ' Overwrites the rounded Wartosc from the discount routine with the unrounded product of
        ' discounted price and quantity.
        Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Wartosc").Value = Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_CenaPoRabacie").Value * Form1.DGV_Pozycje_WZ1.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ1_Ilosc").Value

        Oblicz_Wartosc()

        ' Scrolls to the last row and selects it, so the newly added item is visible and becomes
        ' the current selection.
        Form1.DGV_Pozycje_WZ1.FirstDisplayedScrollingRowIndex = Form1.DGV_Pozycje_WZ1.Rows.Count - 1
        Form1.DGV_Pozycje_WZ1.Rows(Form1.DGV_Pozycje_WZ1.Rows.Count - 1).Selected = True

    End Sub

    ''' <summary>
    ''' Mirror of Dodaj_Pozycje_WZ1 for the WZ2 grid. The same preconditions apply: _Rows_TWR must
    ''' be set, and _Aktywny_WZ must not be 1, so the row index passed on refers to WZ2.
    ''' </summary>
    Sub Dodaj_Pozycje_WZ2(ByVal _Ilosc As Double, ByVal _JM As String)

        Dim Nowy_Wiersz_Indeks = Form1.DGV_Pozycje_WZ2.Rows.Add(1)

        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_ID").Value = _Rows_TWR(0).Item("twr_twrId")
        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Kod").Value = IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean"))
        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Nazwa").Value = _Rows_TWR(0).Item("twr_Nazwa")
        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Dostepne").Value = _Rows_TWR(0).Item("dostepne")

        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Ilosc").Value = _Ilosc
        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_JM").Value = _JM

        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_CenaNetto").Value = CDbl(Format(_Rows_TWR(0).Item("Cena_Netto"), "### ##0.00"))
        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_CenaBrutto").Value = CDbl(Format(_Rows_TWR(0).Item("Cena_Brutto"), "### ##0.00"))

        ' Fills Rabat, CenaPoRabacie and a rounded Wartosc for the new WZ2 row; the next line then
        ' replaces Wartosc with the unrounded product.
        Ustaw_Cene_Po_Rabacie_OPT(Form1, Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_ID").Value, Nowy_Wiersz_Indeks, _Aktywny_WZ)

        Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Wartosc").Value = Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_CenaPoRabacie").Value * Form1.DGV_Pozycje_WZ2.Rows(Nowy_Wiersz_Indeks).Cells("DGV_Pozycje_WZ2_Ilosc").Value

        Oblicz_Wartosc()

        Form1.DGV_Pozycje_WZ2.FirstDisplayedScrollingRowIndex = Form1.DGV_Pozycje_WZ2.Rows.Count - 1
        Form1.DGV_Pozycje_WZ2.Rows(Form1.DGV_Pozycje_WZ2.Rows.Count - 1).Selected = True

    End Sub

    ''' <summary>
    ''' Adds the goods behind a screen button to the active grid and returns False only when a stock
    ''' message was shown. A cancelled group dialog adds nothing and still returns True. A blank _JM
    ''' falls back to the goods' own unit twr_JM. Every path ends by focusing the search box.
    ''' </summary>
    Public Function _Dodaj_Pozycje(ByVal sender As System.Windows.Forms.Button, ByVal _Ilosc As Double, ByVal _JM As String) As Boolean
        _Dodaj_Pozycje = True
        Dim Dt_Dostepne As Data.DataTable
        If _Aktywny_WZ = 1 Then
            ' An AccessibleDescription starting "#G_" marks a group button. The text after those
            ' three characters is the starting group for the picker dialog, which returns the
            ' chosen goods code. Other buttons carry the goods code in AccessibleName.
            If Mid(sender.AccessibleDescription, 1, 3) = "#G_" Then
                Dim Form3 As New Form3
                Form3._Grupa_Startowa = Mid(sender.AccessibleDescription, 4)
                If Form3.ShowDialog = Windows.Forms.DialogResult.OK Then
                    _Rows_TWR = _Towary.Select("  (Twr_Kod = '" & Form3._Wybrany_Towar & "')")
                    ' Stock is read for today from the warehouse of the active grid. An empty
                    ' result is treated as no stock.
                    Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
                    If Dt_Dostepne.Rows.Count > 0 Then
                        ' Counts units of this goods already on both grids, plus one. For example,
                        ' with 5 available and 4 already listed, 5 >= 5 adds the row; with 5
                        ' already listed, 5 >= 6 shows the shortage message instead.
                        If Dt_Dostepne.Rows(0).Item("Dostepne") >= Oblicz_Wydawana_Ilosc(_Rows_TWR(0).Item("twr_twrId")) + 1 Then
                            Dodaj_Pozycje_WZ1(_Ilosc, IIf(_JM.Trim = "", _Rows_TWR(0).Item("twr_JM"), _JM))
                        Else
                            JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                            _Dodaj_Pozycje = False
                        End If
                    Else
                        JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                        _Dodaj_Pozycje = False
                    End If
                End If
            Else
                _Rows_TWR = _Towary.Select("  (Twr_Kod = '" & sender.AccessibleName & "')")
                Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
                If Dt_Dostepne.Rows.Count > 0 Then
                    If Dt_Dostepne.Rows(0).Item("Dostepne") >= Oblicz_Wydawana_Ilosc(_Rows_TWR(0).Item("twr_twrId")) + 1 Then
                        Dodaj_Pozycje_WZ1(_Ilosc, IIf(_JM.Trim = "", _Rows_TWR(0).Item("twr_JM"), _JM))
                    Else
                        JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                        _Dodaj_Pozycje = False
                    End If
                Else
                    JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                    _Dodaj_Pozycje = False
                End If
            End If
        Else

            ' Same flow as above for the WZ2 grid, except that stock is read from _Magazyn2_ID.
            If Mid(sender.AccessibleDescription, 1, 3) = "#G_" Then
                Dim Form3 As New Form3
                Form3._Grupa_Startowa = Mid(sender.AccessibleDescription, 4)
                If Form3.ShowDialog = Windows.Forms.DialogResult.OK Then
                    _Rows_TWR = _Towary.Select("  (Twr_Kod = '" & Form3._Wybrany_Towar & "')")
                    Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn2_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
                    If Dt_Dostepne.Rows.Count > 0 Then
                        If Dt_Dostepne.Rows(0).Item("Dostepne") >= Oblicz_Wydawana_Ilosc(_Rows_TWR(0).Item("twr_twrId")) + 1 Then
                            Dodaj_Pozycje_WZ2(_Ilosc, IIf(_JM.Trim = "", _Rows_TWR(0).Item("twr_JM"), _JM))
                        Else
                            JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                            _Dodaj_Pozycje = False
                        End If
                    Else
                        JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                        _Dodaj_Pozycje = False
                    End If
                End If
            Else
                ' Direct goods button for WZ2: the goods code comes from AccessibleName and stock
                ' is read from _Magazyn2_ID.
                _Rows_TWR = _Towary.Select("  (Twr_Kod = '" & sender.AccessibleName & "')")
                Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn2_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
                If Dt_Dostepne.Rows.Count > 0 Then
                    If Dt_Dostepne.Rows(0).Item("Dostepne") >= Oblicz_Wydawana_Ilosc(_Rows_TWR(0).Item("twr_twrId")) + 1 Then
                        Dodaj_Pozycje_WZ2(_Ilosc, IIf(_JM.Trim = "", _Rows_TWR(0).Item("twr_JM"), _JM))
                    Else
                        JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                        _Dodaj_Pozycje = False
                    End If
                Else
                    JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
                    _Dodaj_Pozycje = False
                End If
            End If
        End If

        Form1.TextBox_Szukaj.Select()

    End Function

    ''' <summary>
    ''' Adds goods whose rows are already looked up, for example from a search, and clears the
    ''' search box on success. Stock is checked against a simple minimum of 1, without counting
    ''' units already listed on the grids. The row-filling subs read the module field _Rows_TWR, not
    ''' this parameter, so both must refer to the same goods.
    ''' </summary>
    Sub Dodaj_Pozycje1(ByVal _Rows_TWR As DataRow(), ByVal _Ilosc As Double, ByVal _JM As String)
        Dim Dt_Dostepne As Data.DataTable
        If _Aktywny_WZ = 1 Then
            Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
            If Dt_Dostepne.Rows.Count > 0 Then
                If Dt_Dostepne.Rows(0).Item("Dostepne") >= 1 Then
                    Dodaj_Pozycje_WZ1(_Ilosc, _JM)
                    Form1.TextBox_Szukaj.Text = ""
                Else
                    JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)

                End If
            Else
                JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
            End If


        Else
            ' WZ2 branch: availability comes from _Magazyn2_ID instead of _Magazyn_ID; otherwise
            ' the checks match the WZ1 branch.
            Dt_Dostepne = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn2_ID & "," & _Rows_TWR(0).Item("twr_twrId") & ")")
            If Dt_Dostepne.Rows.Count > 0 Then
                If Dt_Dostepne.Rows(0).Item("Dostepne") >= 1 Then
                    Dodaj_Pozycje_WZ2(_Ilosc, _JM)
                    Form1.TextBox_Szukaj.Text = ""
                Else
                    JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)

                End If
            Else
                JK_Komunikat(_Tlo._Bez, _Ikona._Informacja, "", "|Dla towaru " & IIf(_Pokazuj_Kod_Ean = 1, _Rows_TWR(0).Item("Twr_Kod"), _Rows_TWR(0).Item("Twr_Ean")) & "||brakuje towaru na magazynie!",,,, _Button_Ikona.OK,,, DialogResult.OK)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Recomputes both totals over both grids, whichever one is active. The net total sums the
    ''' Wartosc cells, with a default of 0 for empty ones. The gross total multiplies discounted
    ''' price by quantity for every row.
    ''' </summary>
    Sub Oblicz_Wartosc()
        Dim suma_wartosc As Double = 0
        Dim suma_wartosc_brutto As Double = 0
        For Each Wiersz As DataGridViewRow In Form1.DGV_Pozycje_WZ1.Rows
            ' Dots are turned into commas before the text is converted to a number, so the
            ' conversion expects a culture with a decimal comma.
            suma_wartosc += CDbl((JK_Nothing(Wiersz.Cells("DGV_Pozycje_WZ1_Wartosc").Value, 0)).ToString.Replace(".", ","))
            suma_wartosc_brutto += Wiersz.Cells("DGV_Pozycje_WZ1_CenaPoRabacie").Value.ToString.Replace(".", ",") * Wiersz.Cells("DGV_Pozycje_WZ1_Ilosc").Value.ToString.Replace(".", ",")
        Next
        For Each Wiersz As DataGridViewRow In Form1.DGV_Pozycje_WZ2.Rows
            suma_wartosc += CDbl((JK_Nothing(Wiersz.Cells("DGV_Pozycje_WZ2_Wartosc").Value, 0)).ToString.Replace(".", ","))
            suma_wartosc_brutto += Wiersz.Cells("DGV_Pozycje_WZ2_CenaPoRabacie").Value.ToString.Replace(".", ",") * Wiersz.Cells("DGV_Pozycje_WZ2_Ilosc").Value.ToString.Replace(".", ",")
        Next
        ' The pattern's literal spaces group thousands and can leave leading blanks when the
        ' number is short, which Trim removes.
        Form1.Label_Zaplac_Netto.Text = Format(suma_wartosc, "### ### ### ### ##0.00").Trim
        Form1.Label_Zaplac_Brutto.Text = Format(suma_wartosc_brutto, "### ### ### ### ##0.00").Trim

        ' Payment is possible only when the net total is non-zero, so an empty basket keeps the
        ' pay button disabled.
        Form1.Button_Zaplac.Enabled = suma_wartosc <> 0

    End Sub

    ''' <summary>
    ''' Returns the total quantity of one goods ID across both grids, so stock checks see units
    ''' reserved on either document.
    ''' </summary>
    Function Oblicz_Wydawana_Ilosc(ByVal _TwrID As Integer) As Double
        Dim _Ilosc_WZ1 As Double = 0
        For Each Wiersz As DataGridViewRow In Form1.DGV_Pozycje_WZ1.Rows
            If Wiersz.Cells("DGV_Pozycje_WZ1_id").Value = _TwrID Then _Ilosc_WZ1 += Wiersz.Cells("DGV_Pozycje_WZ1_Ilosc").Value
        Next
        Dim _Ilosc_WZ2 As Double = 0
        For Each Wiersz As DataGridViewRow In Form1.DGV_Pozycje_WZ2.Rows
            If Wiersz.Cells("DGV_Pozycje_WZ2_id").Value = _TwrID Then _Ilosc_WZ2 += Wiersz.Cells("DGV_Pozycje_WZ2_Ilosc").Value
        Next
        Return _Ilosc_WZ1 + _Ilosc_WZ2


    End Function

    ''' <summary>
    ''' Picks the grid from Aktywny_WZ, builds cell names by inserting that same number, and asks
    ''' CDN.fnObliczRabat for the discount of the customer ID in Form1.Label_KNT_Nazwa.Tag(1). It
    ''' writes Rabat, CenaPoRabacie and Wartosc, with Wartosc equal to quantity times discounted
    ''' price rounded to 2 decimals.
    ''' </summary>
    Sub Ustaw_Cene_Po_Rabacie_OPT(ByVal _Form As Form1, ByVal _TwrID As Integer, ByVal _WZ_RowIndex As Integer, ByVal Aktywny_WZ As Integer)
        Dim DGV_Pozycje_WZ As DataGridView
        If Aktywny_WZ = 1 Then
            DGV_Pozycje_WZ = _Form.DGV_Pozycje_WZ1
        Else
            DGV_Pozycje_WZ = _Form.DGV_Pozycje_WZ2
        End If


        Dim Dt = Tabela_Select("*", "CDN.fnObliczRabat( 1 , " & Form1.Label_KNT_Nazwa.Tag(1) & " , " & DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_ID").Value & ")")
        If Dt.Rows.Count > 0 Then
            If Dt.Rows(0).Item("RabatCena") <> 0 Then
                ' TypRabatu 1 means RabatCena is a final price and the percent is derived from it.
                ' For example, gross 50 and RabatCena 40 give 40*100/50 = 80, then 80 - 100 = -20,
                ' and negated this is a 20 percent discount.
                If Dt.Rows(0).Item("TypRabatu") = 1 Then
                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value = Dt.Rows(0).Item("RabatCena")
                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Rabat").Value = ((DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value * 100 / DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaBrutto").Value) - 100) * (-1)

                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Wartosc").Value = Math.Round(DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Ilosc").Value * DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value, 2)
                Else
                    ' Any other TypRabatu treats RabatCena as a percent. For example, 10 on a
                    ' gross price of 50 gives (1 - 0.1) * 50 = 45.00.
                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Rabat").Value = Dt.Rows(0).Item("RabatCena")
                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value = Math.Round((1 - (Dt.Rows(0).Item("RabatCena") / 100)) * DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaBrutto").Value, 2)
                    DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Wartosc").Value = Math.Round(DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Ilosc").Value * DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value, 2)
                End If
            Else
                DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Rabat").Value = 0.0
                ' Without a discount the row keeps its own gross price.
                DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value = DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaBrutto").Value
                DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Wartosc").Value = Math.Round(DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Ilosc").Value * DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value, 2)
            End If
        Else
            ' No discount row from the function means no discount: a 0 percent rate, and the
            ' discounted price equals the gross price.
            DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Rabat").Value = 0.0
            DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value = DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaBrutto").Value
            DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Wartosc").Value = Math.Round(DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_Ilosc").Value * DGV_Pozycje_WZ.Rows(_WZ_RowIndex).Cells("DGV_Pozycje_WZ" & Aktywny_WZ & "_CenaPoRabacie").Value, 2)
        End If

    End Sub

    ''' <summary>
    ''' Reloads only active customers. The nip column is the tax number with spaces and dashes
    ''' removed. The adres column puts postcode and city on one line and street, house and flat
    ''' numbers after a line feed.
    ''' </summary>
    Sub Odswiez_Kontrahentow()
        _Kontrahenci = Tabela_Select("Knt_GLN, Knt_EAN, knt_kntid, Knt_kod, Knt_Nazwa1, Knt_Nazwa2, Knt_Nazwa3, Knt_Nipe , replace(replace(knt_nipe,' ',''),'-','') as nip, (Knt_KodPocztowy + ' ' + Knt_Miasto + char(10) + Knt_Ulica + ' ' + Knt_NrDomu + ' ' + Knt_NrLokalu) as adres", "cdn.Kontrahenci", "(Knt_NieAktywny = 0)")

    End Sub

    ''' <summary>
    ''' Selects which goods identifier is displayed and shown in stock messages: 1 shows Twr_Kod,
    ''' any other value shows Twr_Ean.
    ''' </summary>
    Public _Pokazuj_Kod_Ean As Integer = 1

    Public _Grupy As New Data.DataTable
    ''' <summary>
    ''' Goods list filled by Odswiez_Towary; _Dodaj_Pozycje searches it by Twr_Kod to set _Rows_TWR.
    ''' </summary>
    Public _Towary As New Data.DataTable
    Public _Kontrahenci As New Data.DataTable

    ''' <summary>
    ''' Price list number used by Odswiez_Towary to choose the TwrCeny row for each goods item.
    ''' </summary>
    Public _NrCeny As Integer = 1
    ''' <summary>
    ''' Attribute definition ID whose binary value Odswiez_Towary loads as the foto column.
    ''' </summary>
    Public _Towar_Atr_Foto_ID As Integer = 49

    Public _GR_DETAL_POMIN As Integer = 0
    ''' <summary>
    ''' Warehouse for the WZ1 grid and for the Dostepne column. _Magazyn2_ID serves the WZ2 grid,
    ''' and both start at the same value.
    ''' </summary>
    Public _Magazyn_ID As Integer = 1
    Public _Magazyn_Seria As String = ""
    Public _Magazyn2_ID As Integer = 1
    Public _Magazyn2_Seria As String = ""
    ''' <summary>
    ''' Decides the grid, warehouse and cell-name prefix in every add, stock and discount step: 1
    ''' for WZ1, any other value for WZ2.
    ''' </summary>
    Public _Aktywny_WZ As Integer = 1

    Public _Przyciski_Grup_Wielkosc_Dynamiczna As Boolean = False
    Public _Przyciski_Grup_Wielkosc_Poczatkowa_Sz As Integer = 188
    Public _Przyciski_Grup_Wielkosc_Poczatkowa_Wys As Integer = 42
    Public _Przyciski_Grup_Zawartosc As String = "TF"
    Public _Przyciski_Grup_Polozenie_Tekstu As String = "D"

    Public _Przyciski_Szybkie_Kody_Zawartosc As String = "TF"
    Public _Przyciski_Szybkie_Kody_Polozenie_Tekstu As String = "D"

    Public _Czy_pokazac_kolumne_Cena_netto As Boolean
    Public _Czy_pokazac_kolumne_Cena_brutto As Boolean
    Public _Czy_pokazac_kolumne_Rabat As Boolean
    Public _Czy_pokazac_kolumne_Cena_brutto_po_rabacie As Boolean
    Public _Pokaz_Przycisk_INS As Boolean
    ''' <summary>
    ''' Goods rows shared between the add routines and Dodaj_Pozycje_WZ1/2; only element 0 is read.
    ''' </summary>
    Public _Rows_TWR As DataRow()
    Public _Rows_KNT As DataRow()

    Public _Czy_Jest_WZ2 As Boolean

    ''' <summary>
    ''' Rebuilds _Towary with gross and net prices, stock in _Magazyn_ID, a stock column for each
    ''' other retail warehouse, a discounted price and a photo. The query reads the customer in
    ''' Form1.Label_KNT_Nazwa.Tag(1), so that tag must be set first.
    ''' </summary>
    Public Sub Odswiez_Towary()
        ' Other warehouses are those whose description starts with "detal", excluding both active
        ' warehouses. Each gets a column named "magazyn#" followed by its symbol, with missing
        ' stock shown as 0.
        Dim Dt As Data.DataTable = Tabela_Select("*", "cdn.Magazyny", "Mag_Opis like 'detal%' and Mag_MagID <> " & _Magazyn_ID & " and Mag_MagID <> " & _Magazyn2_ID)
        Dim Dostepne_Magazyn_other As String = ""
        For Each itm As DataRow In Dt.Rows
            ' Every fragment ends in a comma because the main select list continues with
            ' Cena_Brutto right after the inserted text.
            Dostepne_Magazyn_other &= " ISNULL ((SELECT Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & itm.Item("Mag_MagID") & ", CDN.Towary.Twr_TwrId) AS JK_Dostepne_MAG_TWR_1), 0) AS [magazyn#" & itm.Item("Mag_Symbol") & "] , "
        Next

        ' This is one subquery per goods item for the customer in Tag(1), so goods must be
        ' reloaded when the customer changes. With TypRabatu 0 RabatCena is a percent off the gross
        ' price. Otherwise RabatCena is a price, raised by the VAT rate when typcenynb = 1.
        Dim cena_Brutto_po_rabacie As String = " (select top(1) case when RabatCena<>0 then case when TypRabatu = 0 then round(CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc * (1 + (twr_stawka / 100)) ELSE CDN.TwrCeny.TwC_Wartosc END, 2) AS decimal(12, 2)) * (1 - RabatCena/100),2) else case when typcenynb =1 then ROUND(RabatCena * (1+ twr_stawka / 100),2) else RabatCena end end else CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc * (1 + (twr_stawka / 100)) ELSE CDN.TwrCeny.TwC_Wartosc END, 2) AS decimal(12, 2)) end as CenaPoRabacie from  CDN.fnObliczRabat(1, " & Form1.Label_KNT_Nazwa.Tag(1) & ", Twr_TwrID)) "


        ' TwC_Typ 1 means the stored price is net. Gross is that price times (1 + VAT rate/100);
        ' for example, 100 at 23 percent gives 123.00. For other types the stored price is gross,
        ' and net is derived by dividing. Only inactive-free goods from price list _NrCeny are
        ' loaded.
        _Towary = Tabela_Select(cena_Brutto_po_rabacie & " as CenaPoRabacie , Twr_TwGGIDNumer, Twr_TwrId, Twr_Kod, Twr_JM, Twr_Ean, Twr_Nazwa, ISNULL ((SELECT Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & _Magazyn_ID & ", CDN.Towary.Twr_TwrId) AS JK_Dostepne_MAG_TWR_1), 0) AS Dostepne , " & Dostepne_Magazyn_other & " CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc * (1 + (twr_stawka / 100)) ELSE CDN.TwrCeny.TwC_Wartosc END, 2) AS decimal(12, 2)) AS Cena_Brutto, CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc ELSE CDN.TwrCeny.TwC_Wartosc / (1 + (twr_stawka / 100)) END, 2) AS decimal(12, 2)) AS Cena_Netto, (SELECT CDN.DaneBinarne.DAB_Wartosc FROM CDN.TwrAtrybuty INNER JOIN CDN.DaneBinarne ON CDN.TwrAtrybuty.TwA_DABID = CDN.DaneBinarne.DAB_DABID WHERE (CDN.TwrAtrybuty.TwA_DeAId = " & _Towar_Atr_Foto_ID & ") AND (CDN.TwrAtrybuty.TwA_TwrId = twr_twrid)) as foto", "CDN.Towary INNER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID", "(CDN.TwrCeny.TwC_TwCNumer = " & _NrCeny & ") AND (CDN.Towary.Twr_NieAktywny = 0)", "Twr_Kod")


    End Sub


End Module
