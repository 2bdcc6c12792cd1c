' Handles the quantity and price buttons for the selected line of whichever WZ grid is active, 1
' or 2, as chosen by _Aktywny_WZ. Both open Form2 as a modal numeric prompt with a display format
' and write the accepted text back into the row. They then recompute the line's Wartosc, rounded
' to two places, and call Oblicz_Wartosc. The quantity path first reads available stock for the
' item in _Magazyn_ID and rejects amounts above it; the price path is gated by Sprawdz_Uprawnienia
' and also derives the discount.
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Form_Komunikat_Module
Imports ADODB
Imports JK_Wydruk_Opt.Module1
Imports JK_Wydruk_Opt
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Button_Ilosc_WZ_Click(sender As Object, e As EventArgs) Handles Button_Ilosc_WZ.Click
        Dim Form2 As New Form2

        Form2._format = "### ### ### ### ##0"

        ' Controls.Find searches nested controls for the grid name built from _Aktywny_WZ; Tab(0)
        ' is used late-bound as that grid, and it needs a selected cell.
        Dim Tab As Object() = Me.Controls.Find("DGV_Pozycje_WZ" & _Aktywny_WZ, True)


        Form2.TextBox1.Text = Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_Ilosc").Value
        ' Available stock comes from a database table function called with the current server
        ' date, the warehouse and the item id; an empty result goes to the shortage message below.
        Dim DT As DataTable = Tabela_Select("Dostepne", "dbo.JK_Dostepne_MAG_TWR(getdate()," & _Magazyn_ID & "," & Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_id").Value & ")", "", "", False, 0)

        If DT.Rows.Count > 0 Then
            ' The prompt shows what is still free, for example 10 available minus 4 already issued
            ' gives "max: 6".
            Form2.Label1.Text = "Podaj ilość (max: " & DT.Rows(0).Item("Dostepne") - Oblicz_Wydawana_Ilosc(Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_ID").Value) & ")"
            If Form2.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Grouping spaces are stripped and a dot becomes a comma before the implicit
                ' numeric conversion; with 10 available and 4 issued, entering 3 gives 7 and is
                ' accepted, while entering 7 gives 11 and is refused.
                If DT.Rows(0).Item("Dostepne") >= Oblicz_Wydawana_Ilosc(Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_ID").Value) + Form2.TextBox1.Text.Replace(" ", "").Replace(".", ",") Then
                    Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_Ilosc").Value = Form2.TextBox1.Text
                    ' The line value is quantity times discounted unit price, rounded to two
                    ' decimals.
                    Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_Wartosc").Value = Math.Round(Form2.TextBox1.Text * Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_CenaPoRabacie").Value, 2)
                    Oblicz_Wartosc()
                Else
                    JK_Komunikat(_Tlo.Domyslne, _Ikona.Informacja, "", "|Dla towaru " & Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_Kod").Value & "||brakuje towaru na magazynie!", "", _Button_Ikona.Brak, "", _Button_Ikona.Zamknij, True, -1, Windows.Forms.DialogResult.OK)
                End If
            End If
        Else
            JK_Komunikat(_Tlo.Domyslne, _Ikona.Informacja, "", "|Dla towaru " & Tab(0).Rows(Tab(0).SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ" & _Aktywny_WZ & "_Kod").Value & "||brakuje towaru na magazynie!", "", _Button_Ikona.Brak, "", _Button_Ikona.Zamknij, True, -1, Windows.Forms.DialogResult.OK)
        End If
        Form2.Dispose()
        ' This runs after every outcome, so buttons and search box focus are always restored.
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()
    End Sub

    Private Sub Button_Cena_WZ_Click(sender As Object, e As EventArgs) Handles Button_Cena_WZ.Click

        ' Without the permission the row is left unchanged and only the search box is refocused.
        If Sprawdz_Uprawnienia(Logowanie_ParamT_1) = False Then
            TextBox_Szukaj.SelectAll()
            TextBox_Szukaj.Select()
            Exit Sub
        End If

        Dim Form2 As New Form2

        Form2.Label1.Text = "Podaj cenę"
        Form2._format = "### ### ### ### ##0.00"


        If _Aktywny_WZ = 1 Then

            Form2.TextBox1.Text = DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaPoRabacie").Value

            If Form2.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaPoRabacie").Value = Form2.TextBox1.Text

                ' The discount is the percentage below CenaBrutto: a price of 80 against 100 gives
                ' (8000/100 − 100) × −1 = 20.
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Rabat").Value = ((Form2.TextBox1.Text * 100) / DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_CenaBrutto").Value - 100) * -1
                DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Wartosc").Value = Math.Round(DGV_Pozycje_WZ1.Rows(DGV_Pozycje_WZ1.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ1_Ilosc").Value * Form2.TextBox1.Text, 2)

                Oblicz_Wartosc()
            End If

        Else

            ' The second grid repeats the same steps with WZ2 column names.
            Form2.TextBox1.Text = DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaPoRabacie").Value

            If Form2.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaPoRabacie").Value = Form2.TextBox1.Text
                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Rabat").Value = ((Form2.TextBox1.Text * 100) / DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_CenaBrutto").Value - 100) * -1
                DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Wartosc").Value = Math.Round(DGV_Pozycje_WZ2.Rows(DGV_Pozycje_WZ2.SelectedCells(0).RowIndex).Cells("DGV_Pozycje_WZ2_Ilosc").Value * Form2.TextBox1.Text, 2)

                Oblicz_Wartosc()
            End If

        End If
        Form2.Dispose()
        Ustaw_Przyciski_Po_Tryb_Managera()
        TextBox_Szukaj.SelectAll()
        TextBox_Szukaj.Select()

    End Sub

End Class
