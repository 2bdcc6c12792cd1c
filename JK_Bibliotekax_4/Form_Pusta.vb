'Formularz bazowy wszystkich okien programu: pasek statusu (JK_Status_Bar) z opisem (TSL_Status),
'paskiem na przyciski programu (TS_Srodkowy) i menu: zmiana hasła, operatorzy, konfiguracja
Public Class Form_Pusta

    'Formularz opcji; powstaje przed InitializeComponent formularzy pochodnych, które go ustawiają
    Public _Form_Opcje As New Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Siatki okna jak w Windows także pod Mono: wiersz tak wysoki jak jego czcionka (AutoSizeRowsMode)
    'i jeden zaznaczony wiersz, gdy MultiSelect = False
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim _Kontrolki As New List(Of Control) From {Me}
        Dim i As Integer = 0
        While i < _Kontrolki.Count
            _Kontrolki.AddRange(_Kontrolki(i).Controls.Cast(Of Control))
            Dim _DGV = TryCast(_Kontrolki(i), DataGridView)
            i += 1
            If _DGV Is Nothing Then Continue While
            Dim _Czcionka As Font = If(_DGV.RowsDefaultCellStyle.Font, _DGV.DefaultCellStyle.Font)
            If _DGV.AutoSizeRowsMode <> DataGridViewAutoSizeRowsMode.None Then _DGV.RowTemplate.Height = Math.Max(_DGV.RowTemplate.Height, _Czcionka.Height + 6)
            If Not _DGV.MultiSelect Then
                Dim _Wybrany As DataGridViewRow = Nothing
                AddHandler _DGV.RowStateChanged, Sub(s, a)
                                                     If Not a.Row.Selected OrElse a.Row Is _Wybrany Then Exit Sub
                                                     _Wybrany = a.Row
                                                     For Each _Wiersz As DataGridViewRow In _DGV.SelectedRows.Cast(Of DataGridViewRow).ToList
                                                         If _Wiersz IsNot a.Row Then _Wiersz.Selected = False
                                                     Next
                                                 End Sub
            End If
        End While
        MyBase.OnLoad(e)
    End Sub

    Private Sub TSMI_ZmianaHasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_ZmianaHasla.Click
        Using _Form As New Form_Zmiana_Hasla
            _Form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub TSMI_Operatorzy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Operatorzy.Click
        Using _Form As New Form_Operatorzy
            _Form.ShowDialog(Me)
        End Using
    End Sub

    Private Sub TSMI_Konfiguracja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_Konfiguracja.Click
        Using _Form As New Form_Konfiguracja
            _Form.ShowDialog(Me)
        End Using
    End Sub

End Class
