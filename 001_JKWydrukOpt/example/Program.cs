/*
 * Runs the print module against a live session. It builds and saves a document, then hands the
 * document's ID to JK_DrukujOPT_Module twice: once as the TrN_TrNID filter and once as the
 * IDENTYFIKATOR print variable. Pokaz shows what each print leaves in the print folder by taking
 * the folder's file list before the print and listing only the names that appear after it. The
 * last call uses a filter for an ID no document is expected to have, reads Module_Form_Status
 * afterwards, then closes its window.
 */
using System;
using System.Collections;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Text;
using JK_Bibliotekax_4;

namespace JK_Wydruk_Opt.Example
{
    /// <summary>
    /// Logs in to the ERP (stand-in: the licence refusal is shown, the session still works), saves
    /// a WZ with two elements, prints it with a built-in format and with a custom one, and shows
    /// each print file; then asks for a document that does not exist.
    /// </summary>
    public static class Program
    {
        [STAThread]
        public static void Main()
        {
            // UTF8Encoding(false) writes no byte order mark, so the Polish letters in the output
            // come through without a stray marker at the start.
            Console.OutputEncoding = new UTF8Encoding(false);
            var aplikacja = new CDNBase.ApplicationClass();
            CDNBase.AdoSessionClass sesja = aplikacja.Login("ADMIN", "", "DEMO", MAG: true, KB: true).CreateSession();
            // HASPErrorDesc is read after Login because Login is where it gets its text.
            Console.WriteLine("Logowanie, HASPErrorDesc: " + aplikacja.HASPErrorDesc);

            // CreateObject returns a plain object, so the collection is cast to its type before
            // AddNew gives the new document.
            var wz = ((CDNHlmn.DokumentyHaMag)sesja.CreateObject("CDN.DokumentyHaMag")).AddNew();
            wz.Rodzaj = 306000;
            wz.TypDokumentu = 306;
            wz.Numerator.DefinicjaDokumentu = ((CDNHeal.DefinicjeDokumentowClass)sesja.CreateObject("CDN.DefinicjeDokumentow")).Item("DDf_Symbol='WZ'");
            wz.Podmiot = ((CDNHeal.KontrahenciClass)sesja.CreateObject("CDN.Kontrahenci")).Item("Knt_Kod='OGRODEX'");
            wz.TypNB = 2;
            // Each tuple is (item code, quantity, unit price), giving two elements with quantities
            // 2 and 1.
            foreach (var (kod, ilosc, cena) in new[] { ("IGLAKI_CYPRYS", 2.0, 54.00), ("NARZ_SEKATOR", 1.0, 49.20) })
            {
                var element = (CDNHlmn.ElementHaMag)wz.Elementy.AddNew();
                element.TowarKod = kod;
                element.CenaT = cena;
                element.IloscJM = ilosc;
            }
            // Save commits the session before the print calls, which find the document by its ID.
            sesja.Save();
            Console.WriteLine("Zapisano dokument " + wz.NumerPelny + " (ID " + wz.ID + ")");

            // Print variables are name/value pairs; the second is an object array because the
            // document ID is not a string.
            var zmienne = new ArrayList { new[] { "CDN_OPERATOR", "ADMIN" }, new object[] { "IDENTYFIKATOR", wz.ID } };
            // The print is passed as a lambda so that Pokaz can list the print folder before the
            // call runs.
            Pokaz("JK_OPT_Drukuj (format standardowy 1011)", () => JK_DrukujOPT_Module.JK_OPT_Drukuj(sesja, true, 1011, "TrN_TrNID=" + wz.ID, zmienne));
            Pokaz("JK_OPT_Drukuj_Do_PDF (format własny 7)", () => JK_DrukujOPT_Module.JK_OPT_Drukuj_Do_PDF(sesja, false, 7, "TrN_TrNID=" + wz.ID, "WZ.pdf", zmienne));
            // The PDF path is relative, so the file is looked for in the current directory and
            // shown apart from Pokaz's listing.
            Console.WriteLine(Path.GetFullPath("WZ.pdf"));
            Console.WriteLine(File.ReadAllText("WZ.pdf"));

            // Null variables and a filter for ID 999999, which the example treats as absent, show
            // the failure path: the result, the status window's error count and its last message
            // are printed.
            bool wynik = JK_DrukujOPT_Module.JK_OPT_Drukuj(sesja, true, 1011, "TrN_TrNID=999999", null);
            Console.WriteLine("== Dokument, którego nie ma: wynik " + wynik + ", okno statusu (błędów: " + Module_Form_Status.Form_Status_Bledow + "): " + Module_Form_Status._Bledy_Ostatni_Komunikat);
            Module_Form_Status.Form_Status_Zamknij_Okno();
        }

        /// <summary>Runs a print and shows the file it wrote into the ERP's print folder.</summary>
        static void Pokaz(string tytul, Func<bool> drukuj)
        {
            // The print folder comes from the ERP.Wydruki app setting; a missing or blank value
            // falls back to an ERP.Wydruki folder under the temp path.
            string folder = ConfigurationManager.AppSettings["ERP.Wydruki"];
            if (string.IsNullOrWhiteSpace(folder)) folder = Path.Combine(Path.GetTempPath(), "ERP.Wydruki");
            // When the folder does not exist yet the snapshot is empty, so every file found after
            // the print counts as new.
            var przed = Directory.Exists(folder) ? Directory.GetFiles(folder) : new string[0];
            bool wynik = drukuj();
            Console.WriteLine("== " + tytul + ": wynik " + wynik);
            // Except compares full paths, so only files with new names are listed; a print that
            // overwrites an existing file of the same name shows nothing here.
            foreach (string plik in Directory.GetFiles(folder).Except(przed))
            {
                Console.WriteLine(plik);
                Console.WriteLine(File.ReadAllText(plik));
            }
        }
    }
}
