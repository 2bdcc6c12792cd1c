Public Module Module_JK_Licencja

    'Licencja dodatku. Klucz licencji nie jest zainstalowany (nie ma go w tej bibliotece), więc program
    'pracuje jako wersja demonstracyjna: jedna firma, dokument do 6 pozycji, nic nie jest zapisywane do bazy.

    'Numer wersji licencji: liczba firm (baz), z którymi pracuje program; wersja demo - 1
    Public ReadOnly Property _Licencja_WersjaNr As Integer
        Get
            Return 1
        End Get
    End Property

    'Opis wersji pokazywany na wydrukach
    Public ReadOnly Property _Licencja_Wersja As String
        Get
            Return "DEMO"
        End Get
    End Property

    'Czy program pracuje jako wersja demo (Ustal_Connection ustala go dla bazy firmowej)
    Public _Czy_Wersja_Demo As Boolean = True

    'True, gdy baza nie jest objęta licencją (praca w wersji demo); bez klucza licencji - każda baza
    Public Function Sprawdz_Licencje_Bazy(ByVal _Baza As String) As Boolean
        Return True
    End Function

End Module
