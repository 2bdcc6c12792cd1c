' Runs a payment dialog: the amount due is read from Label_DoZaplaty and covered by cash plus up
' to two further payment methods, each a combo box paired with an amount box. Every value or
' method change recomputes the change label and enables saving only once the payments reach the
' total. Customer pickers open Form_KNT and write the chosen customer into Form1's labels.
' Form1.Label_KNT_Nazwa.Tag holds an integer array whose first entry is the customer ID and second
' the recipient ID; a first entry of 1 forces a receipt and locks the recipient picker.
Imports JK_Bibliotekax_4

Public Class Form_Zaplac

    ''' <summary>
    ''' Shortcuts go through PerformClick so they follow the buttons' own logic: Escape cancels, F5
    ''' picks the customer, Ctrl+F5 picks the recipient only while that button is enabled, and F12
    ''' saves.
    ''' </summary>
    Private Sub Form_Zaplac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Button_Zamknij.PerformClick()
            Case Keys.F5
                If e.Control = True Then
                    If Button_KNT_ODB.Enabled = True Then
                        Button_KNT_ODB.PerformClick()
                    End If
                Else
                    Button_KNT.PerformClick()
                End If
            Case Keys.F12
                Button_Zapisz.PerformClick()
        End Select
    End Sub

    Private Sub Form_Zaplac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        JK_Status_Bar.Visible = False

        ' When the first Tag entry is 1, the invoice option is disabled, a receipt is forced and
        ' the separate recipient cannot be chosen.
        RadioButton_Faktura.Enabled = Not (Form1.Label_KNT_Nazwa.Tag(0) = 1)

        If Form1.Label_KNT_Nazwa.Tag(0) = 1 Then
            RadioButton_Paragon.Checked = True
            Button_KNT_ODB.Enabled = False
        End If

        ' The recipient starts out as the customer.
        TextBox_KNT_ODB.Text = TextBox_KNT.Text

        ' Selects the shown cash amount so typing replaces it rather than appending to it.
        NumericUpDown_Gotowka.Select(0, NumericUpDown_Gotowka.Value.ToString.Length + 3)
        NumericUpDown_Gotowka.Focus()
    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Button_Wybierz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Button_Wybierz_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub NumericUpDown_Gotowka_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Gotowka.ValueChanged
        ' The dot becomes a comma before conversion so the total parses with a comma decimal
        ' separator. Method 1 is offered only while cash is below the total, e.g. due 100.00 and
        ' cash 60 enables it, cash 100 does not.
        ComboBox_FPL1.Enabled = Label_DoZaplaty.Text.Replace(".", ",") > NumericUpDown_Gotowka.Value
        ' Change is cash plus both method amounts minus the total, e.g. 60 + 40 + 0 - 100 gives
        ' 0.00, so saving is allowed; a negative result disables it.
        Label_Reszta.Text = Format(NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")), "######0.00")
        Button_Zapisz.Enabled = NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")) >= 0
    End Sub

    Private Sub ComboBox_FPL1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_FPL1.SelectedIndexChanged
        ' Index 0 means no method selected.
        NumericUpDown_Fpl1.Enabled = ComboBox_FPL1.SelectedIndex > 0
        If ComboBox_FPL1.SelectedIndex = 0 Then
            NumericUpDown_Fpl1.Value = 0
            ComboBox_FPL2.SelectedIndex = 0
            ' This runs after the amount is reset, because that reset fires
            ' NumericUpDown_Fpl1_ValueChanged, which can re-enable FPL2; disabling here keeps
            ' method 2 unusable without method 1.
            ComboBox_FPL2.Enabled = False
        Else
            ' Prefills whatever cash leaves unpaid, clamped at 0, e.g. due 100.00 and cash 60
            ' gives 40; cash 120 gives 0.
            NumericUpDown_Fpl1.Value = IIf(CDbl(Label_DoZaplaty.Text.Replace(".", ",")) - NumericUpDown_Gotowka.Value < 0, 0, CDbl(Label_DoZaplaty.Text.Replace(".", ",")) - NumericUpDown_Gotowka.Value)
        End If
        Label_Reszta.Text = Format(NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")), "######0.00")
        Button_Zapisz.Enabled = NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")) >= 0
    End Sub

    Private Sub ComboBox_FPL2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_FPL2.SelectedIndexChanged
        NumericUpDown_Fpl2.Enabled = ComboBox_FPL2.SelectedIndex > 0
        If ComboBox_FPL2.SelectedIndex = 0 Then
            NumericUpDown_Fpl2.Value = 0
        Else
            ' This prefills the remainder after cash and method 1, never below 0.
            NumericUpDown_Fpl2.Value = IIf(CDbl(Label_DoZaplaty.Text.Replace(".", ",")) - NumericUpDown_Gotowka.Value - NumericUpDown_Fpl1.Value < 0, 0, CDbl(Label_DoZaplaty.Text.Replace(".", ",")) - NumericUpDown_Gotowka.Value - NumericUpDown_Fpl1.Value)
        End If
        Label_Reszta.Text = Format(NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")), "######0.00")
        Button_Zapisz.Enabled = NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")) >= 0
    End Sub

    Private Sub NumericUpDown_Fpl1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Fpl1.ValueChanged
        ' Method 2 is offered only while cash and method 1 together are still below the total.
        ComboBox_FPL2.Enabled = Label_DoZaplaty.Text.Replace(".", ",") > (NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value)
        Label_Reszta.Text = Format(NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")), "######0.00")
        Button_Zapisz.Enabled = NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")) >= 0
    End Sub

    Private Sub NumericUpDown_Fpl2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Fpl2.ValueChanged
        Label_Reszta.Text = Format(NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")), "######0.00")
        Button_Zapisz.Enabled = NumericUpDown_Gotowka.Value + NumericUpDown_Fpl1.Value + NumericUpDown_Fpl2.Value - CDbl(Label_DoZaplaty.Text.Replace(".", ",")) >= 0
    End Sub

    Private Sub Button_KNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_KNT.Click

        Dim _Form_KNT As New Form_KNT
        If _Form_KNT.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Both Tag entries get the new customer ID, so the recipient resets to the customer
            ' until Button_KNT_ODB chooses another.
            Form1.Label_KNT_Nazwa.Tag = New Integer() {_Form_KNT._Wybrany_KNT_ID, _Form_KNT._Wybrany_KNT_ID}
            Form1.Label_KNT_Nazwa.Text = _Form_KNT._Wybrany_KNT_Nazwa
            TextBox_KNT.Text = _Form_KNT._Wybrany_KNT_Nazwa
            TextBox_KNT_ODB.Text = _Form_KNT._Wybrany_KNT_Nazwa
            Form1.Label_KNT_NIP.Text = _Form_KNT._Wybrany_KNT_NIP
            Form1.Label_KNT_Adres.Text = _Form_KNT._Wybrany_KNT

            RadioButton_Faktura.Enabled = Not (Form1.Label_KNT_Nazwa.Tag(0) = 1)

            ' Repeats the load-time rule for the newly chosen customer and re-enables the
            ' recipient picker for any other ID.
            If Form1.Label_KNT_Nazwa.Tag(0) = 1 Then
                RadioButton_Paragon.Checked = True
                Button_KNT_ODB.Enabled = False
            Else
                Button_KNT_ODB.Enabled = True
            End If

            ' Asks about recalculation only when either of Form1's item grids has rows, and
            ' reports the answer in a message box.
            If Form1.DGV_Pozycje_WZ1.RowCount > 0 Or Form1.DGV_Pozycje_WZ2.RowCount > 0 Then
                If JK_Komunikat(_Tlo.Zolte, _Ikona.Pytanie, "", "||Czy przeliczyć wartości po zmianie Kontrahenta?", "Tak, przelicz", _Button_Ikona.Boczna_zielona_OK, "Nie, pozostaw bez zmian", _Button_Ikona.Boczna_zielona_OK, True, -1, Windows.Forms.DialogResult.OK) = Windows.Forms.DialogResult.OK Then
                    MsgBox("Przeliczenie cen")
                Else
                    MsgBox("BEZ przeliczenia cen")
                End If
            End If
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' whatever the dialog result.
        _Form_KNT.Dispose()

    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' OK tells the caller to accept the payment; this button is enabled only when payments
        ' cover the total.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_KNT_ODB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_KNT_ODB.Click
        Dim _Form_KNT As New Form_KNT

        If _Form_KNT.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Keeps the customer ID in the first Tag entry and replaces only the recipient ID.
            Form1.Label_KNT_Nazwa.Tag = {Form1.Label_KNT_Nazwa.Tag(0), _Form_KNT._Wybrany_KNT_ID}
            TextBox_KNT_ODB.Text = _Form_KNT._Wybrany_KNT_Nazwa
        End If
        _Form_KNT.Dispose()
    End Sub

End Class
