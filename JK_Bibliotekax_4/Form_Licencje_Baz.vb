'Aktywne bazy firmowe ERP (CDN.Bazy w bazie konfiguracyjnej) i stan licencji każdej z nich
Public Class Form_Licencje_Baz

    Private Sub Form_Licencje_Baz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            For Each _Wiersz As DataRow In Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", "CDN.Bazy", "(Baz_Nieaktywna = 0)", "Baz_Nazwa", True, 0).Rows
                DGV_Bazy.Rows.Add(_Wiersz("Baz_Nazwa"), _Wiersz("Baz_NazwaBazy"), If(Sprawdz_Licencje_Bazy(_Wiersz("Baz_NazwaBazy").ToString), "Brak licencji - wersja DEMO", "Licencja"))
            Next
        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, Me.Text, ex.Message)
        End Try
    End Sub

End Class
