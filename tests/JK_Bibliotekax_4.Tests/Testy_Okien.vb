'Okno statusu i okno komunikatu
Public Class Testy_Okien

    'Jak Form1.Zaplata / Form1.Przyciski: #C - błąd, #P - ostrzeżenie, #Z - sukces; zamknięcie okna zeruje liczniki i ostatni błąd
    <Fact>
    Sub Okno_Statusu_Liczy_Bledy_I_Ostrzezenia_I_Zeruje_Je_Przy_Zamknieciu()
        W_Watku_UI(Sub()
                       ' Closing first resets the counters and the last error, so the counts below
                       ' do not depend on earlier tests.
                       Form_Status_Zamknij_Okno()
                       ' Text without a # prefix counts as neither an error nor a warning.
                       Form_Status_Dodaj_Opis("Drukowanie dokumentu WZ...")
                       Form_Status_Dodaj_Opis("#PPomijam wydruk dokumentu WZ.")
                       Form_Status_Dodaj_Opis("#CBłąd: pierwszy")
                       Form_Status_Dodaj_Opis("#CBłąd: drugi")
                       ' #Z counts as neither, so the totals stay at 2 errors (#C) and 1 warning
                       ' (#P).
                       Form_Status_Dodaj_Opis("#ZZapisano dokument WZ/1 do bazy.")
                       Assert.Equal(2, Form_Status_Bledow)
                       Assert.Equal(1, Form_Status_Ostrzerzen)
                       ' The last #C entry wins, stored without its prefix.
                       Assert.Equal("Błąd: drugi", _Bledy_Ostatni_Komunikat)
                       Dim _Tekst As String = _Form_Status.RTB_Opis.Text
                       Assert.Contains("Pomijam wydruk dokumentu WZ.", _Tekst)
                       ' None of the prefixes reach the displayed text.
                       Assert.DoesNotContain("#", _Tekst)
                       Assert.True(_Form_Status.Visible)

                       ' The reference is kept so the closed window can still be checked for
                       ' disposal.
                       Dim _Okno As Form_Status = _Form_Status
                       Form_Status_Zamknij_Okno()
                       Assert.True(_Okno.IsDisposed)
                       ' Closing zeroes both counters.
                       Assert.Equal({0, 0}, {Form_Status_Bledow, Form_Status_Ostrzerzen})
                       Assert.Equal("", _Bledy_Ostatni_Komunikat)
                   End Sub)
    End Sub

    'Jak Form1.Klawisze_WZ: pierwszy przycisk daje OK, drugi Cancel; '|' łamie wiersz
    <Fact>
    Sub JK_Komunikat_Pierwszy_Przycisk_OK_Drugi_Cancel()
        W_Watku_UI(Sub()
                       Dim _Tekst As String = ""
                       ' Pass 1 clicks the first button and pass 2 clicks the second, each on a
                       ' new message window.
                       For Each _Przycisk As Integer In {1, 2}
                           ' Z_Odpowiedzia returns whatever JK_Komunikat returns after the step
                           ' has clicked a button.
                           Dim _Wynik As DialogResult = Z_Odpowiedzia(Of DialogResult)(Function() JK_Komunikat(_Tlo.Zolte, _Ikona.Pytanie_czy_na_pewno, "", "||Czy przeliczyć wartości po zmianie Kontrahenta?",
                                                                           "Tak, przelicz", _Button_Ikona.Boczna_zielona_OK, "Nie, pozostaw bez zmian", _Button_Ikona.Boczna_zielona_OK, True, -1, DialogResult.OK),
                                                          Sub(f As Form_Komunikat)
                                                              ' Both passes show the same text, so keeping the
                                                              ' last one is enough.
                                                              _Tekst = f.Label_Tekst.Text
                                                              If _Przycisk = 1 Then f.Button_1.PerformClick() Else f.Button_2.PerformClick()
                                                          End Sub)
                           Assert.Equal(If(_Przycisk = 1, DialogResult.OK, DialogResult.Cancel), _Wynik)
                       Next
                       ' Each '|' became a vbCrLf, so "||" at the start gives two line breaks.
                       Assert.Equal(vbCrLf & vbCrLf & "Czy przeliczyć wartości po zmianie Kontrahenta?", _Tekst)
                   End Sub)
    End Sub

End Class
