' Logs in to the ERP through the CDNBase COM objects, fills the company picker the license allows,
' creates or reuses contractors, builds stock-issue (WZ) documents from grid rows and prints
' documents. JK_CDN_LogowanieAutomatyczne must succeed first: it sets JK_OPT_Application and
' JK_OPT_Login. Every other routine opens its sessions through JK_OPT_Login. Dodaj_WZ reads the
' contractor, rows and series from Form1 and returns the document ID, or -1 on failure. Drukuj
' takes such an ID. Wylogowanie releases the application object, so a new login is needed before
' further calls.
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.JK_MD5
Imports JK_Bibliotekax_4.Module_Form_Status


Module Module_OPT
    ''' <summary>
    ''' Created when the module is first used, then replaced by a new instance on each login and set
    ''' to Nothing by Wylogowanie.
    ''' </summary>
    Public JK_OPT_Application As CDNBase.Application = New CDNBase.ApplicationClass()
    Public JK_OPT_Sesja As Object
    ''' <summary>
    ''' Result of Login; each routine below calls CreateSession on it, so it must not be Nothing
    ''' when they run.
    ''' </summary>
    Public JK_OPT_Login As Object

    ''' <summary>
    ''' Cached contractor with code '!NIEOKREŚLONY!'. It is loaded once in its own session and then
    ''' shared by every fallback call.
    ''' </summary>
    Public JK_OPT_Nieokreslony As Object = Nothing
    Public GenerujDokumenty_BLAD As Boolean = False

    Public JK_Progres As New JK_Bibliotekax_4.JK_Progres
    ''' <summary>
    ''' Document IDs used by Dodaj_WZ in update mode; -1 means no document yet.
    ''' </summary>
    Public WZ1_ID As Integer = -1
    Public WZ2_ID As Integer = -1

    Public _Operator As String
    Public _Operator_Row As DataRow


    ''' <summary>
    ''' Fills ComboBox_Bazy_Wielofirmowosc according to _Licencja_WersjaNr. At 1 or below it holds
    ''' only the current company acronym and stays disabled. From 2 to 998 it lists up to that many
    ''' active databases. At 999 it lists every active database. Any exception is swallowed after
    ''' oo().
    ''' </summary>
    Public Sub JK_OPT_Wielofirmowosc(ByVal _Form As Object)

        Dim JK_Progres_Start As New JK_Bibliotekax_4.JK_Progres

        Try
            _Form.ComboBox_Bazy_Wielofirmowosc.Enabled = JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr > 1


            If JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr <= 1 Then
                _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(JK_Bibliotekax_4.Module_JK_Tabele._Serwer_Baza_Akronim)
                _Form.ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0

            End If

            ' Any multi-company license adds a configuration button that opens the
            ' database-license dialog.
            If JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr > 1 Then

                _Form.TS_Srodkowy.Visible = True

                _Form.TS_Srodkowy.Items.Add("", My.Resources.KONFIGURACJA_16x16)
                Dim TS_Button As New ToolStripButton

                ' Takes the item at index 0 as the new button, so the strip is expected to be
                ' empty before this runs.
                TS_Button = _Form.TS_Srodkowy.Items(0)
                AddHandler TS_Button.Click, AddressOf JK_Licencje_Baz
                _Form.TS_Srodkowy.Items(0).Name = "Konfig"

            End If


            ' Items are stored as "Baz_Nazwa;Baz_NazwaBazy"; JK_CDN_LogowanieAutomatyczne later
            ' takes the part before ';'.
            If JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr > 1 And JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr < 999 Then

                JK_Bibliotekax_4.module_jk_progres.JK_Progres_Pokaz_Center_Form(_Form, JK_Progres_Start)

                Dim _tabela_Bazy As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", "CDN.Bazy", "(Baz_Nieaktywna = 0)", "Baz_Nazwa", True, 0)
                Application.DoEvents()

                Dim i As Integer = 0

                For Each _Wiersz As DataRow In _tabela_Bazy.Rows
                    Application.DoEvents()

                    ' Only databases for which Sprawdz_Licencje_Bazy returns False are added. The
                    ' counter stops at the license number: with _Licencja_WersjaNr = 3, the first
                    ' three such rows in Baz_Nazwa order are listed and the rest are skipped.
                    If JK_Bibliotekax_4.Module_JK_Licencja.Sprawdz_Licencje_Bazy(_Wiersz("Baz_NazwaBazy")) = False Then
                        Application.DoEvents()
                        i += 1
                        _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(_Wiersz("Baz_Nazwa") & ";" & _Wiersz("Baz_NazwaBazy"))
                        If i >= JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr Then

                            Exit For
                        End If
                    End If

                Next
                Application.DoEvents()
                ' Called for the current server database after the loop; its result is not used
                ' here.
                JK_Bibliotekax_4.Module_JK_Licencja.Sprawdz_Licencje_Bazy(JK_Bibliotekax_4.Module_JK_Tabele._Serwer_Baza)
                Application.DoEvents()

                If _Form.ComboBox_Bazy_Wielofirmowosc.Items.Count > 0 Then
                    _Form.ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0
                End If
                JK_Bibliotekax_4.module_jk_progres.JK_Progres_Ukryj(JK_Progres_Start)
            End If
            ' Value 999 lists all active databases with no license check and no count limit.
            If JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr = 999 Then
                Application.DoEvents()

                Dim _tabela_Bazy As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", "CDN.Bazy", "(Baz_Nieaktywna = 0)", "Baz_Nazwa", True, 0)

                For Each _Wiersz As DataRow In _tabela_Bazy.Rows
                    Application.DoEvents()

                    _Form.ComboBox_Bazy_Wielofirmowosc.Items.Add(_Wiersz("Baz_Nazwa") & ";" & _Wiersz("Baz_NazwaBazy"))
                    Application.DoEvents()
                Next

            End If
        Catch ex As Exception
            oo()
        End Try

    End Sub
    ''' <summary>
    ''' Click handler attached in JK_OPT_Wielofirmowosc; shows the license dialog modally with its
    ''' status bar hidden.
    ''' </summary>
    Public Sub JK_Licencje_Baz()
        Dim _Form As New JK_Bibliotekax_4.Form_Licencje_Baz
        _Form.JK_Status_Bar.Visible = False
        _Form.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns True only if login succeeds and the application reports no HASP error. Progress and
    ''' errors go to the status form rather than being thrown.
    ''' </summary>
    Public Function JK_CDN_LogowanieAutomatyczne(ByVal _Moduly As String, ByVal _ComboBox_Bazy_Wielofirmowosc As ComboBox) As Boolean

        JK_CDN_LogowanieAutomatyczne = False
        Form_Status_Dodaj_Opis("Rozpoczynam logowanie do Optimy...")
        Try
            Dim _Login As String = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
            ' Operator and password come from the registry; the stored password passes through
            ' JK_Kr before use.
            Dim _Haslo As String = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")
            Dim Serwer_Baza_Akronim As String = ""
            If JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr > 1 Then
                If IsNothing(_ComboBox_Bazy_Wielofirmowosc) = False Then
                    ' The company acronym is the text before ';' in the picker. For example "Firma
                    ' A;CDN_FirmaA" gives "Firma A".
                    Dim dane() As String = _ComboBox_Bazy_Wielofirmowosc.Text.Split(";")
                    Serwer_Baza_Akronim = dane(0)
                Else
                    ' Without a picker, or on a single-company license, the registry acronym is
                    ' used with "CDN_" removed, so "CDN_FirmaA" becomes "FirmaA".
                    Serwer_Baza_Akronim = Replace(JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza_Akronim", False), "CDN_", "")
                End If
            Else
                Serwer_Baza_Akronim = Replace(JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza_Akronim", False), "CDN_", "")
            End If

            JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima()
            ' The working directory is switched to the install path read from the registry before
            ' the application object is created.
            Environment.CurrentDirectory = JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima
            My.Computer.FileSystem.CurrentDirectory = JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima()

            ' A fresh application object replaces any earlier one, so each login starts clean.
            JK_OPT_Application = New CDNBase.ApplicationClass

            'Próba ustawienia HASPServerCommandLine optimy
            If JK_Rejestry.Rejestr_Czy_jest("Serwer_HASP", False) = True Then
                Dim haspserwer As String = JK_Rejestry.Rejestr_Odczytaj("Serwer_HASP", False).ToString.Trim
                If haspserwer <> "" Then
                    JK_OPT_Application.HASPServerCommandLine = haspserwer
                End If
            End If

            ' The required-modules key is seeded only when absent: _Moduly is written if
            ' non-blank, otherwise an empty string. An existing registry value always wins over
            ' _Moduly.
            If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Czy_jest("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", False) = False Then
                If _Moduly.Trim <> "" Then
                    JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", _Moduly, False)
                Else
                    JK_Bibliotekax_4.JK_Rejestry.Rejestr_Zapisz("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", "", False)

                End If

            End If

            Try
                If JK_Rejestry.Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", False).ToString.Trim <> "" Then

                    ' The value is trimmed, upper-cased and split on ';'. Tokens are not trimmed
                    ' one by one, so "KP; KH" sets HA_KP but not HA_KH. Unknown tokens are
                    ' ignored.
                    Dim _WymaganeModuly() As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", False).ToString.Trim.ToUpper().Split(";")

                    Dim HA_KP As Boolean = False
                    Dim HA_KH As Boolean = False
                    Dim HA_FA As Boolean = False
                    Dim HA_MAG As Boolean = False
                    Dim HA_DET As Boolean = False
                    Dim HA_PK As Boolean = False
                    Dim HA_PK_Plus As Boolean = False
                    Dim HA_ANL As Boolean = False
                    Dim HA_CRM As Boolean = False
                    Dim HA_CRM_Plus As Boolean = False
                    Dim HA_KH_Plus As Boolean = False
                    Dim HA_BIU As Boolean = False
                    Dim HA_SRW As Boolean = False
                    Dim HA_ST As Boolean = False

                    Dim HA_OBD As Boolean = False
                    Dim HA_KB As Boolean = False
                    Dim HA_KB_Plus As Boolean = False
                    Dim HA_HA_Plus As Boolean = False

                    For Each _Moduly_Pojedyncze As String In _WymaganeModuly

                        Select Case _Moduly_Pojedyncze
                            Case "KP"
                                HA_KP = True
                            Case "KH"
                                HA_KH = True
                            Case "ST"
                                HA_ST = True
                            Case "FA"
                                HA_FA = True
                            ' "MAG" and "HA" both set HA_MAG.
                            Case "MAG", "HA"
                                HA_MAG = True
                            Case "PK"
                                HA_PK = True
                            Case "PK+"
                                HA_PK_Plus = True
                            Case "ANL"
                                HA_ANL = True
                            Case "CRM"
                                HA_CRM = True
                            Case "CRM+"
                                HA_CRM_Plus = True
                            Case "KH+"
                                HA_KH_Plus = True
                            Case "DET"
                                HA_DET = True
                            Case "BIU"
                                HA_BIU = True
                            Case "SRW"
                                HA_SRW = True
                            Case "OBD"
                                HA_OBD = True

                            Case "KB"
                                HA_KB = True
                            Case "KB+"
                                HA_KB_Plus = True
                            Case "HA+"
                                HA_HA_Plus = True

                        End Select

                    Next

                    ' Each module flag is passed in this order after login, password and company;
                    ' a token such as "KH+" only has effect through HA_KH_Plus here.
                    JK_OPT_Login = JK_OPT_Application.Login(_Login, _Haslo, Serwer_Baza_Akronim, HA_KP, HA_KH, HA_KH_Plus, HA_ST, HA_FA, HA_MAG, HA_PK, HA_PK_Plus, HA_CRM, HA_ANL, HA_DET, HA_BIU, HA_SRW, HA_OBD, HA_KB, HA_KB_Plus, HA_HA_Plus, HA_CRM_Plus)
                Else
                    JK_OPT_Login = JK_OPT_Application.Login(_Login, _Haslo, Serwer_Baza_Akronim)

                End If
            Catch ex As Exception
                If IsNothing(ex.InnerException) = False Then
                    Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbCrLf & ex.Message & vbCrLf & ex.InnerException.Message)

                Else
                    Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbCrLf & ex.Message)

                End If
                JK_OPT_Login = JK_OPT_Application.Login(_Login, _Haslo, Serwer_Baza_Akronim)
            End Try


            ' A non-empty HASPErrorDesc makes the function return False even though Login
            ' returned; JK_OPT_Login is left set.
            If JK_OPT_Application.HASPErrorDesc.Trim <> "" Then
                Form_Status_Dodaj_Opis("#CHASPError (sprawdź w konfiguracji aplikacji ustawienia wymaganych modułów): " & JK_OPT_Application.HASPErrorDesc.Trim)
                Exit Function
            End If

            JK_CDN_LogowanieAutomatyczne = True
            Form_Status_Dodaj_Opis("Logowanie do Optimy poprawne.")

        Catch ex As Exception
            Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy! " & vbCrLf & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Clears the login, unlocks and releases the application object, then logs the logout. Errors
    ''' are ignored. JK_OPT_Nieokreslony is not cleared here.
    ''' </summary>
    Public Sub Wylogowanie()
        Try
            JK_OPT_Login = Nothing
            JK_OPT_Application.UnlockApp()
            JK_OPT_Application = Nothing

            Form_Status_Dodaj_Opis("Wylogowano z Optimy.")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the shared '!NIEOKREŚLONY!' contractor after overwriting NIP, name and address with
    ''' the given data. Every caller gets the same object, so fields not written in a call keep
    ''' earlier values. With _czy_Dodatkowe True, Ulica, KodPocztowy and Miasto stay as the last
    ''' call set them.
    ''' </summary>
    Public Function JK_OPT_Uzyj_KNT_Nieokreslony(ByVal _czy_Dodatkowe As Boolean, ByVal _Dodatkowe As String, _
                                                 ByVal _NIP As String, ByVal _Nazwa As String, _
                                                 ByVal _KodPocztowy As String, ByVal _Miasto As String, ByVal _Ulica As String)


        If IsNothing(JK_OPT_Nieokreslony) Then
            Dim JK_OPT_Sesja_Nieokreslony As Object = JK_OPT_Login.CreateSession()
            JK_OPT_Nieokreslony = JK_OPT_Sesja_Nieokreslony.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='!NIEOKREŚLONY!'")
        End If

        Dim _Temp As Object = JK_OPT_Nieokreslony
        ' The NIP is stripped of spaces and dashes: "123-456-78-90" becomes "1234567890".
        _Temp.NipE = _NIP.Replace(" ", "").Replace("-", "").Trim
        ' The name is cut into three 50-character slices by Mid. A 120-character name fills Nazwa1
        ' with 1–50, Nazwa2 with 51–100 and Nazwa3 with 101–120; anything past 150 is dropped, and
        ' unused slices get "".
        _Temp.Nazwa1 = Mid(_Nazwa.Trim, 1, 50)
        _Temp.Nazwa2 = Mid(_Nazwa.Trim, 51, 50)
        _Temp.Nazwa3 = Mid(_Nazwa.Trim, 101, 50)

        If _czy_Dodatkowe Then
            _Temp.Adres.Dodatkowe = _Dodatkowe.Trim
        Else
            _Temp.Adres.Ulica = _Ulica.Trim()
            _Temp.Adres.KodPocztowyZKreska = _KodPocztowy.Trim
            _Temp.Adres.Miasto = _Miasto.Trim
        End If
        Return _Temp

    End Function

    ''' <summary>
    ''' Creates a contractor whose Akronim and NIP are the normalized NIP, saves it and returns it
    ''' reloaded by code. It falls back to the shared undefined contractor when asked to, when the
    ''' NIP is empty, when SprawdzNIP returns 0, or when any step throws.
    ''' </summary>
    Public Function JK_OPT_Dodaj_KNT(ByVal _czy_Nieokreslony As Boolean, ByVal _czy_Dodatkowe As Boolean, ByVal _Dodatkowe As String, _
                                     ByVal _NIP As String, ByVal _Nazwa As String, _
                                     ByVal _KodPocztowy As String, ByVal _Miasto As String, ByVal _Ulica As String)


        Dim _Temp As CDNHeal.Kontrahent
        If _czy_Nieokreslony Then
            Form_Status_Dodaj_Opis("#PUżyję kontrahenta: !NIEOKREŚLONY!")
            _Temp = JK_OPT_Uzyj_KNT_Nieokreslony(_czy_Dodatkowe, _Dodatkowe, _NIP, _Nazwa, _KodPocztowy, _Miasto, _Ulica)
        Else
            Dim _Akronim As String = _NIP.Replace(" ", "").Replace("-", "").Trim
            If _Akronim <> "" Then
                Try
                    ' Each new contractor gets its own session, separate from the cached undefined
                    ' contractor's session and from JK_OPT_Sesja.
                    Dim JK_OPT_Sesja_Akronim As Object = JK_OPT_Login.CreateSession()
                    Dim _Kontrahenci = JK_OPT_Sesja_Akronim.CreateObject("CDN.Kontrahenci")

                    _Temp = _Kontrahenci.addNew

                    ' SprawdzNIP returning 0 rejects the NIP. _Akronim is cleared before the
                    ' fallback so the rejected value is not used further.
                    If _Temp.NumerNIP.SprawdzNIP("", _Akronim) = 0 Then
                        Form_Status_Dodaj_Opis("#PBłędny NIP: " & _Akronim & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!")
                        _Akronim = ""
                        _Temp = JK_OPT_Uzyj_KNT_Nieokreslony(_czy_Dodatkowe, _Dodatkowe, _NIP, _Nazwa, _KodPocztowy, _Miasto, _Ulica)

                    Else

                        _Temp.Akronim = _Akronim
                        _Temp.NipE = _Akronim
                        ' Finalny is set to 0 for contractors created here.
                        _Temp.Finalny = 0

                        _Temp.Nazwa1 = Mid(_Nazwa.Trim, 1, 50)
                        _Temp.Nazwa2 = Mid(_Nazwa.Trim, 51, 50)
                        _Temp.Nazwa3 = Mid(_Nazwa.Trim, 101, 50)
                        If _czy_Dodatkowe Then
                            _Temp.Adres.Dodatkowe = _Dodatkowe.Trim
                        Else
                            _Temp.Adres.Ulica = _Ulica.Trim
                            _Temp.Adres.KodPocztowyZKreska = _KodPocztowy.Trim
                            _Temp.Adres.Miasto = _Miasto.Trim

                        End If

                        JK_OPT_Sesja_Akronim.Save()
                        Form_Status_Dodaj_Opis("#PDodano kontrahenta: " & _Nazwa.Trim & " , NIP: " & _Akronim)

                        ' After Save the contractor is read back by its code, with single quotes
                        ' doubled so a code like "O'B" yields Knt_Kod='O''B'.
                        _Temp = JK_OPT_Sesja_Akronim.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='" & Replace(_Temp.Akronim, "'", "''") & "'")

                    End If

                Catch ex As Exception
                    Form_Status_Dodaj_Opis("#PBłąd dodawania kontrahenta: " & _Nazwa.Trim & " , NIP: " & _Akronim & "|Użyję kontrahenta: !NIEOKREŚLONY!")
                    _Temp = JK_OPT_Uzyj_KNT_Nieokreslony(_czy_Dodatkowe, _Dodatkowe, _NIP, _Nazwa, _KodPocztowy, _Miasto, _Ulica)

                End Try
            Else
                Form_Status_Dodaj_Opis("#PBłąd dodawania kontrahenta (brak NIP-u): " & _Nazwa.Trim & "|Użyję kontrahenta: !NIEOKREŚLONY!")
                _Temp = JK_OPT_Uzyj_KNT_Nieokreslony(_czy_Dodatkowe, _Dodatkowe, _NIP, _Nazwa, _KodPocztowy, _Miasto, _Ulica)

            End If

        End If
        Return _Temp
    End Function

    ''' <summary>
    ''' Builds or rewrites a WZ document from DGV_Pozycje_WZ1, or from DGV_Pozycje_WZ2 when
    ''' _Czy_WZ_Plac is set. It returns WZ.ID on success and -1 on any exception. Each call opens a
    ''' new session in JK_OPT_Sesja, replacing the previous one.
    ''' </summary>
    Public Function Dodaj_WZ(ByVal _Czy_WZ_Plac As Boolean, _
                             ByVal _Czy_Aktualizacja_Dok As Boolean, ByVal _Czy_Bufor As Boolean, ByVal _Czy_Paragon As Boolean)

        Form_Status_Dodaj_Opis("Modyfikuję dokument WZ " & IIf(_Czy_WZ_Plac, "PLAC", "") & " dla kontrahenta: " & IIf(Form1.Label_KNT_Nazwa.Text.Trim = "", "Paragon", Form1.Label_KNT_Nazwa.Text.Trim))

        Form1.TSL_Status.Text = "Modyfikuję dokument WZ " & IIf(_Czy_WZ_Plac, "PLAC", "")
        Form1.TS_Lewy.Refresh()
        My.Application.DoEvents()

        Try
            JK_OPT_Sesja = JK_OPT_Login.CreateSession()
            Dim WZ As CDNHlmn.DokumentHaMag

            If _Czy_Aktualizacja_Dok Then
                ' In update mode the document is loaded by WZ2_ID or WZ1_ID, so the matching field
                ' must hold an existing ID. At its initial -1 the lookup has no match.
                WZ = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").item("Trn_TrnID = " & IIf(_Czy_WZ_Plac, WZ2_ID, WZ1_ID))
            Else
                WZ = JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag").AddNew()

            End If

            ' The contractor ID is taken from the first element of Form1.Label_KNT_Nazwa.Tag.
            Dim Podmiot As CDNHeal.Kontrahent = JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_kntid= " & Form1.Label_KNT_Nazwa.Tag(0))
            WZ.Rodzaj = 306000
            WZ.TypDokumentu = 306

            ' The numbering definition is the active one whose symbol matches the chosen series,
            ' with quotes doubled; it is assigned through the document's Numerator.
            Dim Definicja = JK_OPT_Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Nieaktywna = 0 and DDf_Symbol='" & Replace(IIf(_Czy_WZ_Plac, _Magazyn2_Seria, _Magazyn_Seria), "'", "''") & "'")
            Dim Numerator As OP_KASBOLib.Numerator

            Numerator = WZ.Numerator
            Numerator.DefinicjaDokumentu = Definicja


            WZ.Podmiot = Podmiot
            ' Formatting Now to "yyyy-MM-dd" and parsing it back drops the time, so both dates
            ' fall at midnight of today.
            WZ.DataSprzedazy = CDate(Format(Now, "yyyy-MM-dd"))
            WZ.DataWys = CDate(Format(Now, "yyyy-MM-dd"))

            If _Czy_Aktualizacja_Dok Then
                Form_Status_Dodaj_Opis("Kasuję poprzednie pozycje...")

                Dim i As Integer
                ' The upper bound is read once, and index 0 is deleted that many times. With 3
                ' existing elements, Delete(0) runs three times and the list ends empty.
                For i = 1 To WZ.Elementy.Count
                    WZ.Elementy.Delete(0)
                Next
            End If


            ' TypNB is set to 2 while elements are added; its final value is assigned after the
            ' loop.
            WZ.TypNB = 2

            Dim _Element As CDNHlmn.ElementHaMag

            ' Rows are read by index from 0 to the grid's row count minus one. In demo mode the
            ' upper index is JK_MIN of that value and 5.
            For i As Integer = 0 To IIf(JK_Bibliotekax_4.Module_JK_Licencja._Czy_Wersja_Demo = True, JK_MIN(IIf(_Czy_WZ_Plac, Form1.DGV_Pozycje_WZ2.Rows.Count - 1, Form1.DGV_Pozycje_WZ1.Rows.Count - 1), 5), IIf(_Czy_WZ_Plac, Form1.DGV_Pozycje_WZ2.Rows.Count - 1, Form1.DGV_Pozycje_WZ1.Rows.Count - 1))
                Dim _Wiersz As DataGridViewRow

                If _Czy_WZ_Plac Then
                    _Wiersz = Form1.DGV_Pozycje_WZ2.Rows.Item(i)
                Else
                    _Wiersz = Form1.DGV_Pozycje_WZ1.Rows.Item(i)
                End If

                ' A row that fails is logged and its element removed; the other rows are still
                ' processed.
                _Element = Nothing
                Try
                    _Element = WZ.Elementy.AddNew()

                    Form_Status_Dodaj_Opis("Dodaję pozycję: " & _Wiersz.Cells.Item(IIf(_Czy_WZ_Plac, "DGV_Pozycje_WZ2_Kod", "DGV_Pozycje_WZ1_Kod")).Value.ToString)

                    _Element.TowarKod = _Wiersz.Cells.Item(IIf(_Czy_WZ_Plac, "DGV_Pozycje_WZ2_Kod", "DGV_Pozycje_WZ1_Kod")).Value.ToString
                    ' The unit is the text before the first '(': "kg(1000)" gives "kg".
                    _Element.JM = _Wiersz.Cells.Item(IIf(_Czy_WZ_Plac, "DGV_Pozycje_WZ2_JM", "DGV_Pozycje_WZ1_JM")).Value.ToString.Split("(")(0)
                    ' Dots are turned into commas before CType, so the conversion depends on the
                    ' current culture: "12.50" becomes "12,50", which reads as 12.5 only where
                    ' comma is the decimal separator.
                    _Element.CenaT = CType(_Wiersz.Cells.Item(IIf(_Czy_WZ_Plac, "DGV_Pozycje_WZ2_CenaPoRabacie", "DGV_Pozycje_WZ1_CenaPoRabacie")).Value.ToString.Replace(".", ","), Double)

                    _Element.IloscJM = CType(_Wiersz.Cells.Item(IIf(_Czy_WZ_Plac, "DGV_Pozycje_WZ2_Ilosc", "DGV_Pozycje_WZ1_Ilosc")).Value.ToString.Replace(".", ","), Double)
                Catch ex As Exception
                    oo()
                    ' _Element was set to Nothing before the Try, so if AddNew itself throws
                    ' nothing is deleted. Otherwise the last element, the one just added, is
                    ' removed.
                    If Not IsNothing(_Element) Then WZ.Elementy.Delete(WZ.Elementy.Count - 1)
                    Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message)

                End Try


            Next


            ' The final TypNB is 2 for a receipt and 1 otherwise, and ZmienionoNB is called only
            ' after all elements exist.
            WZ.TypNB = IIf(_Czy_Paragon, 2, 1)
            WZ.ZmienionoNB()

            ' Bufor is cleared only when _Czy_Bufor is False; otherwise the document keeps
            ' whatever Bufor state it had.
            If _Czy_Bufor = False Then
                WZ.Bufor = 0
            End If
            ' In demo mode the session is not saved, yet the ID and number are still read and the
            ' save message is still logged.
            If JK_Bibliotekax_4.Module_JK_Licencja._Czy_Wersja_Demo = False Then
                JK_OPT_Sesja.Save()
            Else
                Form_Status_Dodaj_Opis("#CWersja DEMO nie zapisuje dokumentów do bazy!")
            End If

            Dodaj_WZ = WZ.ID
            Form_Status_Dodaj_Opis("#ZZapisano dokument " & WZ.NumerPelny & " do bazy.")

        Catch ex As Exception
            Dodaj_WZ = -1

            If IsNothing(ex.InnerException) = False Then
                Form_Status_Dodaj_Opis("#CBłąd generowania zapisu! " & vbCrLf & ex.Message & vbCrLf & ex.InnerException.Message)
            Else
                Form_Status_Dodaj_Opis("#CBłąd generowania zapisu! " & vbCrLf & ex.Message)
            End If
        End Try

    End Function
    Public Function Dodaj_PA_FS()

    End Function

    ''' <summary>
    ''' Prints a document by ID with the report type and ID read from the registry: an FS key when
    ''' _Czy_Faktura is set, otherwise a WZ key. It returns what JK_OPT_Drukuj returns, or False if
    ''' it throws. The session is opened outside the Try, so a missing login throws to the caller.
    ''' </summary>
    Public Function Drukuj(ByVal pom_rDokument_ID As Integer, ByVal _Czy_WZ_Plac As Boolean, ByVal _Czy_Faktura As Boolean, ByVal _Czy_Gotowka As Boolean)

        Dim _Wydruk_Typ_ID As String()
        Dim Pom_Txt As String = ""


        If _Czy_Faktura Then
            Pom_Txt = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Typ i ID wydruku FS <0#1834>", False).ToString
        Else
            Pom_Txt = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Typ i ID wydruku WZ <0#1011>", False).ToString
        End If


        Dim OptimaParams As New ArrayList

        ' The registry value has the form "type#id". The first part compared with "0" gives the
        ' Boolean argument, and the second is the report ID. Without '#', reading index 1 throws
        ' inside the Try and the error is logged.
        _Wydruk_Typ_ID = Pom_Txt.Trim.Split("#")

        ' Each parameter is a two-element array of name and value, handed to the report unchanged.
        OptimaParams.Add(New String() {"CDN_APLIKACJA", My.Application.Info.AssemblyName & " ver. " & JK_Bibliotekax_4.Module_JK_Licencja._Licencja_Wersja & " " & My.Application.Info.Version.ToString})
        OptimaParams.Add(New Object() {"CDN_DATANAWYDRUKU", Now})

        ' The company address, NIP and name parameters are fixed example values; only the
        ' application name, date, operator, cash flag and document ID vary per call.
        OptimaParams.Add(New String() {"CDN_FMIASTO2", "00-001 Przykładowo"})
        OptimaParams.Add(New String() {"CDN_FNIPNR", "000-000-00-00"})
        OptimaParams.Add(New String() {"CDN_FNIPBEZKRESEK", "0000000000"})
        OptimaParams.Add(New String() {"CDN_FULICA2", "Przykładowa 1"})
        OptimaParams.Add(New String() {"CDN_FIRMA4", "Przykładowa Firma"})
        OptimaParams.Add(New String() {"CDN_FIRMA5", ""})
        OptimaParams.Add(New String() {"CDN_FIRMA6", ""})
        OptimaParams.Add(New String() {"CDN_NRKOPII", "0"})
        OptimaParams.Add(New String() {"CDN_OPERATOR", _Operator})
        OptimaParams.Add(New String() {"CDN_TYTULFAKTURYKRAJOWEJ", "Faktura VAT"})

        OptimaParams.Add(New Object() {"DRUKUJ ZAPŁACONO GOTÓWKĄ", _Czy_Gotowka})


        OptimaParams.Add(New Object() {"IDENTYFIKATOR", pom_rDokument_ID})
        Dim _czy_OK As Boolean = False

        JK_OPT_Sesja = JK_OPT_Login.CreateSession()
        Try

            ' The document ID is passed twice: as the TrN_TrNID filter and as the IDENTYFIKATOR
            ' parameter.
            _czy_OK = JK_Wydruk_Opt.JK_DrukujOPT_Module.JK_OPT_Drukuj(JK_OPT_Sesja, _Wydruk_Typ_ID(0) = "0", _Wydruk_Typ_ID(1), "TrN_TrNID=" & pom_rDokument_ID, OptimaParams)

        Catch ex As Exception
            If IsNothing(ex.InnerException) = False Then
                Form_Status_Dodaj_Opis("#CBłąd generowania wydruku: " & vbCrLf & ex.Message & vbCrLf & ex.InnerException.Message)

            Else
                Form_Status_Dodaj_Opis("#CBłąd generowania wydruku: " & vbCrLf & ex.Message)
            End If
        End Try

        oo()
        Return _czy_OK

    End Function

End Module
