' Dialog that lets the user pick a quantity and unit of measure for one product, capped by the
' stock available in the current warehouse. The caller sets _Wybrany_Towar_ID before showing it,
' because Load reads it to query stock and units. The chosen unit text and quantity are written to
' public fields, and DialogResult tells the caller how the user confirmed: OK, Yes or Cancel.
Imports JK_Bibliotekax_4

Public Class Form4
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Form4_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Ctrl+Enter confirms with OK, plain Enter confirms with Yes, and Escape cancels.
                If e.Control = True Then
                    Button_Wybierz.PerformClick()
                Else
                    Button_Wybierz_Zamknij.PerformClick()
                End If
                Exit Select
            Case Keys.Escape
                Button_Zamknij.PerformClick()
                Exit Select
        End Select
    End Sub

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles Me.Load
        JK_Status_Bar.Visible = False

        ComboBox1.Items.Clear()

        ' The right outer join gives one row per alternate unit, or a single row with a null JM_Z
        ' when the product has none. ISNULL turns missing stock into 0.
        Dim JM As DataTable = Tabela_Select("ISNULL ((SELECT Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & _Magazyn_ID & ", CDN.Towary.Twr_TwrId) AS JK_Dostepne_MAG_TWR_1), 0) AS Dostepne, " &
                                            "CDN.TwrJMZ.TwJZ_JM + ' (' + CAST(CDN.TwrJMZ.TwJZ_JMPrzelicznikL AS nvarchar) + '/' + CAST(CDN.TwrJMZ.TwJZ_JMPrzelicznikM AS nvarchar) + ')' AS JM_Z, " &
                                            " CDN.Towary.Twr_JM + ' (1/1)' AS JM_P",
                                            "CDN.TwrJMZ RIGHT OUTER JOIN CDN.Towary ON CDN.TwrJMZ.TwJZ_TwrID = CDN.Towary.Twr_TwrId",
                                            "(Twr_TwrId = " & _Wybrany_Towar_ID & ")",
                                            "",
                                            False,
                                            0)

        Label_Ilosc.Text = "Ilość dostępna" & ": 0"
        If JM.Rows.Count > 0 Then

            ' Stock becomes the spinner's upper bound, so for example 12.5 shows "Ilość dostępna:
            ' 12.5".
            NumericUpDown1.Maximum = JM.Rows(0).Item("Dostepne")

            Label_Ilosc.Text = "Ilość dostępna" & ": " & CStr(NumericUpDown1.Maximum)

            ' The base unit, such as "szt (1/1)", repeats on every row, so it is added once from
            ' row 0.
            ComboBox1.Items.Add(JM.Rows(0).Item("JM_P"))

            For Each Rekord As DataRow In JM.Rows
                ' Null JM_Z rows from the outer join are skipped. A real row reads like "op
                ' (10/1)".
                If IsDBNull(Rekord.Item("JM_Z")) = False Then
                    ComboBox1.Items.Add(Rekord.Item("JM_Z"))
                End If
            Next

            ComboBox1.Text = JM.Rows(0).Item("JM_P")
        End If

        ' With no stock, only closing remains possible.
        If NumericUpDown1.Maximum <= 0 Then

            Button_Wybierz.Enabled = False
            Button_Wybierz_Zamknij.Enabled = False
            NumericUpDown1.Enabled = False
            ComboBox1.Enabled = False

            Button_Zamknij.Focus()
        Else
            ' Selecting the text lets typing replace the value.
            NumericUpDown1.Select(0, NumericUpDown1.Value.ToString.Length)
            NumericUpDown1.Focus()
        End If
    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = DialogResult.Cancel

        Me.Close()
    End Sub

    Private Sub Wczytaj_DGV_Towary()

    End Sub

    ''' <summary>
    ''' The caller sets this before Load runs.
    ''' </summary>
    Public _Wybrany_Towar_ID As Integer = 0
    Public _Wybrany_Towar As String = ""
    Public _Wybrany_Towar_JM As String = ""
    Public _Wybrany_Towar_Ilosc As Double = 1

    Private Sub Button_Wybierz_Click(sender As Object, e As EventArgs) Handles Button_Wybierz.Click
        ' The unit is stored as the combo text, ratio suffix included.
        _Wybrany_Towar_JM = ComboBox1.Text
        _Wybrany_Towar_Ilosc = NumericUpDown1.Value

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Wybierz_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Wybierz_Zamknij.Click
        _Wybrany_Towar_JM = ComboBox1.Text
        _Wybrany_Towar_Ilosc = NumericUpDown1.Value


        Me.DialogResult = DialogResult.Yes
    End Sub

End Class
