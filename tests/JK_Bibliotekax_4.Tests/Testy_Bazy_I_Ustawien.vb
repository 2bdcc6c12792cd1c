'Tabele bazy demo (przez DbProviderFactories wg App.config) i ustawienia programu w rejestrze
Public Class Testy_Bazy_I_Ustawien

    <Fact>
    Sub Tabela_Select_Z_Warunkiem_I_Sortowaniem_I_Bez()
        ' With no condition and no sort, the query returns all 3 rows of CDN.Bazy.
        Assert.Equal(3, Tabela_Select("Baz_Nazwa", "CDN.Bazy", "", "", True, 0).Rows.Count)
        ' Only rows with Baz_Nieaktywna = 0 pass, so one of the 3 rows drops out. The DESC sort on
        ' Baz_Nazwa puts FILIA before DEMO, and the next line checks that order.
        Dim _Bazy As DataTable = Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", "CDN.Bazy", "(Baz_Nieaktywna = 0)", "Baz_Nazwa DESC", True, 0)
        Assert.Equal({"FILIA", "DEMO"}, _Bazy.Rows.Cast(Of DataRow).Select(Function(w) w("Baz_Nazwa").ToString))
    End Sub

    ''' <summary>
    ''' Used to clear settings before a test so that Ustal_Connection finds them missing.
    ''' DeleteValue with False does not throw when a value is already absent, so names that are not
    ''' stored are simply skipped.
    ''' </summary>
    Private Sub Usun_Z_Rejestru(ByVal ParamArray _Nazwy() As String)
        Using _Klucz As Microsoft.Win32.RegistryKey = Rejestr_Klucz(False)
            For Each _Nazwa As String In _Nazwy
                _Klucz.DeleteValue(_Nazwa, False)
            Next
        End Using
    End Sub

    'Jak Form1.New: brakujące ustawienia domyślne i logowania do ERP są zapisywane, zapisane wcześniej - nie są nadpisywane
    <Fact>
    Sub Ustal_Connection_Zapisuje_Brakujace_Ustawienia_Tylko_Raz()
        ' Without this, values written by an earlier run would stay in the registry, and the first
        ' call below would have nothing missing to save.
        Usun_Z_Rejestru("Test ustawienie", "Nakladka_Operator", "Nakladka_Haslo", "Serwer_Baza_Akronim", "Serwer_HASP", "Sciezka_Programu_ERP")
        ' Each entry is a name and default pair; the default "A" is what the first call is
        ' expected to store.
        DGV_Par_Dodatkowe = New ArrayList From {({"Test ustawienie", "A"})}
        _Wspolpraca_Z_Optima = True
        Using _Form As New Form
            Ustal_Connection(_Form, False)
            Assert.True(_Form.Tag)
            ' The missing setting was saved with its default from DGV_Par_Dodatkowe.
            Assert.Equal("A", Rejestr_Odczytaj("Test ustawienie", False))
            Assert.Equal("ADMIN", Rejestr_Odczytaj("Nakladka_Operator", False))
            ' The stored password is compared after JK_Kr, not in its raw stored form.
            Assert.Equal("", JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo", False), False, ""))
            Assert.Equal("DEMO", _Serwer_Baza_Akronim)
            Assert.True(_Czy_Wersja_Demo)
            Assert.True(Rejestr_Czy_jest("Serwer_HASP", False))

            ' The stored values are changed between the two calls, so the second call shows
            ' whether existing values are kept.
            Rejestr_Zapisz("Test ustawienie", "B", False)
            Rejestr_Zapisz("Serwer_Baza_Akronim", "CDN_FILIA", False)
            Ustal_Connection(_Form, False)
            ' The value is still "B", not the default "A", so a value that already exists is not
            ' overwritten.
            Assert.Equal("B", Rejestr_Odczytaj("Test ustawienie", False))
            ' The stored "CDN_FILIA" ends up as "FILIA" in _Serwer_Baza_Akronim.
            Assert.Equal("FILIA", _Serwer_Baza_Akronim)
        End Using
    End Sub

    'Menu Konfiguracja: ustawienia z DGV_Par_Dodatkowe i logowania do ERP zapisane w rejestrze (hasło do ERP zakodowane)
    <Fact>
    Sub Konfiguracja_Z_Menu_Zapisuje_Ustawienia()
        ' Runs on the shared STA thread, where the modal configuration window can be opened and
        ' answered.
        W_Watku_UI(Sub()
                       DGV_Par_Dodatkowe = New ArrayList From {({"Test ustawienie", "A"})}
                       _Wspolpraca_Z_Optima = True
                       ' The value is pre-set to "A" so that the saved "C" can only come from the
                       ' edit in the window.
                       Rejestr_Zapisz("Test ustawienie", "A", False)
                       Using _Form As New Form_Pusta
                           _Form.TSMI_Konfiguracja.Visible = True
                           ' The step runs on the window opened by the menu click, and its
                           ' parameter type expects Form_Konfiguracja.
                           Z_Odpowiedzia(Sub() _Form.TSMI_Konfiguracja.PerformClick(),
                                         Sub(f As Form_Konfiguracja)
                                             For Each _Wiersz As DataGridViewRow In f.DGV_Ustawienia.Rows
                                                 ' Column 0 holds the setting name and column 2 holds
                                                 ' the value that gets saved.
                                                 If _Wiersz.Cells(0).Value = "Test ustawienie" Then _Wiersz.Cells(2).Value = "C"
                                                 If _Wiersz.Cells(0).Value = "Nakladka_Haslo" Then _Wiersz.Cells(2).Value = "tajne"
                                             Next
                                             f.Button_Zapisz.PerformClick()
                                         End Sub)
                       End Using
                       Assert.Equal("C", Rejestr_Odczytaj("Test ustawienie", False))
                       ' The password is not stored as typed; only decoding it with JK_Kr gives
                       ' "tajne" back.
                       Assert.NotEqual("tajne", Rejestr_Odczytaj("Nakladka_Haslo", False))
                       Assert.Equal("tajne", JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo", False), False, ""))
                   End Sub)
    End Sub

End Class
