// Stand-in for the ERP's COM library CDNHeal (customers, document definitions, payment forms),
// written from what 003_JKOPTDetal calls. The collections read the company database's tables
// cdn.Kontrahenci, cdn.DokDefinicje and cdn.FormyPlatnosci; Item takes the ERP's SQL filter.
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;
using CDNBase;

namespace CDNHeal
{
    public interface Kontrahent
    {
        string Akronim { get; set; }
        string Nazwa1 { get; set; }
        string Nazwa2 { get; set; }
        string Nazwa3 { get; set; }
        string NipE { get; set; }
        int Finalny { get; set; }
        AdresClass Adres { get; }
        NumerNIPClass NumerNIP { get; }
    }

    public class KontrahentClass : Kontrahent
    {
        public KontrahentClass() { }

        internal KontrahentClass(DataRow r)
        {
            Akronim = Baza.Tekst(r, "Knt_Kod");
            Nazwa1 = Baza.Tekst(r, "Knt_Nazwa1");
            Nazwa2 = Baza.Tekst(r, "Knt_Nazwa2");
            Nazwa3 = Baza.Tekst(r, "Knt_Nazwa3");
            NipE = Baza.Tekst(r, "Knt_Nipe");
            Finalny = Baza.Liczba(r, "Knt_Finalny");
            Adres.Ulica = Baza.Tekst(r, "Knt_Ulica");
            Adres.NrDomu = Baza.Tekst(r, "Knt_NrDomu");
            Adres.NrLokalu = Baza.Tekst(r, "Knt_NrLokalu");
            Adres.KodPocztowyZKreska = Baza.Tekst(r, "Knt_KodPocztowy");
            Adres.Miasto = Baza.Tekst(r, "Knt_Miasto");
            FplID = Baza.Liczba(r, "Knt_FplID");
        }

        /// <summary>The customer's payment form (cdn.FormyPlatnosci), 0 for none.</summary>
        internal int FplID;

        public string Akronim { get; set; } = "";
        public string Nazwa1 { get; set; } = "";
        public string Nazwa2 { get; set; } = "";
        public string Nazwa3 { get; set; } = "";
        public string NipE { get; set; } = "";
        public int Finalny { get; set; }
        public AdresClass Adres { get; } = new AdresClass();
        public NumerNIPClass NumerNIP { get; } = new NumerNIPClass();

        /// <summary>
        /// Inserts a customer added in a session (Save) with the next free ID (Knt_KntId). The company
        /// database has no column for the additional address line (Adres.Dodatkowe).
        /// </summary>
        internal void Zapisz()
        {
            Baza.Tabela(
                "INSERT INTO cdn.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1, Knt_Nazwa2, Knt_Nazwa3, Knt_Nipe, Knt_Finalny, Knt_Ulica, Knt_NrDomu, Knt_NrLokalu, Knt_KodPocztowy, Knt_Miasto) " +
                "SELECT isnull(max(Knt_KntId), 0) + 1, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10 FROM cdn.Kontrahenci",
                Akronim, Nazwa1, Nazwa2, Nazwa3, NipE, Finalny, Adres.Ulica, Adres.NrDomu, Adres.NrLokalu, Adres.KodPocztowyZKreska, Adres.Miasto);
        }

        internal string Opis()
        {
            var czesci = new[]
            {
                "[" + Akronim + "] " + (Nazwa1 + " " + Nazwa2 + " " + Nazwa3).Trim(),
                NipE != "" ? "NIP: " + NipE : "",
                (Adres.Ulica + " " + Adres.NrDomu + (Adres.NrLokalu != "" ? "/" + Adres.NrLokalu : "")).Trim(),
                (Adres.KodPocztowyZKreska + " " + Adres.Miasto).Trim(),
                Adres.Dodatkowe
            };
            return string.Join(", ", czesci.Where(c => c != ""));
        }
    }

    public class AdresClass
    {
        public string Ulica { get; set; } = "";
        internal string NrDomu = "";
        internal string NrLokalu = "";
        public string KodPocztowyZKreska { get; set; } = "";
        public string Miasto { get; set; } = "";
        public string Dodatkowe { get; set; } = "";
    }

    public class NumerNIPClass
    {
        internal NumerNIPClass() { }

        /// <summary>
        /// 1 when the number (spaces and dashes ignored) is a valid Polish NIP: ten digits whose
        /// weighted sum (weights 6 5 7 2 3 4 5 6 7) modulo 11 is the last digit; otherwise 0.
        /// </summary>
        public int SprawdzNIP(string Prefiks, string Numer)
        {
            string n = (Numer ?? "").Replace(" ", "").Replace("-", "");
            if (n.Length != 10) return 0;
            int[] wagi = { 6, 5, 7, 2, 3, 4, 5, 6, 7 };
            int suma = 0;
            for (int i = 0; i < 10; i++)
            {
                if (!char.IsDigit(n[i]) || n[i] > '9') return 0;
                if (i < 9) suma += wagi[i] * (n[i] - '0');
            }
            return suma % 11 == n[9] - '0' ? 1 : 0;
        }
    }

    [ProgId("CDN.Kontrahenci")]
    public class KontrahenciClass
    {
        readonly AdoSessionClass sesja;
        internal KontrahenciClass(AdoSessionClass sesja) { this.sesja = sesja; }

        public Kontrahent Item(object Filtr) => new KontrahentClass(Baza.Pierwszy("cdn.Kontrahenci", "Knt_KntId", Filtr));

        /// <summary>A new customer, inserted when the session is saved.</summary>
        public Kontrahent AddNew()
        {
            var k = new KontrahentClass();
            sesja.NowiKontrahenci.Add(k);
            return k;
        }
    }

    public class DefinicjaDokumentuClass
    {
        internal DefinicjaDokumentuClass(DataRow r)
        {
            ID = Baza.Liczba(r, "DDf_DDfID");
            Symbol = Baza.Tekst(r, "DDf_Symbol");
        }

        internal readonly int ID;
        internal readonly string Symbol;
    }

    [ProgId("CDN.DefinicjeDokumentow")]
    public class DefinicjeDokumentowClass
    {
        public DefinicjaDokumentuClass Item(object Filtr) => new DefinicjaDokumentuClass(Baza.Pierwszy("cdn.DokDefinicje", "DDf_DDfID", Filtr));
    }

    public class FormaPlatnosciClass
    {
        internal FormaPlatnosciClass(DataRow r)
        {
            Nazwa = Baza.Tekst(r, "FPl_Nazwa");
        }

        internal readonly string Nazwa;
    }

    [ProgId("CDN.FormyPlatnosci")]
    public class FormyPlatnosciClass
    {
        public FormaPlatnosciClass Item(object Filtr) => new FormaPlatnosciClass(Baza.Pierwszy("cdn.FormyPlatnosci", "FPl_FPlId", Filtr));
    }
}
