' Sets up the main form. The constructor runs the designer setup and attaches mouse enter and
' leave handlers. It then registers the form's extra parameters as label and default pairs,
' registers the permission parameters for each operator, sets two flags and calls
' Ustal_Connection. If the form's Tag is False after that call, End stops the application;
' otherwise the password-change menu item is shown.
Imports System, System.Net, System.ComponentModel, System.Data.OleDb, Microsoft.VisualBasic
Imports JK_Bibliotekax_4.JK_Module1, JK_Bibliotekax_4.Module_TCP_Nexo, JK_Bibliotekax_4.Module_JK_Tabele, JK_Bibliotekax_4.JK_Opt_NEXO_Module, JK_Bibliotekax_4.Module_JK_Opt_Detal_Pomoc

Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports IOP_KASBOLib
Imports System.Net.Sockets

Partial Public Class Form1

    Inherits JK_Bibliotekax_4.Form_Pusta
    Sub New()

        ' Ta wywołanie jest wymagane przez konstruktor Windows Form Designer.
        InitializeComponent()


        ' This is called only after InitializeComponent, so the form's designer controls already
        ' exist when it runs.
        JK_Dodaj_Handler_MouseEnter_Leave(Me)


        ' Definicja parametrów formularza
        DGV_Par_Dodatkowe = New ArrayList
        ' Each entry is a two-element string array holding the parameter's label, then its default
        ' value as text, so numbers such as "30" and "188" and Tak/Nie choices are all stored as
        ' strings.
        DGV_Par_Dodatkowe.Add({"Czy wyświetlać WZ2 - Plac <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Procentowa wielkość WZ2", "30"})
        DGV_Par_Dodatkowe.Add({"Klawisze ikona - id atrybutu dla towaru", "49"})
        DGV_Par_Dodatkowe.Add({"Klawisze ikona - id atrybutu dla grupy", "53"})
        DGV_Par_Dodatkowe.Add({"Id atrybutu dla grupy wskazujący czy pomijać grupę wraz z podgrupami", "52"})
        DGV_Par_Dodatkowe.Add({"Numer ceny do wyświetlenia", "1"})
        DGV_Par_Dodatkowe.Add({"Numer ID magazynu 1", "1"})
        DGV_Par_Dodatkowe.Add({"Symbol WZ magazynu 1", "WZ"})
        DGV_Par_Dodatkowe.Add({"Numer ID magazynu 2 plac", "1"})
        DGV_Par_Dodatkowe.Add({"Symbol WZ magazynu 2 plac", "WZP"})
        DGV_Par_Dodatkowe.Add({"Pokazuj 1 - Kod / 2 - EAN", "1"})
        ' A key value is either a product code, such as "IGLAKI_CYPRYS" on key 4, or a group
        ' reference written as #G_ followed by the group ID, such as "#G_14" on key 1.
        DGV_Par_Dodatkowe.Add({"Klawisz 1 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "#G_14"})

        DGV_Par_Dodatkowe.Add({"Klawisz 2 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "#G_13"})
        DGV_Par_Dodatkowe.Add({"Klawisz 3 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Klawisz 4 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "IGLAKI_CYPRYS"})
        DGV_Par_Dodatkowe.Add({"Klawisz 5 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Klawisz 6 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Klawisz 7 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Klawisz 8 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Klawisz 9 - Kod towaru / ID grupy(#G_14) (##### - ukryj klawisz)", "####"})
        DGV_Par_Dodatkowe.Add({"Pokaż przyciski dodaj towar - INS <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add({"Przyciski Grup Wielkość Dynamiczna <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add({"Przyciski Grup Wielkość Początkowa Szerokość", "188"})
        DGV_Par_Dodatkowe.Add({"Przyciski Grup Wielkość Początkowa Wysokość", "42"})
        DGV_Par_Dodatkowe.Add({"Przyciski Grup Zawartość <T - tekst / F - foto / TF - tekst + foto", "TF"})
        DGV_Par_Dodatkowe.Add({"Przyciski Grup Położenie Tekstu <P - tekst po prawej / D - tekst na dole", "D"})
        DGV_Par_Dodatkowe.Add({"Przyciski Szybkie Kody Zawartość <T - tekst / F - foto / TF - tekst + foto", "TF"})
        DGV_Par_Dodatkowe.Add({"Przyciski Szybkie Kody Położenie Tekstu <P - tekst po prawej / D - tekst na dole", "D"})
        ' Each print setting packs two values into one string separated by #, so "0#1834" holds
        ' type 0 and ID 1834.
        DGV_Par_Dodatkowe.Add({"Typ i ID wydruku FS <0#1834>", "0#1834"})
        DGV_Par_Dodatkowe.Add({"Typ i ID wydruku WZ <0#1011>", "0#1011"})
        DGV_Par_Dodatkowe.Add({"Czy pokazać kolumnę Cena netto <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Czy pokazać kolumnę Cena brutto <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Czy pokazać kolumnę % rabatu <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Czy pokazać kolumnę Cena brutto po rabacie <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Kod wywołania trybu menadżera", "##"})

        ' UPRAWNIENIE TRYBU MENADŻERA
        Operatorzy_Parametry.Add("Uprawnienie do zmiany ceny <0 - brak; 1 - pracownk; 2 - kierownik>")
        ' These entries are labels only, with no defaults. Each permission takes 0, 1 or 2 as its
        ' label lists, and the PIN entry stays empty for an operator without manager permission.
        Operatorzy_Parametry.Add("Uprawnienie do zmiany rabatu <0 - brak; 1 - pracownk; 2 - kierownik>")
        Operatorzy_Parametry.Add("Uprawnienie do kasowania pozycji <0 - brak; 1 - pracownk; 2 - kierownik>")
        Operatorzy_Parametry.Add("Uprawnienie do rabatu dokumentu <0 - brak; 1 - pracownk; 2 - kierownik>")
        Operatorzy_Parametry.Add("Podaj PIN dla uprawnienia menadżera (brak uprawnienia - puste)")
        Operatorzy_Parametry.Add("Czy operator jest administratorem <Tak / Nie>")


        ' Both flags are set before Ustal_Connection, so their values are already in effect when
        ' that call runs.
        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = False

        Ustal_Connection(Me, True)

        ' The Tag check runs only after the connection step. End stops the whole process at once,
        ' so the form is never shown and the rest of the constructor never runs.
        If Me.Tag = False Then

            End

        End If

        ' This line is reached only when Tag was not False.
        TSMI_ZmianaHasla.Visible = True

    End Sub

End Class
