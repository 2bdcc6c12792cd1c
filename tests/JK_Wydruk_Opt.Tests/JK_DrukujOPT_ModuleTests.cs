/*
 * Tests the module's two print calls, to the ERP print folder and to a PDF, through one shared ERP
 * session. Each test first saves a new WZ document with one item line. It then prints report 1011
 * for that document and reads back the single file the call wrote, checking the format source,
 * filters, item line and print variables in its text. The error cases check instead the status
 * window's error count and last message.
 */
using System;
using System.Collections;
using System.Configuration;
using System.IO;
using System.Linq;
using CDNBase;
using CDNHlmn;
using JK_Bibliotekax_4;
using JK_Wydruk_Opt;
using Xunit;

// Through the ERP stand-in (database stand-in from tools/db.sh; the error path shows the status window, so DISPLAY).
public class JK_DrukujOPT_ModuleTests
{
    /// <summary>
    /// The session is opened once in the static initializer, and every test's documents and prints
    /// go through it.
    /// </summary>
    static readonly AdoSessionClass Sesja = new ApplicationClass().Login("ADMIN", "", "DEMO").CreateSession();

    static DokumentHaMag NowaWZ()
    {
        DokumentHaMag wz = ((DokumentyHaMag)Sesja.CreateObject("CDN.DokumentyHaMag")).AddNew();
        // One line of 2 IGLAKI_CYPRYS at 50 is what the print shows as "2 | szt | 50,00". Save
        // gives the document the ID the filters use.
        wz.TypDokumentu = 306;
        wz.Numerator.DefinicjaDokumentu = ((CDNHeal.DefinicjeDokumentowClass)Sesja.CreateObject("CDN.DefinicjeDokumentow")).Item("DDf_Symbol='WZ'");
        var element = (ElementHaMag)wz.Elementy.AddNew();
        element.TowarKod = "IGLAKI_CYPRYS";
        element.CenaT = 50;
        element.IloscJM = 2;
        Sesja.Save();
        return wz;
    }

    static readonly string Pdf = Path.Combine(Path.GetTempPath(), "JK_DrukujOPT_wydruk.pdf");

    // The print file the call writes: into the ERP's print folder, or the PDF file it names.
    static string Wydruk(Func<bool> drukuj)
    {
        string folder = ConfigurationManager.AppSettings["ERP.Wydruki"];
        if (string.IsNullOrWhiteSpace(folder)) folder = Path.Combine(Path.GetTempPath(), "ERP.Wydruki");
        // Files already in the folder are listed first, so the Except keeps only what this call
        // writes.
        var przed = Directory.Exists(folder) ? Directory.GetFiles(folder) : new string[0];
        // Removes a PDF left by an earlier test; File.Delete does not throw when the file is
        // absent.
        File.Delete(Pdf);
        Assert.True(drukuj());
        // Assert.Single fails when the call wrote no file, or more than one, such as a folder file
        // and the PDF together.
        return File.ReadAllText(Assert.Single(Directory.GetFiles(folder).Except(przed).Concat(new[] { Pdf }.Where(File.Exists))));
    }

    static bool Drukuj(bool doPdf, bool standardowy, int raport, string filtr, ArrayList zmienne) => doPdf
        ? JK_DrukujOPT_Module.JK_OPT_Drukuj_Do_PDF(Sesja, standardowy, raport, filtr, Pdf, zmienne)
        : JK_DrukujOPT_Module.JK_OPT_Drukuj(Sesja, standardowy, raport, filtr, zmienne);

    [Theory]
    [InlineData(false, true, "format standardowy (ZrodloID 0), ID 1011")]
    [InlineData(false, false, "format własny (ZrodloID 1), ID 1011")]
    [InlineData(true, true, "format standardowy (ZrodloID 0), ID 1011")]
    [InlineData(true, false, "format własny (ZrodloID 1), ID 1011")]
    public void Drukuje_dokument_formatem_ze_zrodla_i_zmiennymi(bool doPdf, bool standardowy, string format)
    {
        DokumentHaMag wz = NowaWZ();
        // Each variable is a name and value pair; the value need not be a string, as the int ID
        // shows.
        var zmienne = new ArrayList { new[] { "CDN_OPERATOR", "ADMIN" }, new object[] { "IDENTYFIKATOR", wz.ID } };

        string wydruk = Wydruk(() => Drukuj(doPdf, standardowy, 1011, "TrN_TrNID=" + wz.ID, zmienne));

        // The PDF must exist only for the PDF call; folder printing must not create it.
        Assert.Equal(doPdf, File.Exists(Pdf));
        Assert.Contains(format, wydruk);
        Assert.Contains("Dokument: " + wz.NumerPelny + " (ID " + wz.ID + ",", wydruk);
        Assert.Contains("1 | IGLAKI_CYPRYS | Cyprys Leylanda 80 cm | 2 | szt | 50,00", wydruk);
        Assert.Contains("CDN_OPERATOR = ADMIN", wydruk);
        Assert.Contains("IDENTYFIKATOR = " + wz.ID, wydruk);
    }

    [Fact]
    public void Pusty_filtr_zostawia_filtr_formatu_a_inny_idzie_do_TPS_i_SQL()
    {
        DokumentHaMag wz = NowaWZ();
        // Item with an empty filter gives the document whose ID a blank filter's print must show.
        int pierwszy = ((DokumentyHaMag)Sesja.CreateObject("CDN.DokumentyHaMag")).Item("").ID;

        string pusty = Wydruk(() => Drukuj(false, true, 1011, "  ", null));
        string podany = Wydruk(() => Drukuj(false, true, 1011, "trn_trnid = " + wz.ID, null));

        // Removing \r lets the \n match either line ending. The \n also keeps ID 1 from matching a
        // printed "TrN_TrNID=12".
        Assert.Contains("Filtr TPS: TrN_TrNID=" + pierwszy + "\n", pusty.Replace("\r", ""));
        Assert.Contains("Filtr SQL: TrN_TrNID=" + pierwszy + "\n", pusty.Replace("\r", ""));
        // A given filter reaches both TPS and SQL exactly as passed, with its case and spaces
        // kept.
        Assert.Contains("Filtr TPS: trn_trnid = " + wz.ID, podany);
        Assert.Contains("Filtr SQL: trn_trnid = " + wz.ID, podany);
    }

    [Fact]
    public void Powtorzona_zmienna_zostawia_ostatnia_wartosc()
    {
        DokumentHaMag wz = NowaWZ();
        // The same name comes twice, first with 0 and then with 1.
        var zmienne = new ArrayList { new[] { "CDN_NRKOPII", "0" }, new[] { "CDN_NRKOPII", "1" } };

        string wydruk = Wydruk(() => Drukuj(true, true, 1011, "TrN_TrNID=" + wz.ID, zmienne));

        Assert.Contains("CDN_NRKOPII = 1", wydruk);
        Assert.DoesNotContain("CDN_NRKOPII = 0", wydruk);
    }

    [Theory]
    [InlineData(false, "TrN_TrNID=999999", "Błąd => JK_OPT_Drukuj => ")]
    [InlineData(true, "TrN_TrNID=999999", "Błąd => JK_OPT_Drukuj_Do_PDF => ")]
    [InlineData(true, null, "Błąd => JK_OPT_Drukuj_Do_PDF => ")]
    public void Blad_zwraca_false_i_wpisuje_opis_do_okna_statusu(bool doPdf, string filtr, string opis)
    {
        try
        {
            Assert.False(Drukuj(doPdf, true, 1011, filtr, null));
            // Exactly one error is counted, and the last message starts with the failing call's
            // name. A null filter also fails the PDF call.
            Assert.Equal(1, Module_Form_Status.Form_Status_Bledow);
            Assert.StartsWith(opis, Module_Form_Status._Bledy_Ostatni_Komunikat);
        }
        finally
        {
            // Closes the status window even when an assertion above fails.
            Module_Form_Status.Form_Status_Zamknij_Okno();
        }
    }
}
