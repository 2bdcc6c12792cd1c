'Operatorzy programu (JK_Operatorzy w bazie demo): logowanie, PIN menadżera, menu operatorów i zmiany hasła
Public Class Testy_Operatorow

    'Jak Form1_Load: złe hasło zostawia okno otwarte z opisem błędu, Anuluj daje Cancel;
    'OK daje operatora i jego parametry, także po zmianie operatora
    <Fact>
    Sub Logowanie_Odrzuca_Zle_Haslo_I_Laduje_Parametry_Operatora()
        W_Watku_UI(Sub()
                       Dim _Blad As String = ""
                       ' The first step tries ADMIN with a wrong password. The window stays open,
                       ' so the second step gets the same window, reads the error and cancels.
                       Assert.Equal(DialogResult.Cancel, Z_Odpowiedzia(Of DialogResult)(Function() New Form_Logowanie().ShowDialog,
                                    Sub(f) Zaloguj(f, "ADMIN", "kasjer"),
                                    Sub(f As Form_Logowanie)
                                        _Blad = f.Label_Blad.Text
                                        f.Button_Anuluj.PerformClick()
                                    End Sub))
                       Assert.Equal("Błędny operator lub hasło.", _Blad)

                       ' Each entry gives operator, password, expected ParamT_1 to ParamT_4 (all
                       ' the same), ParamT_5 and ParamT_6.
                       For Each _Dane() As String In {({"ADMIN", "admin", "2", "1234", "Tak"}), ({"KASJER", "kasjer", "1", "1111", "Nie"})}
                           Dim _Form As New Form_Logowanie
                           Assert.Equal(DialogResult.OK, Z_Odpowiedzia(Function() _Form.ShowDialog, Sub(f) Zaloguj(f, _Dane(0), _Dane(1))))
                           Assert.Equal(_Dane(0), _Form.TextBox_Operator.Text)
                           ' The second pass, KASJER after ADMIN, shows that every parameter is
                           ' replaced, not left from the previous operator.
                           Assert.Equal({_Dane(2), _Dane(2), _Dane(2), _Dane(2), _Dane(3), _Dane(4)},
                                        {Logowanie_ParamT_1, Logowanie_ParamT_2, Logowanie_ParamT_3, Logowanie_ParamT_4, Logowanie_ParamT_5, Logowanie_ParamT_6})
                       Next
                   End Sub)
    End Sub

    'Wywołania biblioteki w Module1.Sprawdz_Uprawnienia po OK okna PIN (okno PIN - Form2 - jest w programie):
    'PIN któregokolwiek operatora daje uprawnienie, inny - komunikat "Brak uprawnień!"
    Private Function Sprawdz_PIN(ByVal _PIN As String, ByVal ParamArray _Odpowiedz() As Action(Of Form)) As Boolean
        Dim _Wynik As Boolean = False
        ' With no PIN set for the logged-in operator, there is no lookup and the result stays
        ' False.
        If Logowanie_ParamT_5.Trim <> "" Then
            ' Matches the PIN of any operator, not only the logged-in one. Quotes are doubled so
            ' the PIN stays inside the SQL literal.
            _Wynik = Tabela_Select("*", "JK_Operatorzy", "ParamT_5 = '" & _PIN.Trim.Replace("'", "''") & "'").Rows.Count > 0
        End If
        ' The message is shown and answered by the given steps only on failure; on success no
        ' steps run.
        If Not _Wynik Then Z_Odpowiedzia(Function() JK_Komunikat(_Tlo._Bez, _Ikona._Brak, "", "||Brak uprawnień!",,,, _Button_Ikona.OK,,, DialogResult.OK), _Odpowiedz)
        Return _Wynik
    End Function

    <Fact>
    Sub PIN_Menadzera_Zly_I_Dobry()
        W_Watku_UI(Sub()
                       ' KASJER has PIN 1111, so ParamT_5 is not blank and the lookup in
                       ' Sprawdz_PIN runs.
                       Z_Odpowiedzia(Function() New Form_Logowanie().ShowDialog, Sub(f) Zaloguj(f, "KASJER", "kasjer"))
                       Assert.Equal("1", Logowanie_ParamT_1)
                       Dim _Komunikat As String = ""
                       ' No operator has 9999, so the result is False and the message appears. The
                       ' step reads the message and closes it.
                       Assert.False(Sprawdz_PIN("9999", Sub(f As Form_Komunikat)
                                                            _Komunikat = f.Label_Tekst.Text
                                                            f.Button_2.PerformClick()
                                                        End Sub))
                       Assert.Equal(vbCrLf & vbCrLf & "Brak uprawnień!", _Komunikat)
                       ' 1234 is ADMIN's PIN, so it passes for KASJER too, with no message and no
                       ' steps.
                       Assert.True(Sprawdz_PIN("1234"))
                   End Sub)
    End Sub

    'Menu Operatorzy: dodanie operatora z hasłem i parametrami, zmiana parametru, usunięcie i dodanie następnego; menu Zmiana hasła: nowe hasło zalogowanego
    <Fact>
    Sub Operatorzy_I_Zmiana_Hasla_Z_Menu()
        W_Watku_UI(Sub()
                       ' Removes TEST operators left by earlier runs so the grid and the final
                       ' count start clean.
                       Tabela_Wykonaj("DELETE FROM JK_Operatorzy WHERE Operator LIKE @operator", False, "@operator", "TEST%")
                       Using _Form As New Form_Pusta
                           _Form.TSMI_Operatorzy.Visible = True
                           _Form.TSMI_ZmianaHasla.Visible = True
                           ' Uses the last row, the empty one for a new operator. Columns 0 to 7
                           ' take name, password and ParamT_1 to ParamT_6, as the check two lines
                           ' down confirms.
                           Operatorzy(_Form, Sub(g) Wpisz(g, g.Rows.Count - 1, "TEST", "test", "1", "0", "2", "0", "", "Nie"))
                           ' Logging in as TEST proves that the new operator was saved.
                           Z_Odpowiedzia(Function() New Form_Logowanie().ShowDialog, Sub(f) Zaloguj(f, "TEST", "test"))
                           Assert.Equal({"1", "0", "2", "0", "", "Nie"}, {Logowanie_ParamT_1, Logowanie_ParamT_2, Logowanie_ParamT_3, Logowanie_ParamT_4, Logowanie_ParamT_5, Logowanie_ParamT_6})

                           Z_Odpowiedzia(Sub() _Form.TSMI_ZmianaHasla.PerformClick(),
                                         Sub(f As Form_Zmiana_Hasla)
                                             f.TextBox_Stare.Text = "test"
                                             f.TextBox_Nowe.Text = "nowe"
                                             f.TextBox_Powtorz.Text = "nowe"
                                             f.Button_OK.PerformClick()
                                         End Sub)
                           ' The old password no longer matches, and the next line shows the new
                           ' one does.
                           Assert.Null(Operator_Sprawdz("TEST", "test"))
                           Assert.NotNull(Operator_Sprawdz("TEST", "nowe"))

                           ' All Nothing except the last column, so only ParamT_6 changes to
                           ' "Tak".
                           Operatorzy(_Form, Sub(g) Wpisz(g, Wiersz(g, "TEST"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, "Tak"))
                           Assert.Equal("Tak", Operator_Sprawdz("TEST", "nowe")("ParamT_6"))
                           Operatorzy(_Form, Sub(g)
                                                 g.Rows(Wiersz(g, "TEST")).Selected = True
                                                 ' Calls the grid's protected delete-key handling as
                                                 ' the Delete key would, removing the selected row.
                                                 ' The empty new-operator row then becomes the last
                                                 ' one again, which the Wpisz call below relies on.
                                                 g.GetType.GetMethod("ProcessDeleteKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {Keys.Delete})
                                                 Wpisz(g, g.Rows.Count - 1, "TEST2")
                                             End Sub)
                           ' Only TEST2 is left, so both the delete and the addition were saved in
                           ' one Zapisz.
                           Assert.Equal({"TEST2"}, Tabela_Select("Operator", "JK_Operatorzy", "Operator LIKE 'TEST%'").Rows.Cast(Of DataRow).Select(Function(w) w(0).ToString))
                       End Using
                   End Sub)
    End Sub

    'Okno operatorów z menu: zmiana w jego siatce i Zapisz
    Private Sub Operatorzy(ByVal _Form As Form_Pusta, ByVal _Zmiana As Action(Of DataGridView))
        ' Opens the window through the menu click; the step edits the grid and then saves.
        Z_Odpowiedzia(Sub() _Form.TSMI_Operatorzy.PerformClick(),
                      Sub(f As Form_Operatorzy)
                          _Zmiana(f.DGV_Operatorzy)
                          f.Button_Zapisz.PerformClick()
                      End Sub)
    End Sub

    'Jak użytkownik: w komórkach wiersza (Nothing - bez zmiany) kolejno edycja i tekst, na koniec przejście do pierwszego wiersza
    Private Sub Wpisz(ByVal g As DataGridView, ByVal _Wiersz As Integer, ByVal ParamArray _Teksty() As String)
        For i As Integer = 0 To _Teksty.Length - 1
            ' Nothing leaves the cell as it is, so edits can target single columns.
            If _Teksty(i) Is Nothing Then Continue For
            g.CurrentCell = g(i, _Wiersz)
            ' BeginEdit(True) selects the cell text, so the new text replaces it as if typed over.
            Assert.True(g.BeginEdit(True))
            g.EditingControl.Text = _Teksty(i)
        Next
        ' Moving the current cell ends the edit, so the last typed value is committed before the
        ' check and before Zapisz.
        g.CurrentCell = g(0, 0)
        'operator w każdym wierszu poza ostatnim, pustym (miejsce na nowego operatora)
        Assert.Equal(Enumerable.Range(0, g.Rows.Count).Select(Function(i) i < g.Rows.Count - 1),
                     g.Rows.Cast(Of DataGridViewRow).Select(Function(w) JK_Nothing(w.Cells(0).Value, "").ToString <> ""))
    End Sub

    Private Function Wiersz(ByVal g As DataGridView, ByVal _Operator As String) As Integer
        ' First throws when no row has that operator, which fails the test.
        Return g.Rows.Cast(Of DataGridViewRow).First(Function(w) JK_Nothing(w.Cells(0).Value, "").ToString = _Operator).Index
    End Function

End Class
