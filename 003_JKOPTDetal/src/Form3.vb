' Lets the user walk down a tree of product groups shown as generated buttons, filter the current
' group's products by text, and pick one, confirming it in Form4 and passing it to _Dodaj_Pozycje.
' The current group number is kept in _Grupa_Startowa and the path walked so far in
' _Grupy_Startowe. ButtonClick pushes onto that path and Button00_Click pops it, and both then
' call Butony, which rebuilds the group buttons and reloads the grid through Wczytaj_DGV_Towary.
' Grid rows come from the shared _Towary and _Grupy tables, queried with DataTable.Select
' expressions.
Imports JK_Bibliotekax_4.My_Procedury_Komunikatow
Imports JK_Bibliotekax_4.My_Procedury_Daty
Imports JK_Bibliotekax_4.My_Procedury_SQL
Imports JK_Bibliotekax_4.My_Procedury_DataGridView
Imports JK_Bibliotekax_4.My_Procedury_Pliki
Imports JK_Bibliotekax_4.My_Procedury_Ogolne_Koniec
Imports JK_Wydruk_Opt
Imports ICDN = ICDNBase.Enums
Imports System.Data.OleDb
Imports IOP = IOP_KASBOLib
Imports System.IO
Imports ADODB

Public Class Form3 : Inherits JK_Bibliotekax_4.Form_Pusta

#Region "ZMIENNE, Stałe"
    ''' <summary>
    ''' Number of the group being browsed; 0 is the top level, where Button00 is hidden, and below 0
    ''' Butony builds nothing and loads no products.
    ''' </summary>
    Public _Grupa_Startowa As Integer = 0
    ''' <summary>
    ''' Stack of two-element arrays {group left, code of group entered}, one per level walked down.
    ''' For example, from 0 into A (id 5), then into B (id 9), it holds {0,"A"},{5,"B"}.
    ''' </summary>
    Private _Grupy_Startowe As New ArrayList

    ''' <summary>
    ''' Code of the last product passed to _Dodaj_Pozycje, reset to blank when adding fails, so the
    ''' caller can read the outcome after the form closes.
    ''' </summary>
    Public _Wybrany_Towar As String = ""
    Public _Wybrany_Towar_JM As String = ""
    Public _Wybrany_Towar_Ilosc As Double = 1

    ''' <summary>
    ''' Search text set before the form is shown; when not blank, loading skips the group buttons
    ''' and opens straight into a filtered list.
    ''' </summary>
    Public _Szukaj_Towar As String = ""

#End Region

    Private Sub Form3_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape first steps up one group level and only closes the dialog once the back
                ' button is hidden at the top level.
                If Button00.Visible Then Button00.PerformClick() Else Button_Zamknij.PerformClick()
        End Select
    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Adds one read-only text column per "magazyn#" column of _Towary, headed by the text
        ' after the prefix, so extra stock columns appear without designer changes.
        For Each Kolumna As DataColumn In _Towary.Columns
            If Mid(Kolumna.ColumnName, 1, Len("magazyn#")) = "magazyn#" Then
                Dim DGV_Towary_Kolumna_Ekstra As New DataGridViewTextBoxColumn
                DGV_Towary_Kolumna_Ekstra.Name = "DGV_Towary_" & Kolumna.ColumnName
                DGV_Towary_Kolumna_Ekstra.DataPropertyName = Kolumna.ColumnName
                DGV_Towary_Kolumna_Ekstra.HeaderText = Mid(Kolumna.ColumnName, Len("magazyn#") + 1)
                ' Shares the stock column's cell style so the extra columns are formatted the same
                ' way.
                DGV_Towary_Kolumna_Ekstra.DefaultCellStyle = DGV_Towary.Columns("DGV_Towary_Stan").DefaultCellStyle
                DGV_Towary_Kolumna_Ekstra.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                Dim Index_Kolumny As Integer = DGV_Towary.Columns.Add(DGV_Towary_Kolumna_Ekstra)
                DGV_Towary.Columns(Index_Kolumny).Visible = True
            End If
        Next

        If _Szukaj_Towar.Trim <> "" Then
            ' The grid is loaded once here, and again by the filter click below with the search
            ' text in place.
            Wczytaj_DGV_Towary()

            TextBox_Szukaj.Text = _Szukaj_Towar
            Button_Filtruj.PerformClick()

        Else
            Butony()
        End If

        DGV_Towary.Focus()
        If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True

    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonClick(sender As Button, e As EventArgs)

        TableLayoutPanel1.SuspendLayout()

        ' Cleared first so the new group opens unfiltered; the TextChanged handler also disables
        ' the filter buttons.
        TextBox_Szukaj.Text = ""

        FlowLayoutPanel1.Visible = False
        ' Walks backwards because disposing a control removes it from the collection, and a
        ' forward loop would skip the control after each one removed. Only controls named
        ' "Button_" are removed, so Button00 and the other fixed controls stay.
        For i = FlowLayoutPanel1.Controls.Count - 1 To 0 Step -1
            If Mid(FlowLayoutPanel1.Controls(i).Name, 1, "Button_".Length) = "Button_" Then
                FlowLayoutPanel1.Controls(i).Dispose()
            End If
        Next

        _Grupy_Startowe.Add({_Grupa_Startowa, sender.AccessibleName})
        If _Grupy_Startowe.Count > 1 Then
            ' With more than one level, the label shows the code of the group just entered; at the
            ' first level below the top it reads "Wszystkie grupy".
            Button00.Text = _Grupy_Startowe(_Grupy_Startowe.Count - 1)(1)
        Else
            Button00.Text = "Wszystkie grupy"
        End If

        Button00.Width = _Przyciski_Grup_Wielkosc_Poczatkowa_Sz
        Button00.Height = _Przyciski_Grup_Wielkosc_Poczatkowa_Wys

        ' AccessibleDescription holds the group's TwG_GIDNumer as text and is converted implicitly
        ' to Integer here.
        _Grupa_Startowa = sender.AccessibleDescription


        Butony()
        FlowLayoutPanel1.Visible = True

        TableLayoutPanel1.ResumeLayout()
        DGV_Towary.Focus()
        If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True
    End Sub

    Private Sub Butony()

        ' The back button is shown only below the top level.
        Button00.Visible = _Grupa_Startowa > 0

        If _Grupa_Startowa >= 0 Then

            ' Rows with type -16 under parent -16 are subgroups of the current group, while
            ' Wczytaj_DGV_Towary uses type 16 for products linked to a group.
            Dim _Podgrupy() As DataRow = _Grupy.Select("(TwG_GIDTyp = -16) AND (TwG_GrOTyp = - 16) and TwG_GrONumer = " & _Grupa_Startowa)

            Dim _Limit As Integer = 0


            FlowLayoutPanel1.Visible = False
            For Each _Row As DataRow In _Podgrupy
                ' Groups flagged "TAK" in GR_DETAL_POMIN get no button.
                If _Row("GR_DETAL_POMIN").ToString.Trim.ToUpper <> "TAK" Then

                    Dim _Button As New Button
                    AddHandler _Button.Click, AddressOf ButtonClick
                    _Button.Width = _Przyciski_Grup_Wielkosc_Poczatkowa_Sz
                    _Button.Height = _Przyciski_Grup_Wielkosc_Poczatkowa_Wys

                    _Button.AutoSize = True
                    If _Przyciski_Grup_Wielkosc_Dynamiczna = False Then
                        _Button.AutoSizeMode = AutoSizeMode.GrowOnly
                    Else
                        _Button.AutoSizeMode = AutoSizeMode.GrowAndShrink
                    End If

                    _Button.Visible = True
                    _Button.Refresh()
                    _Button.BackgroundImageLayout = ImageLayout.Stretch
                    _Button.TextImageRelation = IIf(_Przyciski_Grup_Polozenie_Tekstu = "D", TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)


                    _Limit = _Limit + 1
                    ' The "Button_" prefix is what ButtonClick and Button00_Click match on when
                    ' clearing these buttons.
                    _Button.Name = "Button_" & _Limit


                    _Button.BackgroundImage = My.Resources.Resources.Szary

                    ' The button carries the group's number and code, which ButtonClick reads back
                    ' to descend into it.
                    _Button.AccessibleDescription = _Row("TwG_GIDNumer")
                    _Button.AccessibleName = _Row("TwG_Kod")

                    ' "T" shows the code only, "F" the picture only and "TF" both. Any other value
                    ' leaves the button without text or picture.
                    If _Przyciski_Grup_Zawartosc = "T" Or _Przyciski_Grup_Zawartosc = "TF" Then
                        _Button.Text = _Row("TwG_Kod")
                    End If

                    If _Przyciski_Grup_Zawartosc = "F" Or _Przyciski_Grup_Zawartosc = "TF" Then
                        If Not IsDBNull(_Row("DAB_Wartosc")) Then
                            Dim _bytes() As Byte = _Row("DAB_Wartosc")
                            Dim _ms As System.IO.MemoryStream = New System.IO.MemoryStream(_bytes)
                            Dim _objImage As Image = Image.FromStream(_ms)
                            _Button.Image = _objImage
                            ' The button is made 20 pixels taller than its picture so the picture
                            ' is not clipped.
                            _Button.Height = _Button.Image.Height + 20
                        End If
                    End If

                    FlowLayoutPanel1.Controls.Add(_Button)
                End If
            Next
            FlowLayoutPanel1.Visible = True

            ' Products are reloaded only when the group is 0 or above, matching the button
            ' rebuild.
            Wczytaj_DGV_Towary()

        End If

        DGV_Towary.Focus()
        If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True

    End Sub

    Private Sub TextBox_Szukaj_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Szukaj.KeyDown
        ' Enter on blank text does nothing more than focus the grid, because PerformClick has no
        ' effect on the disabled filter button.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Button_Filtruj.PerformClick()
            DGV_Towary.Focus()
            If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True
        End If
    End Sub

    Private Sub TextBox_Szukaj_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Szukaj.TextChanged
        If TextBox_Szukaj.Text.Trim <> "" Then
            Button_Filtruj.Enabled = True
            Button_Filtruj_Kasuj.Enabled = True
        Else
            Button_Filtruj.Enabled = False
            Button_Filtruj_Kasuj.Enabled = False
        End If

    End Sub

    Private Sub DGV_Towary_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Towary.CellDoubleClick
        Button_Wybierz.PerformClick()
    End Sub

    Private Sub DGV_Towary_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Towary.SelectionChanged
        If DGV_Towary.SelectedCells.Count > 0 Then
            Button_Wybierz.Enabled = True
        Else
            Button_Wybierz.Enabled = False
        End If
    End Sub

    Private Sub Button_Filtruj_Click(sender As Object, e As EventArgs) Handles Button_Filtruj.Click

        Wczytaj_DGV_Towary()

        DGV_Towary.Focus()
        If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True

    End Sub

    Private Sub Button_Filtruj_Kasuj_Click(sender As Object, e As EventArgs) Handles Button_Filtruj_Kasuj.Click
        TextBox_Szukaj.Text = ""

        Wczytaj_DGV_Towary()

        DGV_Towary.Focus()
        If DGV_Towary.RowCount > 0 Then DGV_Towary.Rows(0).Selected = True

    End Sub

    Private Sub Wczytaj_DGV_Towary()

        Dim _Szukaj_Wzor As String = ""
        If TextBox_Szukaj.Text.Trim <> "" Then
            ' Line breaks are removed. Then each quote is doubled and each of [ ] * % is wrapped
            ' in brackets so it matches literally inside a DataTable LIKE expression; for example
            ' 50% becomes 50[%].
            Dim _Szukaj_Lokal As String = TextBox_Szukaj.Text.Trim.Replace(vbCrLf, "").Replace(vbCr, "").Replace(Chr(10), "")
            Dim _Szukaj_Bezpieczny As New System.Text.StringBuilder
            For Each _Znak As Char In _Szukaj_Lokal
                Select Case _Znak
                    Case "'"c
                        _Szukaj_Bezpieczny.Append("''")
                    Case "["c, "]"c, "*"c, "%"c
                        _Szukaj_Bezpieczny.Append("[").Append(_Znak).Append("]")
                    Case Else
                        _Szukaj_Bezpieczny.Append(_Znak)
                End Select
            Next
            _Szukaj_Lokal = _Szukaj_Bezpieczny.ToString
            _Szukaj_Wzor = " and (twr_ean like '%" & _Szukaj_Lokal & "%' or twr_kod like '%" & _Szukaj_Lokal & "%' or twr_Nazwa like '%" & _Szukaj_Lokal & "%')"
        End If

        DGV_Towary.AutoGenerateColumns = False

        ' Collects the products linked to the current group through link rows, in addition to
        ' their main group field.
        Dim _Towary_Grupy() As DataRow = _Grupy.Select("(TwG_GIDTyp = 16) AND (TwG_GrOTyp = - 16) and (TwG_GrONumer = " & _Grupa_Startowa & ") ")

        Dim _Tresc As String = ""
        For Each Wiersz As DataRow In _Towary_Grupy
            _Tresc = _Tresc & Wiersz("TwG_GIDNumer") & " , "
        Next
        ' The -999 entry keeps the IN list valid when no link rows exist. For example, ids 12 and
        ' 40 give ( 12 , 40 ,  -999  ).
        _Tresc = _Tresc & " -999 "
        _Tresc = " ( " & _Tresc & " )"

        ' IIf evaluates both Select calls and keeps the group-limited result when the group is 0
        ' or above; otherwise all products matching the search are kept.
        Dim _Towary_Wiersze() As DataRow = IIf(_Grupa_Startowa >= 0, _Towary.Select("(( Twr_TwGGIDNumer = " & _Grupa_Startowa & ") or (Twr_TwrID in " & _Tresc & " )) " & _Szukaj_Wzor), _Towary.Select("(1=1) " & _Szukaj_Wzor))
        If _Towary_Wiersze.Length > 0 Then
            ' CopyToDataTable throws on an empty row sequence, hence the length check and the
            ' Nothing data source for no matches.
            Me.DGV_Towary.DataSource = _Towary_Wiersze.CopyToDataTable
        Else
            Me.DGV_Towary.DataSource = Nothing
        End If

        ' The selection is cleared so that callers decide which row to select, normally the first.
        DGV_Towary.ClearSelection()
    End Sub

    Private Sub Button_Wybierz_Click(sender As Object, e As EventArgs) Handles Button_Wybierz.Click

        Dim _Form4 As New Form4
        _Form4.TextBox1.Text = DGV_Towary.Rows(DGV_Towary.SelectedCells(0).RowIndex).Cells("DGV_Towary_Nazwa").Value
        _Form4.ComboBox1.Text = DGV_Towary.Rows(DGV_Towary.SelectedCells(0).RowIndex).Cells("DGV_Towary_JM").Value
        ' Name and unit come from the row of the first selected cell, while code and ID come from
        ' the first selected row.
        _Form4._Wybrany_Towar = DGV_Towary.SelectedRows(0).Cells("DGV_Towary_Kod").Value
        _Form4._Wybrany_Towar_ID = DGV_Towary.SelectedRows(0).Cells("DGV_Towary_ID").Value

        Dim _Wynik As DialogResult = _Form4.ShowDialog

        If _Wynik = Windows.Forms.DialogResult.OK Or _Wynik = Windows.Forms.DialogResult.Yes Then

            ' A throwaway button carries the product code in AccessibleName, with a blank
            ' description, as the first argument _Dodaj_Pozycje takes.
            Dim _SenderButton As New Button
            _SenderButton.AccessibleDescription = ""
            _SenderButton.AccessibleName = _Form4._Wybrany_Towar


            If _Dodaj_Pozycje(_SenderButton, _Form4._Wybrany_Towar_Ilosc, _Form4._Wybrany_Towar_JM) = False Then

                ' A failed add is turned into Cancel, so the Yes branch below does not close the
                ' form.
                _Wynik = Windows.Forms.DialogResult.Cancel
                _Wybrany_Towar = ""
            Else
                _Wybrany_Towar = _Form4._Wybrany_Towar

            End If

            ' Yes adds the product and closes this form; OK adds it and keeps the form open for
            ' further picks.
            If _Wynik = Windows.Forms.DialogResult.Yes Then
                Me.Close()
            End If

        End If
        _Form4.Dispose()

    End Sub

    Private Sub Button00_Click(sender As Object, e As EventArgs) Handles Button00.Click

        TableLayoutPanel1.SuspendLayout()

        For i = FlowLayoutPanel1.Controls.Count - 1 To 0 Step -1
            If Mid(FlowLayoutPanel1.Controls(i).Name, 1, "Button_".Length) = "Button_" Then
                FlowLayoutPanel1.Controls(i).Dispose()
            End If
        Next

        ' With one entry, the group it was entered from is restored and the history empties; with
        ' none, the root is restored.
        If _Grupy_Startowe.Count > 1 Then
            ' Goes back to the group this level was entered from. The label takes the code of the
            ' entry below, which names the group now current: in the {0,"A"},{5,"B"} example, the
            ' group becomes 5 and the label reads "A".
            _Grupa_Startowa = _Grupy_Startowe(_Grupy_Startowe.Count - 1)(0)
            Button00.Text = _Grupy_Startowe(_Grupy_Startowe.Count - 2)(1)

            _Grupy_Startowe.RemoveAt(_Grupy_Startowe.Count - 1)
        ElseIf _Grupy_Startowe.Count = 1 Then
            _Grupa_Startowa = _Grupy_Startowe(0)(0)
            Button00.Text = "Wszystkie grupy"
            _Grupy_Startowe.Clear()
        Else
            _Grupa_Startowa = 0
            Button00.Text = "Wszystkie grupy"
        End If

        Button00.Width = _Przyciski_Grup_Wielkosc_Poczatkowa_Sz
        Button00.Height = _Przyciski_Grup_Wielkosc_Poczatkowa_Wys

        Button00.Refresh()

        Butony()
        TableLayoutPanel1.ResumeLayout()

    End Sub


    Private Sub DGV_Towary_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV_Towary.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter picks a product only when a whole row is selected, which Button_Wybierz_Click
            ' reads from.
            If DGV_Towary.SelectedRows.Count > 0 Then
                Button_Wybierz.PerformClick()
            End If
        End If
    End Sub

    Private Sub DGV_Towary_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Towary.CellContentClick

    End Sub
End Class
