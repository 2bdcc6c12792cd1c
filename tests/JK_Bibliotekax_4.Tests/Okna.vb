'Okna modalne testów odpowiada timer z wątku UI (Watek_UI); test nie czeka na człowieka
Friend Module Okna

    'Wykonuje _Pokaz, które otwiera okno modalne; każdy krok dostaje w kolejnym takcie timera najnowsze widoczne okno modalne.
    'Okno, które zostaje otwarte po ostatnim kroku, jest zamykane po ok. 10 s.
    Function Z_Odpowiedzia(Of T)(ByVal _Pokaz As Func(Of T), ByVal ParamArray _Kroki() As Action(Of Form)) As T
        Dim _Nr As Integer = 0, _Takty As Integer = 0
        Using _Timer As New Timer With {.Interval = 150}
            AddHandler _Timer.Tick, Sub()
                                        _Takty += 1
                                        Dim _Okno As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                        If _Okno Is Nothing Then Exit Sub
                                        If _Nr < _Kroki.Length Then
                                            _Nr += 1
                                            _Kroki(_Nr - 1)(_Okno)
                                        ElseIf _Takty > 70 Then
                                            _Okno.Close()
                                        End If
                                    End Sub
            _Timer.Start()
            Z_Odpowiedzia = _Pokaz()
        End Using
        Assert.Equal(_Kroki.Length, _Nr)
    End Function

    Sub Z_Odpowiedzia(ByVal _Pokaz As Action, ByVal ParamArray _Kroki() As Action(Of Form))
        Z_Odpowiedzia(Function()
                          _Pokaz()
                          Return True
                      End Function, _Kroki)
    End Sub

    'Operator i hasło wpisane w oknie logowania i OK
    Sub Zaloguj(ByVal _Okno As Form_Logowanie, ByVal _Operator As String, ByVal _Haslo As String)
        _Okno.TextBox_Operator.Text = _Operator
        _Okno.TextBox_Haslo.Text = _Haslo
        _Okno.Button_OK.PerformClick()
    End Sub

End Module
