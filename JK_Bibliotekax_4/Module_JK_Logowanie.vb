Public Module Module_JK_Logowanie

    'Parametry zalogowanego operatora (JK_Operatorzy.ParamT_1..ParamT_6); przed logowaniem - bez uprawnień
    Public Logowanie_ParamT_1 As String = "0"
    Public Logowanie_ParamT_2 As String = "0"
    Public Logowanie_ParamT_3 As String = "0"
    Public Logowanie_ParamT_4 As String = "0"
    Public Logowanie_ParamT_5 As String = ""
    Public Logowanie_ParamT_6 As String = "Nie"
    'Kod zalogowanego operatora
    Friend _Logowanie_Operator As String = ""

    'Hasła operatorów: skrót MD5 (małe litery hex) tekstu w UTF-8
    Friend Function Haslo_MD5(ByVal _Haslo As String) As String
        Using _MD5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create
            Return BitConverter.ToString(_MD5.ComputeHash(Text.Encoding.UTF8.GetBytes(_Haslo))).Replace("-", "").ToLower
        End Using
    End Function

    'Wiersz operatora z JK_Operatorzy, gdy hasło się zgadza; inaczej Nothing
    Friend Function Operator_Sprawdz(ByVal _Operator As String, ByVal _Haslo As String) As DataRow
        Dim _Tabela As DataTable = Tabela_Polecenie("SELECT * FROM JK_Operatorzy WHERE Operator = @operator AND Haslo = @haslo", False, 0, "@operator", _Operator, "@haslo", Haslo_MD5(_Haslo))
        If _Tabela.Rows.Count = 0 Then Return Nothing
        Return _Tabela.Rows(0)
    End Function

End Module
