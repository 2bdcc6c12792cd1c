Public Module Module_JK_Polaczenie

    'Ustawienia programu: {opis, wartość domyślna}; zapisywane w rejestrze pod opisem
    Public DGV_Par_Dodatkowe As New ArrayList
    'Opisy parametrów operatora ParamT_1..ParamT_6 (tabela JK_Operatorzy)
    Public Operatorzy_Parametry As New ArrayList
    'Czy program loguje się do ERP (Ustal_Connection dopisuje wtedy ustawienia logowania do ERP)
    Public _Wspolpraca_Z_Optima As Boolean = False
    'Czy sprawdzać wersję programu (sprawdzania wersji nie ma w tej bibliotece; program ustawia False)
    Public _Sprawdzac_Wersje As Boolean = False

    'Ustawienia logowania do ERP (nazwy w rejestrze)
    Friend Const Nakladka_Operator As String = "Nakladka_Operator"
    Friend Const Nakladka_Haslo As String = "Nakladka_Haslo"
    Friend Const Serwer_Baza_Akronim As String = "Serwer_Baza_Akronim"
    Friend Const Serwer_HASP As String = "Serwer_HASP"
    Friend Const Sciezka_ERP As String = "Sciezka_Programu_ERP"

    '{nazwa w rejestrze, opis}
    Friend ReadOnly Ustawienia_ERP()() As String = {
        ({Nakladka_Operator, "Optima - operator"}),
        ({Nakladka_Haslo, "Optima - hasło operatora"}),
        ({Serwer_Baza_Akronim, "Optima - baza firmy (CDN_akronim)"}),
        ({Serwer_HASP, "Optima - serwer klucza HASP (puste - domyślny)"}),
        ({Sciezka_ERP, "Optima - folder programu"})}

    'Zapisuje brakujące ustawienia domyślne, otwiera bazę firmową i konfiguracyjną;
    '_Form.Tag = True, gdy obie są dostępne, inaczej False (_Pokaz_Blad - pokazuje przyczynę)
    Public Sub Ustal_Connection(ByVal _Form As Form, ByVal _Pokaz_Blad As Boolean)
        For Each _Parametr() As String In DGV_Par_Dodatkowe
            If Not Rejestr_Czy_jest(_Parametr(0), False) Then Rejestr_Zapisz(_Parametr(0), _Parametr(1), False)
        Next

        _Form.Tag = False
        For Each _Konfiguracyjna As Boolean In {False, True}
            Try
                Using _Polaczenie As Data.Common.DbConnection = Polaczenie(_Konfiguracyjna)
                    If Not _Konfiguracyjna Then _Serwer_Baza = _Polaczenie.Database
                End Using
            Catch ex As Exception
                If _Pokaz_Blad Then JK_Komunikat(_Tlo.Czerwony, _Ikona.Wykrzyknik, "Połączenie z bazą danych", "Nie można połączyć się z bazą " & If(_Konfiguracyjna, "konfiguracyjną", "firmową") & ".||" & ex.Message)
                Exit Sub
            End Try
        Next

        If _Wspolpraca_Z_Optima Then
            For i As Integer = 0 To Ustawienia_ERP.Length - 1
                If Not Rejestr_Czy_jest(Ustawienia_ERP(i)(0), False) Then Rejestr_Zapisz(Ustawienia_ERP(i)(0), Ustawienie_ERP_Domyslne(Ustawienia_ERP(i)(0)), False)
            Next
        End If
        _Serwer_Baza_Akronim = Replace(Rejestr_Odczytaj(Serwer_Baza_Akronim, False), "CDN_", "")
        _Czy_Wersja_Demo = Sprawdz_Licencje_Bazy(_Serwer_Baza)
        _Form.Tag = True
    End Sub

    'Domyślne ustawienia logowania do ERP: operator ADMIN bez hasła, firma bazy firmowej (wg CDN.Bazy), folder programu
    Private Function Ustawienie_ERP_Domyslne(ByVal _Nazwa As String) As String
        Select Case _Nazwa
            Case Nakladka_Operator : Return "ADMIN"
            Case Nakladka_Haslo : Return JK_Kr("", True, "")
            Case Serwer_Baza_Akronim
                Dim _Firma As DataTable = Tabela_Polecenie("SELECT Baz_Nazwa FROM CDN.Bazy WHERE Baz_NazwaBazy = @baza", True, 0, "@baza", _Serwer_Baza)
                Return If(_Firma.Rows.Count > 0, _Firma.Rows(0)(0).ToString.Trim, _Serwer_Baza)
            Case Sciezka_ERP : Return AppDomain.CurrentDomain.BaseDirectory
        End Select
        Return ""
    End Function

End Module
