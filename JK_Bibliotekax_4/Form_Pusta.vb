'Formularz bazowy wszystkich okien programu: pasek statusu (JK_Status_Bar) z opisem (TSL_Status),
'paskiem na przyciski programu (TS_Srodkowy) i menu: zmiana hasła, operatorzy, konfiguracja
Public Class Form_Pusta

    'Formularz opcji; powstaje przed InitializeComponent formularzy pochodnych, które go ustawiają
    Public _Form_Opcje As New Form

    Public Sub New()
        InitializeComponent()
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
