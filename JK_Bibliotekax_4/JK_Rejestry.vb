Public Module JK_Rejestry

    'Ustawienia programu trzymane są w kluczu nazwanym od programu, który korzysta z biblioteki
    Friend Function Rejestr_Klucz(ByVal _Wszyscy_Uzytkownicy As Boolean) As RegistryKey
        Dim _Program As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
        Dim _Nazwa As String = If(_Program Is Nothing, "JK_Bibliotekax_4", _Program.GetName.Name)
        Return If(_Wszyscy_Uzytkownicy, Registry.LocalMachine, Registry.CurrentUser).CreateSubKey("Software\" & _Nazwa)
    End Function

    'Odczyt ustawienia; brak wartości daje ""; _Wszyscy_Uzytkownicy = True czyta ustawienie wspólne komputera
    Public Function Rejestr_Odczytaj(ByVal _Nazwa As String, ByVal _Wszyscy_Uzytkownicy As Boolean) As String
        Using _Klucz As RegistryKey = Rejestr_Klucz(_Wszyscy_Uzytkownicy)
            Return _Klucz.GetValue(_Nazwa, "").ToString
        End Using
    End Function

    Public Sub Rejestr_Zapisz(ByVal _Nazwa As String, ByVal _Wartosc As String, ByVal _Wszyscy_Uzytkownicy As Boolean)
        Using _Klucz As RegistryKey = Rejestr_Klucz(_Wszyscy_Uzytkownicy)
            _Klucz.SetValue(_Nazwa, If(_Wartosc, ""))
        End Using
    End Sub

    Public Function Rejestr_Czy_jest(ByVal _Nazwa As String, ByVal _Wszyscy_Uzytkownicy As Boolean) As Boolean
        Using _Klucz As RegistryKey = Rejestr_Klucz(_Wszyscy_Uzytkownicy)
            Return _Klucz.GetValue(_Nazwa) IsNot Nothing
        End Using
    End Function

    'Nazwy wszystkich ustawień zapisanych w kluczu programu
    Friend Function Rejestr_Nazwy(ByVal _Wszyscy_Uzytkownicy As Boolean) As String()
        Using _Klucz As RegistryKey = Rejestr_Klucz(_Wszyscy_Uzytkownicy)
            Return _Klucz.GetValueNames
        End Using
    End Function

    'Folder programu ERP (jedno z ustawień logowania do ERP; domyślnie folder programu)
    Public Function Rejestr_Odczytaj_Sciezka_Optima() As String
        Dim _Sciezka As String = Rejestr_Odczytaj(Sciezka_ERP, False).Trim
        Return If(_Sciezka = "", AppDomain.CurrentDomain.BaseDirectory, _Sciezka)
    End Function

End Module
