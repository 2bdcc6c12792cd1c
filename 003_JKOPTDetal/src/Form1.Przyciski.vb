' Button handlers for a form that keeps line items in two parallel grids, DGV_Pozycje_WZ1 and
' DGV_Pozycje_WZ2, with the _Aktywny_WZ flag choosing which grid an action works on (1 for the
' first, anything else for the second). Row actions act on the row of the first selected cell of
' the active grid and then call Oblicz_Wartosc to recompute totals. Most handlers first check a
' permission parameter through Sprawdz_Uprawnienia. Nearly all end by calling
' Ustaw_Przyciski_Po_Tryb_Managera and returning focus, with its text selected, to TextBox_Szukaj.
' The print handlers log in, save the document through Dodaj_WZ, keep the returned ID for the next
' call, print, and log out.
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Prompts for a discount percent capped at 100 and applies it to the selected row. The price
    ''' after discount is round((1 - r/100) * gross, 2), and the value is round(qty * (1 - r/100) *
    ''' gross, 2). For example, r = 12.5, gross 20.00 and qty 3 give 17.50 and 52.50. The dialog
    ''' text is converted to a number implicitly in the division.
    ''' </summary>
    Private Sub Button_Rabat_WZ_Click(sender As Object, e As EventArgs) Handles Button_Rabat_WZ.Click
        ' When the permission check fails, focus goes back to the search box and nothing is
        ' changed.
        If Sprawdz_Uprawnienia(Logowanie_ParamT_2) = False Then
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()
            Exit Sub
        End If
        Dim NewForm2 As New Form2
        NewForm2.Label1.Text = "Podaj % rabatu"
        NewForm2._format = "### ### ### ### ##0.00"
        NewForm2._Max_Wartosc = 100
        If _Aktywny_WZ = 1 Then
            ' The dialog is pre-filled with the row's current discount. The handler expects the
            ' grid to have at least one selected cell, because SelectedCells(0) is indexed
            ' directly.
            NewForm2.TextBox1.Text = DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Rabat").Value
            If NewForm2.ShowDialog(Me) = DialogResult.OK Then
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Rabat").Value = NewForm2.TextBox1.Text
                ' The value line below uses the unrounded discounted price, not the rounded cell
                ' above, so it can differ by a cent from qty times the shown price.
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaPoRabacie").Value = Math.Round((1 - (NewForm2.TextBox1.Text / 100)) * DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaBrutto").Value, 2)
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Wartosc").Value = Math.Round(DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Ilosc").Value * (1 - (NewForm2.TextBox1.Text / 100)) * DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaBrutto").Value, 2)
                ' Recomputes the totals once the row's discount, price and value have changed.
                Oblicz_Wartosc()
            End If
        Else
            NewForm2.TextBox1.Text = DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Rabat").Value
            If NewForm2.ShowDialog(Me) = DialogResult.OK Then
                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Rabat").Value = NewForm2.TextBox1.Text
                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaPoRabacie").Value = Math.Round((1 - (NewForm2.TextBox1.Text / 100)) * DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaBrutto").Value, 2)
                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Wartosc").Value = Math.Round(DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Ilosc").Value * (1 - (NewForm2.TextBox1.Text / 100)) * DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaBrutto").Value, 2)
                Oblicz_Wartosc()
            End If
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub


    ''' <summary>
    ''' Deletes the row of the first selected cell in the active grid, guarded by its own permission
    ''' parameter, then recomputes totals.
    ''' </summary>
    Private Sub Button_Usun_WZ_Click(sender As Object, e As EventArgs) Handles Button_Usun_WZ.Click
        If Sprawdz_Uprawnienia(Logowanie_ParamT_3) = False Then
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()
            Exit Sub
        End If
        If _Aktywny_WZ = 1 Then
            DGV_Pozycje_WZ1.Rows.RemoveAt(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex)
        Else
            DGV_Pozycje_WZ2.Rows.RemoveAt(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex)
        End If
        Oblicz_Wartosc()
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    ''' <summary>
    ''' Moves the selected row to the other grid. Rows.Add returns the new row's index, and cells
    ''' are copied by position, so both grids must have matching column order and the target must
    ''' have at least as many columns as the source.
    ''' </summary>
    Private Sub Button_przenies_do_WZ_Click(sender As Object, e As EventArgs) Handles Button_przenies_do_WZ.Click
        If _Aktywny_WZ = 1 Then
            Dim Lp As Integer = DGV_Pozycje_WZ2.Rows.Add
            For i = 0 To DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells.Count - 1
                DGV_Pozycje_WZ2.Rows(Lp).Cells(i).Value = DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells(i).Value
            Next
            DGV_Pozycje_WZ2.ClearSelection()
            ' The source row is removed only after copying, since its index is read again on every
            ' cell.
            DGV_Pozycje_WZ1.Rows.RemoveAt(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex)
        Else
            Dim Lp As Integer = DGV_Pozycje_WZ1.Rows.Add
            For i = 0 To DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells.Count - 1
                DGV_Pozycje_WZ1.Rows(Lp).Cells(i).Value = DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells(i).Value
            Next
            DGV_Pozycje_WZ1.ClearSelection()
            DGV_Pozycje_WZ2.Rows.RemoveAt(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex)
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_Rabat_Calosci_Click(sender As Object, e As EventArgs) Handles Button_Rabat_Calosci.Click
        If Sprawdz_Uprawnienia(Logowanie_ParamT_4) = False Then
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()
            Exit Sub
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_Drukuj_WZ1_Click(sender As Object, e As EventArgs) Handles Button_Drukuj_WZ1.Click
        ' Everything, including saving, runs only if the automatic login with "KB;HA" succeeds.
        If JK_CDN_LogowanieAutomatyczne("KB;HA", Nothing) = True Then
            ' The stored ID is written back, so the second argument is True once an earlier call
            ' has stored an ID other than -1. The first argument is False for this grid and True
            ' in the second grid's handler. A result of -1 or less skips printing.
            WZ1_ID = Dodaj_WZ(False, WZ1_ID <> -1, True, Label_KNT_Nazwa.Tag(0) = 1)
            If WZ1_ID > -1 Then
                Form_Status_Dodaj_Opis("Drukowanie dokumentu...")
                Drukuj(WZ1_ID, False, False, False)
            Else
                Form_Status_Dodaj_Opis("#PPomijam wydruk dokumentu.")
            End If
            Wylogowanie()
            ' The status window stays open while a last error message is present, so it can still
            ' be read.
            If _Bledy_Ostatni_Komunikat.Trim = "" Then Form_Status_Zamknij_Okno()
            ' Processes pending window messages before the status label is shown and cleared.
            My.Application.DoEvents()
            TSL_Status.Visible = True
            TSL_Status.Text = ""

        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_Drukuj_WZ2_Click(sender As Object, e As EventArgs) Handles Button_Drukuj_WZ2.Click
        If JK_CDN_LogowanieAutomatyczne("KB;HA", Nothing) = True Then
            ' Same flow as the first print handler, with True as the first argument to Dodaj_WZ
            ' and Drukuj, and the ID kept in WZ2_ID.
            WZ2_ID = Dodaj_WZ(True, WZ2_ID <> -1, True, Label_KNT_Nazwa.Tag(0) = 1)
            If WZ2_ID > -1 Then
                Form_Status_Dodaj_Opis("Drukowanie dokumentu...")
                Drukuj(WZ2_ID, True, False, False)
            Else
                Form_Status_Dodaj_Opis("#PPomijam wydruk dokumentu.")
            End If
            Wylogowanie()
            If _Bledy_Ostatni_Komunikat.Trim = "" Then Form_Status_Zamknij_Okno()
            My.Application.DoEvents()
            TSL_Status.Visible = True
            TSL_Status.Text = ""
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub


    ''' <summary>
    ''' Unlike the other row actions, this one uses SelectedRows, so the form opens only when a
    ''' whole row is selected. It receives that row's id and name.
    ''' </summary>
    Private Sub Button_Zasoby_Click(sender As Object, e As EventArgs) Handles Button_Zasoby.Click
        Dim pokazywacZasoby As Boolean = False
        If _Aktywny_WZ = 1 Then
            If DGV_Pozycje_WZ1.SelectedRows.Count > 0 Then pokazywacZasoby = True
        Else
            If DGV_Pozycje_WZ2.SelectedRows.Count > 0 Then pokazywacZasoby = True
        End If
        If pokazywacZasoby = True Then
            Dim NewForm7 As New Form7
            If _Aktywny_WZ = 1 Then
                NewForm7._Wybrany_TowarID = DGV_Pozycje_WZ1.SelectedRows(0).Cells("DGV_Pozycje_WZ1_id").Value
                NewForm7._Wybrany_Towar = DGV_Pozycje_WZ1.SelectedRows(0).Cells("DGV_Pozycje_WZ1_Nazwa").Value
            Else
                NewForm7._Wybrany_TowarID = DGV_Pozycje_WZ2.SelectedRows(0).Cells("DGV_Pozycje_WZ2_id").Value
                NewForm7._Wybrany_Towar = DGV_Pozycje_WZ2.SelectedRows(0).Cells("DGV_Pozycje_WZ2_Nazwa").Value
            End If
            NewForm7.ShowDialog()
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_StanKasy_Click(sender As Object, e As EventArgs) Handles Button_StanKasy.Click
        Dim NewForm5 As New Form5
        ' The cash register form gets the Ope_Kasa column of the current operator row.
        NewForm5._Kasa = _Operator_Row.Item("Ope_Kasa")
        NewForm5.ShowDialog()
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_Operator_Click(sender As Object, e As EventArgs) Handles Button_Operator.Click
        Dim New_Form_Logowanie As New Form_Logowanie
        ' Cancelling the login dialog ends the whole application through End, so no operator is
        ' ever left unset.
        If New_Form_Logowanie.ShowDialog = Windows.Forms.DialogResult.OK Then
            _Operator = New_Form_Logowanie.TextBox_Operator.Text
            ' The administrator menus follow the new operator, as at start.
            TSMI_Operatorzy.Visible = Logowanie_ParamT_6.Trim.ToUpper = "TAK"
            TSMI_Konfiguracja.Visible = Logowanie_ParamT_6.Trim.ToUpper = "TAK"
        Else
            End
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
    End Sub

    Private Sub Button_KNT_Click(sender As Object, e As EventArgs) Handles Button_KNT.Click
        Dim NewForm_KNT As New Form_KNT
        If NewForm_KNT.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Both elements of Tag hold the same chosen ID. The print handlers test Tag(0) = 1,
            ' while the details button and Form6 use Tag(1).
            Label_KNT_Nazwa.Tag = {NewForm_KNT._Wybrany_KNT_ID, NewForm_KNT._Wybrany_KNT_ID}
            Label_KNT_Nazwa.Text = NewForm_KNT._Wybrany_KNT_Nazwa
            Label_KNT_NIP.Text = NewForm_KNT._Wybrany_KNT_NIP
            Label_KNT_Adres.Text = NewForm_KNT._Wybrany_KNT
            ' The product list is refreshed for the newly chosen customer before any existing rows
            ' are recalculated.
            Odswiez_Towary()
            ' The details button is disabled when the chosen customer ID is 1.
            If Label_KNT_Nazwa.Tag(1) = 1 Then
                Button_KNT_Szczegoly.Enabled = False
            Else
                Button_KNT_Szczegoly.Enabled = True
            End If
            'Przeliczyc kwoty po zmianie kontrahenta ?
            If DGV_Pozycje_WZ1.RowCount > 0 Or DGV_Pozycje_WZ2.RowCount > 0 Then
                ' Asks only when either grid already has rows. On OK, each row's price is
                ' recalculated by Ustaw_Cene_Po_Rabacie_OPT from its product id, row index and
                ' grid number (1 or 2), and then the totals are refreshed.
                If JK_Komunikat(Form_Komunikat_Module._Tlo.Nieudany_Zapis_Danych, Form_Komunikat_Module._Ikona.Pytanie, "", "||Czy przeliczyć wartości po zmianie Kontrahenta?", "Tak, przelicz", Form_Komunikat_Module._Button_Ikona.OK, "Nie, pozostaw bez zmian", Form_Komunikat_Module._Button_Ikona.OK, True, -1, Windows.Forms.DialogResult.OK) = Windows.Forms.DialogResult.OK Then
                    'Oblicz na WZ1
                    For Each row As DataGridViewRow In DGV_Pozycje_WZ1.Rows
                        Ustaw_Cene_Po_Rabacie_OPT(Me, row.Cells("DGV_Pozycje_WZ1_id").Value, row.Index, 1)
                    Next
                    For Each row As DataGridViewRow In DGV_Pozycje_WZ2.Rows
                        Ustaw_Cene_Po_Rabacie_OPT(Me, row.Cells("DGV_Pozycje_WZ2_id").Value, row.Index, 2)
                    Next
                    Oblicz_Wartosc()
                End If
            End If
        End If
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_KNT_Szczegoly_Click(sender As Object, e As EventArgs) Handles Button_KNT_Szczegoly.Click
        Dim New_Form6 As New Form6
        ' Form6 receives the customer ID stored in Tag(1) by the customer selection.
        New_Form6._KNT = Label_KNT_Nazwa.Tag(1)
        New_Form6.ShowDialog()
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub


End Class
