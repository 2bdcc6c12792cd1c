' Drives a point-of-sale style screen from a single search text box, where scanned or typed text
' and function keys control two item grids, DGV_Pozycje_WZ1 and DGV_Pozycje_WZ2. Enter sends the
' cleaned text first to a customer lookup, then to a manager-code check, and otherwise to the item
' scan. Other keys click the form's buttons or move the selection between the grids. Shared form
' state ties the handlers together: _Aktywny_WZ names the grid that receives input, _Tryb_Managera
' unlocks the price, discount and delete buttons, and _Czy_Jest_WZ2 allows switching to the second
' grid. The selection handlers recompute which buttons are enabled and always return focus to the
' search box.
Option Explicit On
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Form_Komunikat_Module

Partial Class Form1 'Form_Pusta
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Runs on every key in the search box. Keys it acts on set e.Handled so the text box does not
    ''' also process them. Arrow keys are consumed only while the matching grid is active.
    ''' </summary>
    Private Sub TextBox_Szukaj_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Szukaj.KeyDown
        'Skanowanie na pole wyszukiwania
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Return
                e.Handled = True
                ' The input is compared only after CR and LF are stripped, so a scanner that ends
                ' its code with a line break gives the same text as typing. An empty result falls
                ' through to the quantity shortcut below.
                If TextBox_Szukaj.Text.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, "") <> "" Then
                    Dim _Wynik_KNT As Object = _Skanuj_KNT(TextBox_Szukaj.Text.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, ""))
                    ' _Wynik_KNT(0) True means a customer matched, and _Wynik_KNT(1) then holds its row.
                    If _Wynik_KNT(0) = True Then
                        Dim DRow_KNT As DataRow = _Wynik_KNT(1)
                        ' Label_KNT_Nazwa.Tag is read as an array whose first element is the
                        ' current customer id. Scanning the customer already shown changes nothing
                        ' and does not prompt again.
                        If Label_KNT_Nazwa.Tag(0) <> DRow_KNT.Item("Knt_Kntid") Then
                            ' The new id is stored in both slots of the Tag array, so the
                            ' comparison above sees it on the next scan.
                            Label_KNT_Nazwa.Tag = {DRow_KNT.Item("Knt_Kntid"), DRow_KNT.Item("Knt_Kntid")}
                            Label_KNT_Nazwa.Text = CStr(DRow_KNT.Item("Knt_Nazwa1"))
                            Label_KNT_NIP.Text = CStr(DRow_KNT.Item("Knt_Nipe"))
                            Label_KNT_Adres.Text = CStr(DRow_KNT.Item("adres"))
                            ' The recalculation question is asked only when at least one grid
                            ' already has rows. An empty sale just takes the new customer.
                            If DGV_Pozycje_WZ1.RowCount > 0 Or DGV_Pozycje_WZ2.RowCount > 0 Then
                                If JK_Komunikat(_Tlo.Zolte, _Ikona.Pytanie_czy_na_pewno, "", "||Czy przeliczyć wartości po zmianie Kontrahenta?",
                                                "Tak, przelicz", _Button_Ikona.Boczna_zielona_OK, "Nie, pozostaw bez zmian", _Button_Ikona.Boczna_zielona_OK, True, -1, DialogResult.OK) = DialogResult.OK Then
                                    ' Each row is repriced through Ustaw_Cene_Po_Rabacie_OPT with
                                    ' its id cell, its row index and the grid number (1 or 2), so
                                    ' the same routine serves both grids.
                                    For Each D As DataGridViewRow In DGV_Pozycje_WZ1.Rows
                                        Ustaw_Cene_Po_Rabacie_OPT(Me, D.Cells("DGV_Pozycje_WZ1_id").Value, D.Index, 1)
                                    Next
                                    For Each D As DataGridViewRow In DGV_Pozycje_WZ2.Rows
                                        Ustaw_Cene_Po_Rabacie_OPT(Me, D.Cells("DGV_Pozycje_WZ2_id").Value, D.Index, 2)
                                    Next

                                    ' Totals are recomputed once, after every row in both grids
                                    ' has been repriced, rather than per row.
                                    Oblicz_Wartosc()
                                End If
                            End If

                        End If
                    Else
                        ' This is a prefix match: Mid takes as many leading characters as
                        ' _Tryb_Managera_Kod has. For a 4-character code, only the first 4
                        ' characters of the input are compared and anything after them is ignored.
                        ' Text shorter than the code cannot match.
                        If Mid(TextBox_Szukaj.Text.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, ""), 1, _Tryb_Managera_Kod.Length) = _Tryb_Managera_Kod Then
                            ' Manager mode stays on after this point, and the selection handlers
                            ' read it when they enable the price, discount and delete buttons.
                            _Tryb_Managera = True
                            Me.BackgroundImage = My.Resources.Resources.Zielony
                            If _Aktywny_WZ = 1 Then
                                ' In the active grid, manager mode enables the three restricted
                                ' buttons only when a row is selected. The search text is cleared
                                ' only in the no-selection branch, so with a row selected the code
                                ' stays in the box.
                                If DGV_Pozycje_WZ1.SelectedRows.Count > 0 Then
                                    Button_Cena_WZ.Enabled = True
                                    Button_Rabat_WZ.Enabled = True
                                    Button_Usun_WZ.Enabled = True
                                Else
                                    Button_Cena_WZ.Enabled = False
                                    Button_Rabat_WZ.Enabled = False
                                    Button_Usun_WZ.Enabled = False
                                    TextBox_Szukaj.Text = ""
                                End If
                            Else
                                If DGV_Pozycje_WZ2.SelectedRows.Count > 0 Then
                                    Button_Cena_WZ.Enabled = True
                                    Button_Rabat_WZ.Enabled = True
                                    Button_Usun_WZ.Enabled = True
                                Else
                                    Button_Cena_WZ.Enabled = False
                                    Button_Rabat_WZ.Enabled = False
                                    Button_Usun_WZ.Enabled = False
                                    TextBox_Szukaj.Text = ""
                                End If
                            End If
                        Else
                            ' Any text that is neither a customer nor the manager code is treated
                            ' as an item code.
                            _Skanuj_Pozycje(TextBox_Szukaj.Text.Replace(vbNewLine, "").Replace(vbCr, "").Replace(vbLf, ""))
                        End If
                    End If
                Else
                    ' Enter on an empty box opens the quantity change for the selected row, but
                    ' only if the active grid has one.
                    If (_Aktywny_WZ = 1 And DGV_Pozycje_WZ1.SelectedRows.Count > 0) Or (_Aktywny_WZ = 2 And DGV_Pozycje_WZ2.SelectedRows.Count > 0) Then
                        Button_Ilosc_WZ.PerformClick()
                    End If
                End If
            Case Keys.Insert
                ' Insert adds an item only when _Pokaz_Przycisk_INS allows it. Otherwise the key
                ' is left to the text box.
                If _Pokaz_Przycisk_INS Then
                    e.Handled = True
                    Button_Dodaj_na_WZ.PerformClick()
                End If
            Case Keys.F6 'Zmiana ilości
                e.Handled = True
                Button_Ilosc_WZ.PerformClick()
            Case Keys.F7 'Zmiana ceny
                e.Handled = True
                Button_Cena_WZ.PerformClick()
            Case Keys.F3 'Zmiana Rabat
                e.Handled = True
                Button_Rabat_WZ.PerformClick()
            Case Keys.Delete 'Usunięcie pozycji
                ' Delete needs Shift. A plain Delete still edits the search text.
                If e.Shift Then
                    e.Handled = True
                    Button_Usun_WZ.PerformClick()
                End If
            Case Keys.F10 'Zmiana WZ
                ' F10 switches grids only when a second grid is in use.
                If _Czy_Jest_WZ2 Then
                    e.Handled = True
                    Button_Zmien_WZ.PerformClick()
                End If
            Case Keys.F12 'Zapłata
                e.Handled = True
                Button_Zaplac.PerformClick()
            Case Else
                ' The grids act as one vertical list with WZ1 above WZ2. Down from the last WZ1
                ' row, or from an empty WZ1, switches to WZ2 when it exists, and Up from the first
                ' WZ2 row does the reverse.
                If _Aktywny_WZ = 1 And e.KeyCode = Keys.Down Then
                    If DGV_Pozycje_WZ1.RowCount > 0 Then
                        ' With no selection, the last row is selected first and the same key press
                        ' then continues from it. For 3 rows and none selected, Down picks row 2,
                        ' finds it is the last row and switches to WZ2.
                        If DGV_Pozycje_WZ1.SelectedRows.Count = 0 Then
                            DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.Rows.Count - 1).Selected = True
                        End If
                        If DGV_Pozycje_WZ1.SelectedRows(0).Index = DGV_Pozycje_WZ1.RowCount - 1 Then
                            If _Czy_Jest_WZ2 Then
                                Button_Zmien_WZ.PerformClick()
                            End If
                        Else
                            DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedRows(0).Index + 1).Selected = True
                            ' Scrolls only when the newly selected row is off screen, putting it
                            ' at the top of the visible area.
                            If DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedRows(0).Index).Displayed = False Then
                                DGV_Pozycje_WZ1.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ1.SelectedRows(0).Index
                            End If
                        End If
                    Else
                        If _Czy_Jest_WZ2 Then
                            Button_Zmien_WZ.PerformClick()
                        End If
                    End If
                    e.Handled = True
                ElseIf _Aktywny_WZ = 1 And e.KeyCode = Keys.Up Then
                    If DGV_Pozycje_WZ1.RowCount > 0 Then
                        ' Up with no selection selects the last row and then moves one row higher.
                        ' For 3 rows, the selection ends on row 1.
                        If DGV_Pozycje_WZ1.SelectedRows.Count = 0 Then
                            DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.Rows.Count - 1).Selected = True
                        End If
                        ' At the first WZ1 row, Up does nothing because there is no grid above
                        ' WZ1.
                        If DGV_Pozycje_WZ1.SelectedRows(0).Index > 0 Then
                            DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedRows(0).Index - 1).Selected = True
                            If DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedRows(0).Index).Displayed = False Then
                                DGV_Pozycje_WZ1.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ1.SelectedRows(0).Index
                            End If
                        End If
                    End If
                    e.Handled = True
                ElseIf _Aktywny_WZ = 2 And e.KeyCode = Keys.Up Then
                    If DGV_Pozycje_WZ2.RowCount > 0 Then
                        If DGV_Pozycje_WZ2.SelectedRows.Count = 0 Then
                            DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.Rows.Count - 1).Selected = True
                        End If
                        ' Index 0 in WZ2 is the top of the chain, so Up there returns to WZ1.
                        ' Button_Zmien_WZ then selects the last WZ1 row.
                        If DGV_Pozycje_WZ2.SelectedRows(0).Index = 0 Then
                            If _Czy_Jest_WZ2 Then
                                Button_Zmien_WZ.PerformClick()
                            End If
                        Else
                            DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedRows(0).Index - 1).Selected = True
                            If DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedRows(0).Index).Displayed = False Then
                                DGV_Pozycje_WZ2.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ2.SelectedRows(0).Index
                            End If
                        End If
                    Else
                        If _Czy_Jest_WZ2 Then
                            Button_Zmien_WZ.PerformClick()
                        End If
                    End If
                    e.Handled = True
                ElseIf _Aktywny_WZ = 2 And e.KeyCode = Keys.Down Then
                    If DGV_Pozycje_WZ2.RowCount > 0 Then
                        If DGV_Pozycje_WZ2.SelectedRows.Count = 0 Then
                            DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.Rows.Count - 1).Selected = True
                        End If
                        ' At the last WZ2 row, Down stops because no grid follows WZ2.
                        If DGV_Pozycje_WZ2.SelectedRows(0).Index < DGV_Pozycje_WZ2.RowCount - 1 Then
                            DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedRows(0).Index + 1).Selected = True
                            If DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedRows(0).Index).Displayed = False Then
                                DGV_Pozycje_WZ2.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ2.SelectedRows(0).Index
                            End If
                        End If
                    End If
                    e.Handled = True
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Fires for WZ1 selection changes, including the ClearSelection calls made when switching
    ''' grids. It only rebuilds the row buttons while WZ1 is active. When WZ1 is inactive it just
    ''' disables Button_Zasoby.
    ''' </summary>
    Private Sub DGV_Pozycje_WZ1_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Pozycje_WZ1.SelectionChanged
        ' Always True here, so the price, discount and delete buttons depend only on the login
        ' parameters and manager mode.
        Dim Mozna_Usuwac_Magazynowane As Boolean = True
        Button_Zasoby.Enabled = False
        If _Aktywny_WZ = 1 Then
            If DGV_Pozycje_WZ1.SelectedRows.Count > 0 Then
                Button_Ilosc_WZ.Enabled = True
                ' Each restricted button has its own login parameter. After CDbl, a value above 1
                ' grants the action, and manager mode grants it regardless of the value.
                Button_Cena_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_1) > 1 Or _Tryb_Managera)
                Button_Rabat_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_2) > 1 Or _Tryb_Managera)
                Button_Usun_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_3) > 1 Or _Tryb_Managera)
                Button_przenies_do_WZ.Enabled = True
                Button_Zasoby.Enabled = True
            Else
                Button_Ilosc_WZ.Enabled = False
                Button_Cena_WZ.Enabled = False
                Button_Rabat_WZ.Enabled = False
                Button_Usun_WZ.Enabled = False
                Button_przenies_do_WZ.Enabled = False
                Button_Zasoby.Enabled = False
            End If
            ' Cancelling and paying cover the whole sale, so either grid having rows enables them.
            ' Each print button follows only its own grid.
            Button_AnulujParagon.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0 Or DGV_Pozycje_WZ2.Rows.Count > 0
            Button_Zaplac.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0 Or DGV_Pozycje_WZ2.Rows.Count > 0
            Button_Drukuj_WZ1.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0
            Button_Drukuj_WZ2.Enabled = DGV_Pozycje_WZ2.Rows.Count > 0
        End If
        ' Runs last and whichever grid is active, so its settings apply on top of those made
        ' above.
        Ustaw_Przyciski_Po_Tryb_Managera()
        ' Focus goes back to the search box with its text selected, so the next scan replaces the
        ' old text instead of appending to it.
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
    ''' <summary>
    ''' Mirrors the WZ1 handler for WZ2. It rebuilds the row buttons only while WZ2 is active.
    ''' </summary>
    Private Sub DGV_Pozycje_WZ2_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Pozycje_WZ2.SelectionChanged
        Dim Mozna_Usuwac_Magazynowane As Boolean = True
        Button_Zasoby.Enabled = False
        If _Aktywny_WZ = 2 Then
            If DGV_Pozycje_WZ2.SelectedRows.Count > 0 Then
                Button_Ilosc_WZ.Enabled = True
                Button_Cena_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_1) > 1 Or _Tryb_Managera)
                Button_Rabat_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_2) > 1 Or _Tryb_Managera)
                Button_Usun_WZ.Enabled = Mozna_Usuwac_Magazynowane And (CDbl(Logowanie_ParamT_3) > 1 Or _Tryb_Managera)
                Button_przenies_do_WZ.Enabled = True
                Button_Zasoby.Enabled = True
            Else
                Button_Ilosc_WZ.Enabled = False
                Button_Cena_WZ.Enabled = False
                Button_Rabat_WZ.Enabled = False
                Button_Usun_WZ.Enabled = False
                Button_przenies_do_WZ.Enabled = False
                Button_Zasoby.Enabled = False
            End If
            Button_AnulujParagon.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0 Or DGV_Pozycje_WZ2.Rows.Count > 0
            Button_Zaplac.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0 Or DGV_Pozycje_WZ2.Rows.Count > 0
            Button_Drukuj_WZ1.Enabled = DGV_Pozycje_WZ1.Rows.Count > 0
            Button_Drukuj_WZ2.Enabled = DGV_Pozycje_WZ2.Rows.Count > 0
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
    ''' <summary>
    ''' Swaps the active grid. The green and red backgrounds mark the active and inactive grids. The
    ''' inactive grid is disabled so it cannot take clicks.
    ''' </summary>
    Private Sub Button_Zmien_WZ_Click(sender As Object, e As EventArgs) Handles Button_Zmien_WZ.Click
        If _Aktywny_WZ = 1 Then
            GroupBox_WZ1.BackgroundImage = My.Resources.Resources.Czerwony
            GroupBox_WZ2.BackgroundImage = My.Resources.Resources.Zielony
            ' _Aktywny_WZ changes before ClearSelection, so the selection event from the old grid
            ' sees it as inactive and leaves the button states to the new grid.
            _Aktywny_WZ = 2
            DGV_Pozycje_WZ1.ClearSelection()
            DGV_Pozycje_WZ1.Enabled = False
            DGV_Pozycje_WZ2.Enabled = True
            DGV_Pozycje_WZ2.ClearSelection()
            If DGV_Pozycje_WZ2.RowCount > 0 Then
                ' Entering WZ2 selects its first row, which matches arriving from the bottom of
                ' WZ1 with the Down key.
                DGV_Pozycje_WZ2.Rows(0).Selected = True
                DGV_Pozycje_WZ2.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ2.SelectedRows(0).Index
            Else
                ' An empty note fires no selection event, so its handler sets the buttons here.
                DGV_Pozycje_WZ2_SelectionChanged(DGV_Pozycje_WZ2, EventArgs.Empty)
            End If
            ' The move button's caption and arrow show which grid it moves the selected row to.
            Button_przenies_do_WZ.Text = "do WZ1"
            Button_przenies_do_WZ.Image = My.Resources.STRZALKA_W_GORE
        Else
            GroupBox_WZ1.BackgroundImage = My.Resources.Resources.Zielony
            GroupBox_WZ2.BackgroundImage = My.Resources.Resources.Czerwony
            _Aktywny_WZ = 1
            DGV_Pozycje_WZ2.ClearSelection()
            DGV_Pozycje_WZ2.Enabled = False
            DGV_Pozycje_WZ1.Enabled = True
            DGV_Pozycje_WZ1.ClearSelection()
            If DGV_Pozycje_WZ1.RowCount > 0 Then
                ' Entering WZ1 selects its last row, which matches arriving from the top of WZ2
                ' with the Up key.
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.RowCount - 1).Selected = True
                DGV_Pozycje_WZ1.FirstDisplayedScrollingRowIndex = DGV_Pozycje_WZ1.SelectedRows(0).Index
            Else
                ' An empty WZ1 raises no selection event, so its handler is called directly to
                ' disable the row buttons.
                DGV_Pozycje_WZ1_SelectionChanged(DGV_Pozycje_WZ1, EventArgs.Empty)
            End If
            Button_przenies_do_WZ.Text = "do WZ2"
            Button_przenies_do_WZ.Image = My.Resources.STRZALKA_W_DOL
        End If
    End Sub
    ''' <summary>
    ''' A click on WZ1 sends focus straight back to the search box, so scans and shortcut keys keep
    ''' reaching TextBox_Szukaj_KeyDown.
    ''' </summary>
    Private Sub DGV_Pozycje_WZ1_GotFocus(sender As Object, e As EventArgs) Handles DGV_Pozycje_WZ1.GotFocus
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub
    Private Sub TextBox_Szukaj_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Szukaj.TextChanged

    End Sub

    Private Sub DGV_Pozycje_WZ1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Pozycje_WZ1.CellContentClick

    End Sub

End Class
