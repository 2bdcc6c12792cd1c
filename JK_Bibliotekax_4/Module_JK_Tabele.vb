''' <summary>
''' Runs SQL against one of two databases named in the program's App.config, opening a fresh
''' connection for each call and closing it before returning. Tabela_Select builds the text and
''' hands it through Tabela_WykonajPolecenie_ExecuteReader to Tabela_Polecenie. Tabela_Polecenie and
''' Tabela_Wykonaj both get an open connection from Polaczenie and a parameterised command from
''' Polecenie. Results come back as disconnected DataTables, so no connection stays open between
''' calls.
''' </summary>
Public Module Module_JK_Tabele

    'Nazwa bazy firmowej i akronim firmy (ustala Ustal_Connection)
    Public _Serwer_Baza As String = ""
    ''' <summary>
    ''' Ustal_Connection fills it from the registry setting with "CDN_" removed, so "CDN_DEMO"
    ''' becomes "DEMO".
    ''' </summary>
    Public _Serwer_Baza_Akronim As String = ""

    'Połączenie z bazą firmową (Firma) lub konfiguracyjną (Konfiguracja) wg App.config programu
    Friend Function Polaczenie(ByVal _Baza_Konfiguracyjna As Boolean) As DbConnection
        Dim _Nazwa As String = If(_Baza_Konfiguracyjna, "Konfiguracja", "Firma")
        ' A missing entry is raised as ConfigurationErrorsException, which Ustal_Connection
        ' catches and reports.
        Dim _Ustawienie As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(_Nazwa)
        If _Ustawienie Is Nothing Then Throw New ConfigurationErrorsException("Brak połączenia " & _Nazwa & " w konfiguracji programu.")
        ' The provider comes from the entry's providerName, so the same code serves any ADO.NET
        ' provider registered with DbProviderFactories.
        Dim _Polaczenie As DbConnection = DbProviderFactories.GetFactory(_Ustawienie.ProviderName).CreateConnection
        _Polaczenie.ConnectionString = _Ustawienie.ConnectionString
        ' Returned already open; the caller owns the connection and must dispose it, as every
        ' caller here does with Using.
        _Polaczenie.Open()
        Return _Polaczenie
    End Function

    'SELECT <pola> FROM <tabela> [WHERE <warunek>] [ORDER BY <sortowanie>]
    Public Function Tabela_Select(ByVal _Pola As String, ByVal _Tabela As String, Optional ByVal _Warunek As String = "", Optional ByVal _Sortowanie As String = "", Optional ByVal _Baza_Konfiguracyjna As Boolean = False, Optional ByVal _Timeout As Integer = 0) As DataTable
        Dim _SQL As String = "SELECT " & _Pola & " FROM " & _Tabela
        ' A whitespace-only condition or sort order is dropped, so Tabela_Select("*", "T", "  ")
        ' gives "SELECT * FROM T"; non-empty ones are appended exactly as written.
        If _Warunek.Trim <> "" Then _SQL &= " WHERE " & _Warunek
        If _Sortowanie.Trim <> "" Then _SQL &= " ORDER BY " & _Sortowanie
        Return Tabela_WykonajPolecenie_ExecuteReader(_SQL, _Baza_Konfiguracyjna, _Timeout)
    End Function

    '_Timeout w sekundach; 0 - domyślny czas dostawcy
    Public Function Tabela_WykonajPolecenie_ExecuteReader(ByVal _SQL As String, Optional ByVal _Baza_Konfiguracyjna As Boolean = False, Optional ByVal _Timeout As Integer = 0) As DataTable
        ' Passes no parameters; a statement that returns no rows, such as UPDATE, still executes
        ' through the reader.
        Return Tabela_Polecenie(_SQL, _Baza_Konfiguracyjna, _Timeout)
    End Function

    'Polecenie z parametrami podanymi parami: "@nazwa", wartość (Nothing - NULL)
    Friend Function Tabela_Polecenie(ByVal _SQL As String, ByVal _Baza_Konfiguracyjna As Boolean, ByVal _Timeout As Integer, ByVal ParamArray _Parametry() As Object) As DataTable
        Dim _Tabela As New DataTable
        Using _Polaczenie As DbConnection = Polaczenie(_Baza_Konfiguracyjna)
            Using _Polecenie As DbCommand = Polecenie(_Polaczenie, _SQL, _Parametry)
                ' Zero or a negative value leaves the provider's default timeout.
                If _Timeout > 0 Then _Polecenie.CommandTimeout = _Timeout
                Using _Czytnik As DbDataReader = _Polecenie.ExecuteReader
                    ' Load reads the whole result before the Usings close the reader and
                    ' connection, so the table stays usable afterwards.
                    _Tabela.Load(_Czytnik)
                End Using
            End Using
        End Using
        Return _Tabela
    End Function

    'Polecenie bez wyniku (INSERT / UPDATE / DELETE) z parametrami jak w Tabela_Polecenie; zwraca liczbę zmienionych wierszy
    Friend Function Tabela_Wykonaj(ByVal _SQL As String, ByVal _Baza_Konfiguracyjna As Boolean, ByVal ParamArray _Parametry() As Object) As Integer
        Using _Polaczenie As DbConnection = Polaczenie(_Baza_Konfiguracyjna)
            Using _Polecenie As DbCommand = Polecenie(_Polaczenie, _SQL, _Parametry)
                ' Returning from inside the Usings still disposes the command and the connection.
                Return _Polecenie.ExecuteNonQuery
            End Using
        End Using
    End Function

    Friend Function Polecenie(ByVal _Polaczenie As DbConnection, ByVal _SQL As String, ByVal ParamArray _Parametry() As Object) As DbCommand
        Dim _Polecenie As DbCommand = _Polaczenie.CreateCommand
        _Polecenie.CommandText = _SQL
        ' Arguments are read as name/value pairs: with five arguments i takes 0 and 2 and the
        ' fifth is ignored; with none the loop adds no parameters.
        For i As Integer = 0 To _Parametry.Length - 2 Step 2
            Dim _Parametr As DbParameter = _Polecenie.CreateParameter
            _Parametr.ParameterName = _Parametry(i)
            ' Nothing becomes DBNull.Value so that the provider sends SQL NULL.
            _Parametr.Value = If(_Parametry(i + 1), DBNull.Value)
            _Polecenie.Parameters.Add(_Parametr)
        Next
        Return _Polecenie
    End Function

End Module
