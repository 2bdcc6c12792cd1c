' Shows a read-only summary of one contractor row from cdn.kontrahenci, chosen by _KNT, which must
' be set before the form loads because Load reads it once. Load fills the labels with the row's
' name, tax number, address, credit limits and payment term. It looks up the price-list and
' payment-form names in their own tables, and maps the export and netto/brutto codes to Polish
' text. Escape, Enter or the close button dismiss the form.
Imports JK_Bibliotekax_4

Public Class Form6
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' The default of 1 is used if the caller never sets it; the value is joined straight into the
    ''' SQL filter text.
    ''' </summary>
    Public _KNT As Integer = 1


    Private Sub Form6_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Me.Close()
        End If

    End Sub
    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JK_Status_Bar.Visible = False
        Dim TabelaC As DataTable = Tabela_Select("*", "cdn.kontrahenci", "knt_kntid = " & _KNT, "", False, 0)

        ' If no row matches the ID, every label keeps its designer text.
        If TabelaC.Rows.Count > 0 Then
            ' The three name parts are joined with single spaces, so empty parts leave extra
            ' spaces behind.
            Label_Nazwa.Text = TabelaC.Rows(0).Item("knt_Nazwa1") + " " + TabelaC.Rows(0).Item("knt_Nazwa2") + " " + TabelaC.Rows(0).Item("knt_Nazwa3")
            Label_NIP.Text = TabelaC.Rows(0).Item("knt_nipe")

            'adres
            Label_Adres.Text = IIf(TabelaC.Rows(0).Item("Knt_Kraj").ToString.Trim <> "", TabelaC.Rows(0).Item("Knt_Kraj").ToString.Trim + vbCrLf, "") + TabelaC.Rows(0).Item("Knt_KodPocztowy") + " " + TabelaC.Rows(0).Item("Knt_Miasto") + vbCrLf + TabelaC.Rows(0).Item("Knt_Ulica") + " " + TabelaC.Rows(0).Item("Knt_NrDomu") + IIf(TabelaC.Rows(0).Item("Knt_NrLokalu").ToString.Trim <> "", " / " + TabelaC.Rows(0).Item("Knt_NrLokalu"), "")

            'vat
            Label_VAT.Text = IIf(TabelaC.Rows(0).Item("Knt_PodatekVat") = 1, "Tak", "Nie")

            'limity
            Label_Limit.Text = Format(TabelaC.Rows(0).Item("Knt_LimitKredytu"), "# ### ##0.00")
            Try
                ' An ID with no matching price definition makes Rows(0) throw, which the handler
                ' turns into "domyślna".
                Label_Cena.Text = Tabela_WykonajPolecenie_ExecuteReader("select DfC_Nazwa from cdn.DefCeny where DfC_DfCId = " & TabelaC.Rows(0).Item("Knt_Ceny"), False, 0).rows(0).item(0)
            Catch ex As Exception
                Label_Cena.Text = "domyślna"
            End Try
            ' No payment form, or an ID that matches none, leaves the label blank.
            Try
                Label_FPL.Text = Tabela_WykonajPolecenie_ExecuteReader("select FPl_Nazwa from cdn.FormyPlatnosci where FPl_FPlId = " & TabelaC.Rows(0).Item("Knt_FplID"), False, 0).rows(0).item(0)
            Catch ex As Exception
                Label_FPL.Text = ""
            End Try
            Label_Przeterminowane.Text = Format(TabelaC.Rows(0).Item("Knt_LimitPrzeterKredytWartosc"), "# ### ##0.00")
            ' For example, a term of 14 shows as "14 dni".
            Label_Termin.Text = Format(TabelaC.Rows(0).Item("Knt_Termin"), "##0 dni")


            'Algorytm netto brutto
            Dim Eksport As Object = TabelaC.Rows(0).Item("Knt_Export")
            ' Codes outside 0–9 leave Label_Status with its previous text.
            If Eksport = 0 Then
                Label_Status.Text = "krajowy"
            ElseIf Eksport = 1 Then
                Label_Status.Text = "pozaunijny"
            ElseIf Eksport = 2 Then
                Label_Status.Text = "pozaunijny (zwrot VAT)"
            ElseIf Eksport = 3 Then
                Label_Status.Text = "wewnątrzunijny"
            ElseIf Eksport = 4 Then
                Label_Status.Text = "wewnątrzunijny trójstronny"
            ElseIf Eksport = 5 Then
                Label_Status.Text = "podatnikiem jest nabywca"
            ElseIf Eksport = 6 Then
                Label_Status.Text = "poza terytorium kraju"
            ElseIf Eksport = 7 Then
                Label_Status.Text = "poza terytorium kraju (stawka np)"
            ElseIf Eksport = 8 Then
                Label_Status.Text = "wewnątrzunijny - podatnikiem jest nabywca"
            ElseIf Eksport = 9 Then
                Label_Status.Text = "pozaunijny - podatnikiem jest nabywca"
            End If


            ' Only 0 shows "netto"; any other value shows "brutto".
            Label_NB.Text = IIf(TabelaC.Rows(0).Item("Knt_Algorytm") = 0, "netto", "brutto")

        End If



    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub
End Class
