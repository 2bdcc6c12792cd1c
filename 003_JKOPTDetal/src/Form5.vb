' Shows the cash position of one cash account: the form reads the public _Kasa symbol, runs a
' single-row query through Tabela_Select when it loads, and fills the labels with the opening
' balance, income, outflow, closing balance and the amount of the latest entry. Callers must set
' _Kasa before the form is shown, because Load reads it only once. Escape, Enter or the close
' button dismisses the form.
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK
Imports JK_Bibliotekax_4.Module_JK_SQL
Imports JK_Bibliotekax_4.Module_JK_SQL_DataTable

Public Class Form5

    ''' <summary>
    ''' Account symbol used both as the query filter and as the caption in Label9; it must be set
    ''' before Load runs.
    ''' </summary>
    Public _Kasa As String = "Kasa"

    Private Sub Form5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.Enter and Keys.Return have the same value, so Enter is in effect tested twice.
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then Me.Close()
    End Sub
    Private Sub Form5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        JK_Status_Bar.Visible = False

        ' When the report is closed, the opening balance is the stored one. Otherwise it is the
        ' sum of balance plus income minus outflow plus exchange difference over the earlier open
        ' reports, or the stored value if there are none. exprSaldo adds this report's income and
        ' subtracts its outflow: for example 100 + 50 − 20 = 130.
        Dim Poczatkowa_Pole As String = " TOP (1) A.BRp_BRpID, CASE WHEN BRp_NumerObcy <> '' THEN BRp_NumerObcy ELSE BRp_NumerPelny END AS Numer, " & _
                                                    "A.BRp_DataDok, " & _
                                                    "CASE WHEN BRp_Zamkniety = 1 THEN BRp_SaldoBOSys ELSE " & _
                                                        "CASE WHEN NOT EXISTS (SELECT * FROM CDN.BnkRaporty b WHERE b.BRp_BRaID = A.BRp_BRaID AND b.BRp_Zamkniety = 0 AND b.BRp_DataDok < A.BRp_DataDok) THEN BRp_SaldoBOSys " & _
                                                        "ELSE (SELECT SUM(c.BRp_SaldoBOSys + c.BRp_PrzychodySys - c.BRp_RozchodySys + c.BRp_RoznicaKursowaSysMW) FROM CDN.BnkRaporty c WHERE c.BRp_BRaID = A.BRp_BRaID AND c.BRp_Zamkniety = 0 AND c.BRp_DataDok < A.BRp_DataDok) END END AS exprSaldoBO, " & _
                                                    "A.BRp_PrzychodySys - A.BRp_RozchodySys AS exprObroty, " & _
                                                    "A.BRp_PrzychodySys AS exprPrzychody, " & _
                                                    "A.BRp_RozchodySys AS exprRozchody, " & _
                                                    "CASE WHEN BRp_Zamkniety = 1 THEN BRp_SaldoBOSys ELSE " & _
                                                        "CASE WHEN NOT EXISTS (SELECT * FROM CDN.BnkRaporty b WHERE b.BRp_BRaID = A.BRp_BRaID AND b.BRp_Zamkniety = 0 AND b.BRp_DataDok < A.BRp_DataDok) THEN BRp_SaldoBOSys " & _
                                                        "ELSE (SELECT SUM(c.BRp_SaldoBOSys + c.BRp_PrzychodySys - c.BRp_RozchodySys + c.BRp_RoznicaKursowaSysMW) FROM CDN.BnkRaporty c WHERE c.BRp_BRaID = A.BRp_BRaID AND c.BRp_Zamkniety = 0 AND c.BRp_DataDok < A.BRp_DataDok)  END END " & _
                                                        "+ A.BRp_PrzychodySys - A.BRp_RozchodySys + 0 AS exprSaldo, " & _
                                                    "'PLN' AS exprWaluta, " & _
                                                    "A.BRp_DataZam, A.BRp_BRaID, A.BRp_NumerPelny, isnull(BZp_Kwota,0) as BZp_Kwota"
        ' The left join keeps reports that have no entries, and isnull then turns BZp_Kwota into
        ' 0.
        Dim Poczatkowa_Tabela As String = "CDN.BnkRaporty AS A INNER JOIN CDN.BnkRachunki AS B ON B.BRa_BRaID = A.BRp_BRaID LEFT OUTER JOIN CDN.BnkZapisy ON A.BRp_BRpID = CDN.BnkZapisy.BZp_BRpID"
        ' Single quotes are doubled so the symbol stays inside the SQL literal.
        Dim Poczatkowa_Warunek As String = "(B.BRa_Symbol = '" & Replace(_Kasa, "'", "''") & "')"
        ' Together with TOP (1), this order returns the newest report and, within it, the entry
        ' with the highest ID.
        Dim Poczatkowa_Sortowanie As String = "A.BRp_BRaID DESC, A.BRp_DataDok DESC, CDN.BnkZapisy.BZp_BZpID DESC"

        Label9.Text = _Kasa

        Dim DaneKasa As Data.DataTable = Tabela_Select(Poczatkowa_Pole, Poczatkowa_Tabela, Poczatkowa_Warunek, Poczatkowa_Sortowanie, False, 0)

        ' If no report exists, the labels keep the text they had before.
        If DaneKasa.Rows.Count > 0 Then
            Label2.Text = Format(DaneKasa.Rows(0).Item("exprSaldoBO"), "# ### ##0.00")
            Label3.Text = Format(DaneKasa.Rows(0).Item("exprPrzychody"), "# ### ##0.00")
            Label5.Text = Format(DaneKasa.Rows(0).Item("exprRozchody"), "# ### ##0.00")
            Label7.Text = Format(DaneKasa.Rows(0).Item("exprSaldo"), "# ### ##0.00")
            Label11.Text = Format(DaneKasa.Rows(0).Item("BZp_Kwota"), "# ### ##0.00")
        End If

    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
            Me.Close()
    End Sub
End Class
