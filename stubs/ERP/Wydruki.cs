// Stand-in for the ERP's print engine (Optima.Common.Logic.Wydruki.WydrFormat, ProgId
// CDN.WydrFormat) and its fiscal printer, written from what 001_JKWydrukOpt and 003_JKOPTDetal
// call. What would be printed (format source and ID, filter, documents with their elements and
// payments, dynamic variables) or fiscalized is written as a UTF-8 text file into the folder
// named by appSettings "ERP.Wydruki" (default: <temp>/ERP.Wydruki); a print to the PDF device
// writes that text to the file it names (no PDF renderer here).
using System;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using CDNBase;
using CDNHeal;
using CDNHlmn;
using CDNLib;
using OP_KASBOLib;

namespace Optima.Common.Logic.Wydruki
{
    [ProgId("CDN.WydrFormat")]
    public class WydrFormat
    {
        readonly AdoSessionClass sesja;
        bool wczytany;

        public WydrFormat() { }
        internal WydrFormat(AdoSessionClass sesja) { this.sesja = sesja; }

        /// <summary>The object the print is started for (a document: its filter is the format's own).</summary>
        public object OptimaObjectTypeInfo { get; set; }
        /// <summary>0: built-in (standard) format, 1: custom format.</summary>
        public int ZrodloID { get; set; }
        public int ID { get; set; }
        public string FiltrTPS { get; set; } = "";
        public string FiltrSQL { get; set; } = "";
        public string Sortowanie { get; set; } = "";
        public int IloscKopii { get; set; } = 1;
        /// <summary>1: printer, 2: PDF file NazwaPliku.</summary>
        public int Urzadzenie { get; set; }
        public string NazwaPliku { get; set; } = "";

        /// <summary>
        /// Loads the format ZrodloID/ID; its filter is that of the object it is started for
        /// ("TrN_TrNID=" of a document, blank for none).
        /// </summary>
        public void WczytajDane()
        {
            if (ZrodloID != 0 && ZrodloID != 1) throw new COMException("Nieznane źródło wydruku: " + ZrodloID);
            if (ID <= 0) throw new COMException("Nie znaleziono wydruku o ID " + ID);
            FiltrTPS = OptimaObjectTypeInfo is DokumentHaMagClass d ? "TrN_TrNID=" + d.ID : "";
            FiltrSQL = FiltrTPS;
            wczytany = true;
        }

        /// <summary>Prints the documents of FiltrSQL with the dynamic variables of Opcje (CDNLib.Dictionary of CDN.ZmiennaDyn).</summary>
        public void Wykonaj(object Opcje)
        {
            if (!wczytany) throw new COMException("Format wydruku nie został wczytany (WczytajDane).");
            var dokumenty = sesja != null
                ? sesja.Widoczne(FiltrSQL).ToList()
                : BazaDokumentow.Zatwierdzone().Where(FiltrDokumentow.Warunek(FiltrSQL)).OrderBy(x => x.ID).ToList();
            if (dokumenty.Count == 0) throw new COMException("Brak dokumentów do wydruku dla filtra: " + FiltrSQL);

            var w = new StringBuilder();
            w.AppendLine("Wydruk: format " + (ZrodloID == 0 ? "standardowy" : "własny") + " (ZrodloID " + ZrodloID + "), ID " + ID);
            w.AppendLine("Filtr TPS: " + FiltrTPS);
            w.AppendLine("Filtr SQL: " + FiltrSQL);
            w.AppendLine("Sortowanie: " + Sortowanie);
            w.AppendLine("Urządzenie: " + Urzadzenie + ", kopii: " + IloscKopii);
            w.AppendLine("Zmienne dynamiczne:");
            if (Opcje is DictionaryClass slownik)
                foreach (var p in slownik.Pozycje)
                    w.AppendLine("  " + p.Key + " = " + (p.Value is ZmiennaDynClass z ? z.Wartosc : p.Value));
            for (int kopia = 1; kopia <= IloscKopii; kopia++)
                foreach (DokumentHaMagClass d in dokumenty)
                {
                    w.AppendLine(new string('-', 60));
                    Wydruk.Dokument(w, d);
                }
            if (Urzadzenie == 2) File.WriteAllText(NazwaPliku, w.ToString(), new UTF8Encoding(false));
            else Wydruk.Zapisz("Wydruk", w.ToString());
        }
    }

    /// <summary>The text of a print or receipt and the folder it goes to.</summary>
    internal static class Wydruk
    {
        static int licznik;

        internal static string Folder()
        {
            string f = ConfigurationManager.AppSettings["ERP.Wydruki"];
            return string.IsNullOrWhiteSpace(f) ? Path.Combine(Path.GetTempPath(), "ERP.Wydruki") : f;
        }

        internal static string Zapisz(string rodzaj, string tekst)
        {
            string folder = Folder();
            Directory.CreateDirectory(folder);
            string plik = Path.Combine(folder, rodzaj + "_" + DateTime.Now.ToString("yyyyMMdd_HHmmss_fff") + "_" + Interlocked.Increment(ref licznik) + ".txt");
            File.WriteAllText(plik, tekst, new UTF8Encoding(false));
            return plik;
        }

        static string Kwota(decimal k) => k.ToString("0.00");

        internal static void Dokument(StringBuilder w, DokumentHaMagClass d)
        {
            w.AppendLine("Dokument: " + d.NumerPelny + " (ID " + d.ID + ", typ " + d.TypDokumentu + ", rodzaj " + d.Rodzaj + ", " + (d.Bufor != 0 ? "w buforze" : "zatwierdzony") + ")");
            w.AppendLine("Data wystawienia: " + d.DataWys.ToString("yyyy-MM-dd") + ", data sprzedaży: " + d.DataSprzedazy.ToString("yyyy-MM-dd"));
            w.AppendLine("Nabywca: " + ((d.Podmiot as KontrahentClass)?.Opis() ?? ""));
            w.AppendLine("Odbiorca: " + ((d.Odbiorca as KontrahentClass)?.Opis() ?? ""));
            if (d.Zrodla.Count > 0) w.AppendLine("Dokumenty źródłowe (ID): " + string.Join(", ", d.Zrodla));
            w.AppendLine("Liczony od cen: " + (d.TypNB == 2 ? "brutto" : "netto"));
            w.AppendLine("Lp | Kod | Nazwa | Ilość | JM | Cena | VAT % | Netto | Brutto");
            int lp = 0;
            foreach (ElementHaMagClass e in d.Pozycje)
                w.AppendLine(++lp + " | " + e.TowarKod + " | " + e.TowarNazwa + " | " + e.IloscJM + " | " + e.JM + " | " + Kwota((decimal)e.CenaT)
                    + " | " + e.Stawka.ToString("0.##") + " | " + Kwota(e.WartoscNetto) + " | " + Kwota(e.WartoscBrutto));
            w.AppendLine("Razem netto: " + Kwota(d.RazemNetto) + ", VAT: " + Kwota(d.RazemBrutto - d.RazemNetto) + ", brutto: " + Kwota(d.RazemBrutto));
            Platnosci(w, d);
        }

        static void Platnosci(StringBuilder w, DokumentHaMagClass d)
        {
            w.AppendLine("Forma płatności: " + ((d.FormaPlatnosci as FormaPlatnosciClass)?.Nazwa ?? ""));
            foreach (var p in d.PlatnoscDokumentu.Kwoty(d.RazemBrutto))
                w.AppendLine("  Płatność: " + ((p.Key.FormaPlatnosci as FormaPlatnosciClass)?.Nazwa ?? "") + ", rachunek " + ((p.Key.Rachunek as RachunekClass)?.Akronim ?? "")
                    + ", " + ((p.Key.DefinicjaDokumentu as DefinicjaDokumentuClass)?.Symbol ?? "") + ": " + Kwota(p.Value));
            foreach (ZapisKBClass z in d.PlatnoscDokumentu.ZapisyKB.Lista)
                w.AppendLine("  Zapis KB: rachunek " + ((z.Rachunek as RachunekClass)?.Akronim ?? "") + ", " + ((z.DefinicjaDokumentu as DefinicjaDokumentuClass)?.Symbol ?? "") + ": " + Kwota(z.Kwota));
        }

        internal static string Paragon(DokumentHaMagClass d)
        {
            var w = new StringBuilder();
            w.AppendLine("PARAGON FISKALNY " + d.NumerPelny + " (ID " + d.ID + ")  " + DateTime.Now.ToString("yyyy-MM-dd HH:mm"));
            w.AppendLine("Nabywca: " + ((d.Podmiot as KontrahentClass)?.Opis() ?? ""));
            foreach (ElementHaMagClass e in d.Pozycje)
                w.AppendLine(e.TowarNazwa + "  " + e.IloscJM + " " + e.JM + " x " + Kwota(e.CenaBrutto) + " = " + Kwota(e.WartoscBrutto) + "  (VAT " + e.Stawka.ToString("0.##") + "%)");
            w.AppendLine("SUMA PLN: " + Kwota(d.RazemBrutto) + "  w tym VAT: " + Kwota(d.RazemBrutto - d.RazemNetto));
            Platnosci(w, d);
            return w.ToString();
        }
    }
}
