'Ustawienia programu zapisane w rejestrze: DGV_Par_Dodatkowe, ustawienia logowania do ERP i pozostałe zapisane przez program
Friend Class Form_Konfiguracja

    Private Sub Form_Konfiguracja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' _Klucze records the keys already listed so the first source that names a key wins:
        ' additional parameters first, then the ERP login settings, then any other values left in
        ' the registry.
        Dim _Klucze As New List(Of String)
        For Each _Parametr() As String In DGV_Par_Dodatkowe
            ' A parameter that has never been saved shows its default from the second array
            ' element instead of an empty registry value.
            Dodaj_Wiersz(_Klucze, _Parametr(0), _Parametr(0), If(Rejestr_Czy_jest(_Parametr(0), False), Rejestr_Odczytaj(_Parametr(0), False), _Parametr(1)))
        Next
        If _Wspolpraca_Z_Optima Then
            For Each _Ustawienie() As String In Ustawienia_ERP
                Dim _Wartosc As String = Rejestr_Odczytaj(_Ustawienie(0), False)
                ' The password is passed through JK_Kr with False for display; saving passes it
                ' back through with True.
                If _Ustawienie(0) = Nakladka_Haslo Then _Wartosc = JK_Kr(_Wartosc, False, "")
                Dodaj_Wiersz(_Klucze, _Ustawienie(0), _Ustawienie(1), _Wartosc)
            Next
        End If
        ' Any other value in the program's key is shown with its own name as the description.
        For Each _Nazwa As String In Rejestr_Nazwy(False)
            Dodaj_Wiersz(_Klucze, _Nazwa, _Nazwa, Rejestr_Odczytaj(_Nazwa, False))
        Next
    End Sub

    Private Sub Dodaj_Wiersz(ByVal _Klucze As List(Of String), ByVal _Klucz As String, ByVal _Opis As String, ByVal _Wartosc As String)
        If _Klucze.Contains(_Klucz) Then Exit Sub
        _Klucze.Add(_Klucz)
        DGV_Ustawienia.Rows.Add(_Klucz, _Opis, _Wartosc)
    End Sub

    'Hasło do ERP nie jest pokazywane
    Private Sub DGV_Ustawienia_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGV_Ustawienia.CellFormatting
        ' Only the displayed text is replaced with asterisks of the same length; the cell keeps
        ' the real value that saving reads.
        If e.ColumnIndex = DGV_Ustawienia_Wartosc.Index AndAlso DGV_Ustawienia.Rows(e.RowIndex).Cells(0).Value = Nakladka_Haslo AndAlso e.Value IsNot Nothing Then
            e.Value = New String("*"c, e.Value.ToString.Length)
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub DGV_Ustawienia_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DGV_Ustawienia.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            ' Asterisks are used while editing only in the password row, identified by its key in
            ' column 0.
            CType(e.Control, TextBox).UseSystemPasswordChar = DGV_Ustawienia.CurrentRow.Cells(0).Value = Nakladka_Haslo
        End If
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' Commits the cell still being edited, or its new value would be missed below.
        DGV_Ustawienia.EndEdit()
        For Each _Wiersz As DataGridViewRow In DGV_Ustawienia.Rows
            Dim _Wartosc As String = If(_Wiersz.Cells(2).Value, "").ToString
            If _Wiersz.Cells(0).Value = Nakladka_Haslo Then _Wartosc = JK_Kr(_Wartosc, True, "")
            ' Every row is written back, even when unchanged, so defaults shown for missing
            ' parameters are saved to the registry too.
            Rejestr_Zapisz(_Wiersz.Cells(0).Value, _Wartosc, False)
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
