' Shows, for one item picked on another form, how much is available in each warehouse. The caller
' must set the item ID and name fields before showing the form, because Load uses them at once to
' fill the label and query the database for today's date. Escape and the close button both end the
' dialog with Cancel.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports JK_Bibliotekax_4.Module_Moduly
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Funkcje
Imports JK_Bibliotekax_4.Module_Funkcje_Cd

Public Class Form7
    'Dane przekazywane z innego formularza
    'stan przy wybieraniu formularza
    Public _Wybrany_TowarID As Integer
    Public _Wybrany_Towar As String = ""

    'wygląd okna
    Private Sub Form7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape goes through the button so it also sets DialogResult to Cancel.
            Case Keys.Escape : Button_Zamknij.PerformClick()
        End Select
    End Sub
    Private Sub Form7_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        JK_Status_Bar.Visible = False

        Label_Nazwa.Text = _Wybrany_Towar

        Wczytaj_DGV_Towary()
    End Sub
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Wczytaj_DGV_Towary()
        ' Columns are aliased so the grid's designer columns can bind to Dostepne and Magazyn.
        Dim dt As DataTable = Tabela_Select("Twi_Dostepne as Dostepne," & _
                                            "Mag_Symbol as Magazyn", _
                                            "dbo.JK_dostepne_twr('" & Format(Now, "yyyy-MM-dd") & "', " & _Wybrany_TowarID & ")", _
                                            "", "", False, 0)

        ' Only the designer columns are shown.
        DGV_Towary.AutoGenerateColumns = False
        DGV_Towary.DataSource = dt
        ' No row appears selected when the form opens.
        DGV_Towary.ClearSelection()
    End Sub
End Class
