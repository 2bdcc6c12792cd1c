' Lets the user pick one contractor row from the shared _Kontrahenci table, filtered by a search
' text and shown in DGV_KNT. Every grid refresh runs through Wczytaj_DGV_KNT. Enter, a
' double-click and the choose button all go through Button_Wybierz_Click, which copies the chosen
' row into the public fields and closes with OK. The caller reads those fields after the dialog
' closes. Escape and the close button close with Cancel and leave the fields as they were.
Imports JK_Bibliotekax_4

Public Class Form_KNT
    ''' <summary>
    ''' The caller reads these after the dialog closes. The starting values match those
    ''' Button_Wybierz_Click sets when no row is selected, except that NIP there becomes "Paragon".
    ''' </summary>
    Public _Wybrany_KNT_ID As Integer = 1
    Public _Wybrany_KNT As String = ""
    Public _Wybrany_KNT_NIP As String = ""
    Public _Wybrany_KNT_Nazwa As String = ""
    ''' <summary>
    ''' The caller sets this before showing the form. In Load, a non-blank value prefills the search
    ''' box.
    ''' </summary>
    Public _Szukaj_KNT As String = ""
    Private Sub Form_KNT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Button_Zamknij.PerformClick()
        End Select
    End Sub

    Private Sub Form_KNT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _Szukaj_KNT.Trim <> "" Then
            ' Setting the text raises TextChanged, which enables the filter buttons.
            TextBox_Szukaj.Text = _Szukaj_KNT
        End If
        Wczytaj_DGV_KNT()
        Button_Filtruj.PerformClick()
    End Sub


    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub TextBox_Szukaj_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Szukaj.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Button_Filtruj.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The filter and clear buttons stay enabled only while the search text is non-blank.
    ''' </summary>
    Private Sub TextBox_Szukaj_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Szukaj.TextChanged
        If TextBox_Szukaj.Text.Trim <> "" Then
            Button_Filtruj.Enabled = True
            Button_Filtruj_Kasuj.Enabled = True
        Else
            Button_Filtruj.Enabled = False
            Button_Filtruj_Kasuj.Enabled = False
        End If
    End Sub

    Private Sub DGV_KNT_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_KNT.CellDoubleClick
        Button_Wybierz.PerformClick()
    End Sub

    Private Sub DGV_KNT_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_KNT.SelectionChanged
        ' Any selected cell enables the button, but Button_Wybierz_Click tests SelectedRows. A
        ' cell-only selection therefore takes its no-row branch.
        If DGV_KNT.SelectedCells.Count > 0 Then
            Button_Wybierz.Enabled = True
        Else
            Button_Wybierz.Enabled = False
        End If
    End Sub

    Private Sub Button_Filtruj_Click(sender As Object, e As EventArgs) Handles Button_Filtruj.Click
        Wczytaj_DGV_KNT()
    End Sub

    Private Sub Button_Filtruj_Kasuj_Click(sender As Object, e As EventArgs) Handles Button_Filtruj_Kasuj.Click
        TextBox_Szukaj.Text = ""
        Wczytaj_DGV_KNT()
    End Sub
    Private Sub Wczytaj_DGV_KNT()
        Dim filtr As String = ""
        If TextBox_Szukaj.Text.Trim <> "" Then
            Dim szukaj As String = TextBox_Szukaj.Text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
            Dim sb As New System.Text.StringBuilder()
            ' Escapes the text for a DataTable.Select LIKE pattern. Brackets, * and % are wrapped
            ' in brackets so they match literally, and a single quote is doubled to stay inside
            ' the string literal. For example, 50% becomes 50[%].
            For Each znak As Char In szukaj
                Select Case znak
                    Case "["c, "]"c, "*"c, "%"c
                        sb.Append("[").Append(znak).Append("]")
                    Case "'"c
                        sb.Append("''")
                    Case Else
                        sb.Append(znak)
                End Select
            Next
            szukaj = sb.ToString()
            ' The escaped text may appear anywhere in the NIP, the code, or the three name columns
            ' joined together.
            filtr = " and (nip like '%" & szukaj & "%' or knt_kod like '%" & szukaj & "%' or knt_nazwa1 + knt_nazwa2 + knt_nazwa3 like '%" & szukaj & "%' )"
        End If
        DGV_KNT.AutoGenerateColumns = False
        ' "(1=1)" lets the filter always start with "and". A blank search then returns every row.
        Dim filteredresults As DataRow() = _Kontrahenci.Select("(1=1) " & filtr)
        If filteredresults.Length > 0 Then
            ' CopyToDataTable cannot take an empty array, so no matches leave the grid unbound.
            DGV_KNT.DataSource = filteredresults.CopyToDataTable()
        Else
            DGV_KNT.DataSource = Nothing
        End If
        ' Clearing the selection disables the choose button through SelectionChanged.
        DGV_KNT.ClearSelection()
    End Sub

    Private Sub Button_Wybierz_Click(sender As Object, e As EventArgs) Handles Button_Wybierz.Click
        If DGV_KNT.SelectedRows.Count > 0 Then
            _Wybrany_KNT_ID = CInt(DGV_KNT.SelectedRows(0).Cells("DGV_KNT_ID").Value)
            _Wybrany_KNT = CStr(DGV_KNT.SelectedRows(0).Cells("DGV_KNT_Kod").Value)
            _Wybrany_KNT_Nazwa = CStr(DGV_KNT.SelectedRows(0).Cells("DGV_KNT_Nazwa").Value)
            _Wybrany_KNT_NIP = CStr(DGV_KNT.SelectedRows(0).Cells("DGV_KNT_NIP").Value)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' With no row selected, the fields are reset, NIP is set to "Paragon", and the dialog
            ' closes with Cancel.
            _Wybrany_KNT_ID = 1
            _Wybrany_KNT = ""
            _Wybrany_KNT_NIP = "Paragon"
            _Wybrany_KNT_Nazwa = ""
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub DGV_KNT_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_KNT.CellContentClick

    End Sub

    Private Sub DGV_KNT_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV_KNT.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter chooses only when a whole row is selected.
            If DGV_KNT.SelectedRows.Count > 0 Then
                Button_Wybierz.PerformClick()
            End If
        End If
    End Sub

End Class
