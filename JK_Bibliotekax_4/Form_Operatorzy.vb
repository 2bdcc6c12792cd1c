'Operatorzy programu (JK_Operatorzy) i ich parametry ParamT_1..ParamT_6 opisane przez Operatorzy_Parametry
Friend Class Form_Operatorzy

    ''' <summary>
    ''' The grid is bound to this table, and its row states (Added, Modified, Deleted) tell
    ''' Operatorzy_Zapisz what SQL to run.
    ''' </summary>
    Private _Operatorzy As DataTable

    Private Sub Form_Operatorzy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Stored password hashes are never loaded; Nowe_Haslo starts empty and only a value
            ' typed into it changes a password.
            _Operatorzy = Tabela_Polecenie("SELECT Operator, '' AS Nowe_Haslo, ParamT_1, ParamT_2, ParamT_3, ParamT_4, ParamT_5, ParamT_6 FROM JK_Operatorzy ORDER BY Operator", False, 0)
        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, Me.Text, ex.Message)
            Me.Close()
            Exit Sub
        End Try
        'nazwy kolumn jak w SQL (baza może je zwrócić małymi literami)
        Dim _Nazwy() As String = {"Operator", "Nowe_Haslo", "ParamT_1", "ParamT_2", "ParamT_3", "ParamT_4", "ParamT_5", "ParamT_6"}
        For i As Integer = 0 To _Nazwy.Length - 1
            _Operatorzy.Columns(i).ColumnName = _Nazwy(i)
            ' The constant '' column can be read-only as returned, so every column is made
            ' editable.
            _Operatorzy.Columns(i).ReadOnly = False
        Next
        ' Loaded rows become Unchanged, so only rows the user edits later count as Modified.
        _Operatorzy.AcceptChanges()
        'Nowy operator - ostatni, pusty wiersz tabeli (wiersz nowego rekordu siatki powiązanej z tabelą zamyka okno pod Mono)
        _Operatorzy.Rows.Add()
        DGV_Operatorzy.AllowUserToAddRows = False
        DGV_Operatorzy.DataSource = _Operatorzy
        DGV_Operatorzy.Columns("Operator").HeaderText = "Operator"
        DGV_Operatorzy.Columns("Nowe_Haslo").HeaderText = "Nowe hasło"
        For i As Integer = 1 To 6
            With DGV_Operatorzy.Columns("ParamT_" & i)
                ' If Operatorzy_Parametry has fewer entries than i, the column keeps its field
                ' name as the header.
                If Operatorzy_Parametry.Count >= i Then .HeaderText = Operatorzy_Parametry(i - 1).ToString
                .Width = 120
            End With
        Next
    End Sub

    'Po wpisaniu operatora w ostatnim wierszu dochodzi następny pusty
    Private Sub DGV_Operatorzy_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Operatorzy.CellValueChanged
        ' Filling the operator name in the last row adds the next blank row, so there is always
        ' one empty row for a new operator.
        If e.RowIndex = DGV_Operatorzy.Rows.Count - 1 AndAlso JK_Nothing(DGV_Operatorzy("Operator", e.RowIndex).Value, "").ToString <> "" Then _Operatorzy.Rows.Add()
    End Sub

    'Hasła nie są pokazywane
    Private Sub DGV_Operatorzy_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV_Operatorzy.CellFormatting
        ' DBNull is skipped, so the new row's empty password cell is not masked.
        If DGV_Operatorzy.Columns(e.ColumnIndex).Name = "Nowe_Haslo" AndAlso Not IsDBNull(e.Value) AndAlso e.Value IsNot Nothing Then
            e.Value = New String("*"c, e.Value.ToString.Length)
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub DGV_Operatorzy_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGV_Operatorzy.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).UseSystemPasswordChar = DGV_Operatorzy.CurrentCell.OwningColumn.Name = "Nowe_Haslo"
        End If
    End Sub

    'Zapisuje dodanych, zmienionych i usuniętych operatorów w jednej transakcji
    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        DGV_Operatorzy.EndEdit()
        Try
            Operatorzy_Zapisz(_Operatorzy)
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' On failure nothing is committed and the dialog stays open with the edits still in
            ' the table.
            JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, Me.Text, "Nie zapisano zmian.||" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns each changed row into one DELETE, INSERT or UPDATE, all run in one transaction that is
    ''' committed only after every row succeeds. An exception leaves the Using blocks before Commit,
    ''' so the table's row states remain for a retry.
    ''' </summary>
    Friend Shared Sub Operatorzy_Zapisz(ByVal _Operatorzy As DataTable)
        Using _Polaczenie As Data.Common.DbConnection = Polaczenie(False)
            Using _Transakcja As Data.Common.DbTransaction = _Polaczenie.BeginTransaction
                For Each _Wiersz As DataRow In _Operatorzy.Rows
                    Dim _SQL As String = ""
                    Dim _Parametry As New List(Of Object)
                    Select Case _Wiersz.RowState
                        Case DataRowState.Deleted
                            _SQL = "DELETE FROM JK_Operatorzy WHERE Operator = @stary"
                        Case DataRowState.Added
                            If JK_Nothing(_Wiersz("Operator"), "").ToString.Trim = "" Then Continue For
                            _SQL = "INSERT INTO JK_Operatorzy (Operator, Haslo, ParamT_1, ParamT_2, ParamT_3, ParamT_4, ParamT_5, ParamT_6) VALUES (@operator, @haslo, @p1, @p2, @p3, @p4, @p5, @p6)"
                        Case DataRowState.Modified
                            ' Haslo is changed only when a new password was typed; otherwise the
                            ' stored hash stays.
                            _SQL = "UPDATE JK_Operatorzy SET Operator = @operator, ParamT_1 = @p1, ParamT_2 = @p2, ParamT_3 = @p3, ParamT_4 = @p4, ParamT_5 = @p5, ParamT_6 = @p6" &
                                   If(JK_Nothing(_Wiersz("Nowe_Haslo"), "").ToString = "", "", ", Haslo = @haslo") & " WHERE Operator = @stary"
                        Case Else
                            Continue For
                    End Select
                    ' The old name comes from the Original version because the name may have been
                    ' edited, and a Deleted row has no current version to read.
                    If _Wiersz.RowState <> DataRowState.Added Then _Parametry.AddRange({"@stary", _Wiersz("Operator", DataRowVersion.Original)})
                    If _Wiersz.RowState <> DataRowState.Deleted Then
                        ' Names are saved trimmed and in upper case; an added operator with no new
                        ' password gets the hash of an empty string.
                        _Parametry.AddRange({"@operator", _Wiersz("Operator").ToString.Trim.ToUpper, "@haslo", Haslo_MD5(JK_Nothing(_Wiersz("Nowe_Haslo"), "").ToString)})
                        For i As Integer = 1 To 6
                            _Parametry.AddRange({"@p" & i, JK_Nothing(_Wiersz("ParamT_" & i), "").ToString.Trim})
                        Next
                    End If
                    Using _Polecenie As Data.Common.DbCommand = Polecenie(_Polaczenie, _SQL, _Parametry.ToArray)
                        _Polecenie.Transaction = _Transakcja
                        _Polecenie.ExecuteNonQuery()
                    End Using
                Next
                _Transakcja.Commit()
            End Using
        End Using
        ' Runs only after Commit; it removes deleted rows and marks the others Unchanged so saving
        ' again does not repeat the same statements.
        _Operatorzy.AcceptChanges()
    End Sub

End Class
