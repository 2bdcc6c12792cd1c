' The form's Load handler prepares the sales screen. It shows the login dialog first and ends the
' application unless login returns OK. It then loads the operator's row and reads Rejestr_Odczytaj
' settings that control menu visibility, grid columns, button layout and whether the second WZ
' panel is shown. It also fills the shared _Grupy, _Towary and _Kontrahenci tables that later code
' reads. Because the queries splice setting values such as warehouse IDs and the price number,
' those settings must be read before the queries run.
Imports System.Math
Imports System.Drawing.Printing
Imports JK_Bibliotekax_4
Imports JK_Drukowanie_OPT
Imports JK_Wydruk_Opt

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Czy_Wersja_Demo = _Czy_Wersja_Demo ' Odczytuje wartość z Głównego Formatu
        Dim Form_Logowanie As New JK_Bibliotekax_4.Form_Logowanie
        ' End stops the process at once, so nothing below runs unless the login dialog returns OK.
        If Form_Logowanie.ShowDialog <> Windows.Forms.DialogResult.OK Then End

        'uprawnienia
        TSMI_Operatorzy.Visible = Logowanie_ParamT_6.Trim.ToUpper = "TAK"
        TSMI_Konfiguracja.Visible = Logowanie_ParamT_6.Trim.ToUpper = "TAK"

        'dane operatora
        _Operator = Form_Logowanie.TextBox_Operator.Text
        ' Single quotes are doubled so the operator code stays inside the SQL literal. If no row
        ' matches, _Operator_Row is left unassigned here.
        Dim Tabela_Operator As DataTable = Tabela_Select("*", "cdn.Operatorzy", "Ope_Kod = '" & _Operator.Replace("'", "''") & "'", "", True, 0)
        If Tabela_Operator.Rows.Count > 0 Then _Operator_Row = Tabela_Operator.Rows(0)

        'Kod wywołania trybu menadżera
        _Tryb_Managera_Kod = Rejestr_Odczytaj("Kod wywołania trybu menadżera", False).ToString.Trim

        'Panel płatności
        Label_Zaplac_Brutto.Text = "0,00"
        Label_Zaplac_Netto.Text = "0,00"
        JK_Status_Bar.Visible = True

        '  Konfiguracja programu
        _Magazyn_ID = Rejestr_Odczytaj("Numer ID magazynu 1", False).ToString.Trim : _Magazyn_Seria = Rejestr_Odczytaj("Symbol WZ magazynu 1", False).ToString.Trim
        _Magazyn2_ID = Rejestr_Odczytaj("Numer ID magazynu 2 plac", False).ToString.Trim : _Magazyn2_Seria = Rejestr_Odczytaj("Symbol WZ magazynu 2 plac", False).ToString.Trim
        _Towar_Atr_Foto_ID = Rejestr_Odczytaj("Klawisze ikona - id atrybutu dla towaru", False).ToString.Trim
        _Pokazuj_Kod_Ean = Rejestr_Odczytaj("Pokazuj 1 - Kod / 2 - EAN", False).ToString.Trim
        ' A setting of 1 titles the code column "Kod" in both grids, and any other value titles it
        ' "Ean".
        DGV_Pozycje_WZ1.Columns("DGV_Pozycje_WZ1_Kod").HeaderText = IIf(_Pokazuj_Kod_Ean = 1, "Kod", "Ean")
        DGV_Pozycje_WZ2.Columns("DGV_Pozycje_WZ2_Kod").HeaderText = IIf(_Pokazuj_Kod_Ean = 1, "Kod", "Ean")
        ' Each column setting follows the same pattern: a case-insensitive "TAK" shows the column
        ' in both WZ grids, and anything else hides it.
        _Czy_pokazac_kolumne_Cena_netto = Rejestr_Odczytaj("Czy pokazać kolumnę Cena netto <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        DGV_Pozycje_WZ1.Columns("DGV_Pozycje_WZ1_CenaNetto").Visible = _Czy_pokazac_kolumne_Cena_netto
        DGV_Pozycje_WZ2.Columns("DGV_Pozycje_WZ2_CenaNetto").Visible = _Czy_pokazac_kolumne_Cena_netto
        _Czy_pokazac_kolumne_Cena_brutto = Rejestr_Odczytaj("Czy pokazać kolumnę Cena brutto <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        DGV_Pozycje_WZ1.Columns("DGV_Pozycje_WZ1_CenaBrutto").Visible = _Czy_pokazac_kolumne_Cena_brutto
        DGV_Pozycje_WZ2.Columns("DGV_Pozycje_WZ2_CenaBrutto").Visible = _Czy_pokazac_kolumne_Cena_brutto
        _Czy_pokazac_kolumne_Rabat = Rejestr_Odczytaj("Czy pokazać kolumnę % rabatu <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        DGV_Pozycje_WZ1.Columns("DGV_Pozycje_WZ1_Rabat").Visible = _Czy_pokazac_kolumne_Rabat
        DGV_Pozycje_WZ2.Columns("DGV_Pozycje_WZ2_Rabat").Visible = _Czy_pokazac_kolumne_Rabat
        _Czy_pokazac_kolumne_Cena_brutto_po_rabacie = Rejestr_Odczytaj("Czy pokazać kolumnę Cena brutto po rabacie <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        DGV_Pozycje_WZ1.Columns("DGV_Pozycje_WZ1_CenaPoRabacie").Visible = _Czy_pokazac_kolumne_Cena_brutto_po_rabacie
        DGV_Pozycje_WZ2.Columns("DGV_Pozycje_WZ2_CenaPoRabacie").Visible = _Czy_pokazac_kolumne_Cena_brutto_po_rabacie


        _GR_DETAL_POMIN = Rejestr_Odczytaj("Id atrybutu dla grupy wskazujący czy pomijać grupę wraz z podgrupami", False).ToString.Trim
        ' Each group gets its skip attribute text, defaulting to 'Nie' when the group has none,
        ' plus the icon bytes from the attribute chosen by the setting. Rows are ordered by
        ' GIDNumer, then GrONumer.
        _Grupy = Tabela_Select("*, ISNULL((SELECT TOP (1) TwGA_WartoscTxt FROM CDN.TwrGrupyAtrybuty AS TwrGrupyAtrybuty_1 WHERE (TwGA_DeAId = " & _GR_DETAL_POMIN & ") AND (TwGA_TwGId = CDN.TwrGrupy.TwG_GIDNumer)), 'Nie') AS GR_DETAL_POMIN, (SELECT CDN.DaneBinarne.DAB_Wartosc FROM CDN.DaneBinarne INNER JOIN CDN.TwrGrupyAtrybuty ON CDN.DaneBinarne.DAB_DABID = CDN.TwrGrupyAtrybuty.TwGA_DABID INNER JOIN CDN.DefAtrybuty ON CDN.TwrGrupyAtrybuty.TwGA_DeAId = CDN.DefAtrybuty.DeA_DeAId WHERE (CDN.DefAtrybuty.DeA_DeAId = " & Rejestr_Odczytaj("Klawisze ikona - id atrybutu dla grupy", False).ToString.Trim & ") AND (CDN.TwrGrupyAtrybuty.TwGA_TwGId = CDN.TwrGrupy.TwG_TwGID)) AS DAB_Wartosc", "CDN.TwrGrupy", "", " CDN.TwrGrupy.TwG_GIDNumer, CDN.TwrGrupy.TwG_GrONumer", False, 0)
        _NrCeny = Rejestr_Odczytaj("Numer ceny do wyświetlenia", False).ToString.Trim
        ' Only other warehouses whose description starts with "detal" are listed, excluding both
        ' configured warehouses.
        Dim Tabela_Magazyny As DataTable = Tabela_Select("*", "cdn.Magazyny", "Mag_Opis like 'detal%' and Mag_MagID <> " & _Magazyn_ID & " and Mag_MagID <> " & _Magazyn2_ID, "", False, 0)
        Dim SQL_Magazyny As String = ""
        For Each Wiersz_Mag As DataRow In Tabela_Magazyny.Rows
            ' The loop adds one availability column per listed warehouse, named "magazyn#" plus
            ' its symbol, with 0 when none is available. For warehouses A and B it adds
            ' [magazyn#A] and [magazyn#B]. Each fragment ends with ", " because it is inserted
            ' before the price columns.
            SQL_Magazyny = SQL_Magazyny & " ISNULL ((SELECT Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & Wiersz_Mag.Item("Mag_MagID") & ", CDN.Towary.Twr_TwrId) AS JK_Dostepne_MAG_TWR_1), 0) AS [magazyn#" & Wiersz_Mag.Item("Mag_Symbol") & "] , "
        Next
        ' With TwC_Typ 1 the stored price is net, so gross = value × (1 + rate/100): 100 at rate
        ' 23 gives 123.00 gross and 100.00 net. Otherwise the stored price is gross and net =
        ' value / (1 + rate/100). Only active goods with the configured price number are loaded,
        ' ordered by code.
        _Towary = Tabela_Select("Twr_TwGGIDNumer, Twr_TwrId, Twr_Kod, Twr_JM, Twr_Ean, Twr_Nazwa, ISNULL ((SELECT Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & _Magazyn_ID & ", CDN.Towary.Twr_TwrId) AS JK_Dostepne_MAG_TWR_1), 0) AS Dostepne , " & SQL_Magazyny & " CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc * (1 + (twr_stawka / 100)) ELSE CDN.TwrCeny.TwC_Wartosc END, 2) AS decimal(12, 2)) AS Cena_Brutto, CAST(ROUND(CASE WHEN TwC_Typ = 1 THEN CDN.TwrCeny.TwC_Wartosc ELSE CDN.TwrCeny.TwC_Wartosc / (1 + (twr_stawka / 100)) END, 2) AS decimal(12, 2)) AS Cena_Netto, (SELECT CDN.DaneBinarne.DAB_Wartosc FROM CDN.TwrAtrybuty INNER JOIN CDN.DaneBinarne ON CDN.TwrAtrybuty.TwA_DABID = CDN.DaneBinarne.DAB_DABID WHERE (CDN.TwrAtrybuty.TwA_DeAId = " & _Towar_Atr_Foto_ID & ") AND (CDN.TwrAtrybuty.TwA_TwrId = twr_twrid)) as foto", "CDN.Towary INNER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID", "(CDN.TwrCeny.TwC_TwCNumer = " & _NrCeny & ") AND (CDN.Towary.Twr_NieAktywny = 0)", "Twr_Kod", False, 0)
        ' nip is the tax number with spaces and hyphens removed. adres puts postcode and city on
        ' one line and street and numbers on the next, joined by char(10).
        _Kontrahenci = Tabela_Select("Knt_GLN, Knt_EAN, knt_kntid, Knt_kod, Knt_Nazwa1, Knt_Nazwa2, Knt_Nazwa3, Knt_Nipe , replace(replace(knt_nipe,' ',''),'-','') as nip, (Knt_KodPocztowy + ' ' + Knt_Miasto + char(10) + Knt_Ulica + ' ' + Knt_NrDomu + ' ' + Knt_NrLokalu) as adres", "cdn.Kontrahenci", "(Knt_NieAktywny = 0)", "", False, 0)

        ' konfiguracja - Przyciski Grup:
        _Przyciski_Grup_Wielkosc_Dynamiczna = Rejestr_Odczytaj("Przyciski Grup Wielkość Dynamiczna <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        _Przyciski_Grup_Wielkosc_Poczatkowa_Sz = Rejestr_Odczytaj("Przyciski Grup Wielkość Początkowa Szerokość", False).ToString.Trim
        _Przyciski_Grup_Wielkosc_Poczatkowa_Wys = Rejestr_Odczytaj("Przyciski Grup Wielkość Początkowa Wysokość", False).ToString.Trim
        _Przyciski_Grup_Zawartosc = Rejestr_Odczytaj("Przyciski Grup Zawartość <T - tekst / F - foto / TF - tekst + foto", False).ToString.Trim.ToUpper
        _Przyciski_Grup_Polozenie_Tekstu = Rejestr_Odczytaj("Przyciski Grup Położenie Tekstu <P - tekst po prawej / D - tekst na dole", False).ToString.Trim.ToUpper

        ' Przycisk Wstaw zamowienie
        _Pokaz_Przycisk_INS = Rejestr_Odczytaj("Pokaż przyciski dodaj towar - INS <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        Button_Dodaj_na_WZ.Visible = _Pokaz_Przycisk_INS
        If _Pokaz_Przycisk_INS = False Then
            ' Disposing the control in column 1 removes it from the panel, and the AutoSize style
            ' then shrinks that empty column instead of leaving a gap.
            TableLayoutPanel_Przyciski_Glowne.GetControlFromPosition(1, 0).Dispose()
            TableLayoutPanel_Przyciski_Glowne.ColumnStyles(1).SizeType = SizeType.AutoSize
        End If

        ' czy jest WZ2
        _Czy_Jest_WZ2 = Rejestr_Odczytaj("Czy wyświetlać WZ2 - Plac <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        If _Czy_Jest_WZ2 = False Then
            SplitContainer1.Panel2Collapsed = True

            ' The last column is cleared before the second-to-last. Dispose does not change
            ' ColumnCount, so both indices stay valid.
            TableLayoutPanel_Przyciski_Glowne.GetControlFromPosition(TableLayoutPanel_Przyciski_Glowne.ColumnCount - 1, 0).Dispose()
            TableLayoutPanel_Przyciski_Glowne.ColumnStyles(TableLayoutPanel_Przyciski_Glowne.ColumnCount - 1).SizeType = SizeType.AutoSize
            TableLayoutPanel_Przyciski_Glowne.GetControlFromPosition(TableLayoutPanel_Przyciski_Glowne.ColumnCount - 2, 0).Dispose()
            TableLayoutPanel_Przyciski_Glowne.ColumnStyles(TableLayoutPanel_Przyciski_Glowne.ColumnCount - 2).SizeType = SizeType.AutoSize
            Button_Drukuj_WZ2.Visible = False
        Else

            ' The setting is the percentage of height given to WZ2. With 30 and a height of 600,
            ' the splitter sits at 420, leaving 180 pixels below it. A non-numeric setting makes
            ' CDbl throw.
            SplitContainer1.SplitterDistance = (100 - CDbl(Rejestr_Odczytaj("Procentowa wielkość WZ2", False).ToString.Trim)) / 100 * SplitContainer1.Height
            ' To rozmiar WZ - Plac zależy od rozmiaru Procent wielkości WZ-2
        End If


        ' Przyciski Szybki Kody
        _Przyciski_Szybkie_Kody_Zawartosc = Rejestr_Odczytaj("Przyciski Szybkie Kody Zawartość <T - tekst / F - foto / TF - tekst + foto", False).ToString.Trim.ToUpper
        _Przyciski_Szybkie_Kody_Polozenie_Tekstu = Rejestr_Odczytaj("Przyciski Szybkie Kody Położenie Tekstu <P - tekst po prawej / D - tekst na dole", False).ToString.Trim.ToUpper

        ' konigurowanie przycisków
        Butony("1", Button1)
        Butony("2", Button2)
        Butony("3", Button3)
        Butony("4", Button4)
        Butony("5", Button5)
        Butony("6", Button6)
        Butony("7", Button7)
        Butony("8", Button8)
        Butony("9", Button9)

        ' Brak danych Kontrahenta
        Label_KNT_Nazwa.Tag = {1, 1} : Label_KNT_Nazwa.Text = "" : Label_KNT_NIP.Text = "Paragon" : Label_KNT_Adres.Text = ""
        Button_KNT_Szczegoly.Enabled = False

        TextBox_Szukaj.Text = ""
        ' Focus goes to the empty search box, so typing or scanning lands there right after
        ' loading.
        TextBox_Szukaj.SelectAll() : TextBox_Szukaj.Select()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


    End Sub
    ''' <summary>
    ''' End terminates the process directly rather than closing the form normally.
    ''' </summary>
    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        End
    End Sub

End Class
