// Stand-in for the ERP's COM library CDNHlmn (trade and warehouse documents, their elements and
// the document service that aggregates them), written from what 003_JKOPTDetal and
// 001_JKWydrukOpt call. Documents live in memory for the life of the process: AddNew gives an
// ID, a session's Save commits, Item("TrN_TrNID=…") finds them. Goods come from cdn.Towary.
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Threading;
using CDNBase;
using CDNHeal;
using OP_KASBOLib;

namespace CDNHlmn
{
    public interface DokumentHaMag
    {
        int ID { get; }
        int Rodzaj { get; set; }
        int TypDokumentu { get; set; }
        Numerator Numerator { get; }
        string NumerPelny { get; }
        Kontrahent Podmiot { get; set; }
        Kontrahent Odbiorca { get; set; }
        DateTime DataSprzedazy { get; set; }
        DateTime DataWys { get; set; }
        ClientCollectionClass Elementy { get; }
        int TypNB { get; set; }
        void ZmienionoNB();
        int Bufor { get; set; }
        object FormaPlatnosci { get; set; }
        PlatnoscDokumentuClass PlatnoscDokumentu { get; }
        void SkasujKolekcjePlatnosci();
        void Fiskalizuj();
    }

    public interface DokumentyHaMag
    {
        DokumentHaMag Item(object Filtr);
        DokumentHaMag AddNew();
        void Delete(object Filtr);
    }

    public interface ElementHaMag
    {
        string TowarKod { get; set; }
        string JM { get; set; }
        double CenaT { get; set; }
        double IloscJM { get; set; }
    }

    public class DokumentHaMagClass : DokumentHaMag
    {
        internal AdoSessionClass Sesja;
        internal DefinicjaDokumentuClass Definicja;
        internal List<int> Zrodla = new List<int>();
        Kontrahent podmiot;

        internal DokumentHaMagClass(AdoSessionClass sesja, int id)
        {
            Sesja = sesja;
            ID = id;
            Elementy = new ClientCollectionClass(() => new ElementHaMagClass(this));
            Numerator = new NumeratorClass(this);
            PlatnoscDokumentu = new PlatnoscDokumentuClass();
        }

        public int ID { get; }
        public int Rodzaj { get; set; }
        public int TypDokumentu { get; set; }
        public Numerator Numerator { get; private set; }
        public string NumerPelny { get; private set; } = "";
        public DateTime DataSprzedazy { get; set; } = DateTime.Today;
        public DateTime DataWys { get; set; } = DateTime.Today;
        public ClientCollectionClass Elementy { get; private set; }
        /// <summary>1: prices and totals from net prices, 2: from gross prices.</summary>
        public int TypNB { get; set; } = 1;
        /// <summary>1: in the buffer (not approved), 0: approved.</summary>
        public int Bufor { get; set; } = 1;
        public object FormaPlatnosci { get; set; }
        public PlatnoscDokumentuClass PlatnoscDokumentu { get; private set; }
        public Kontrahent Odbiorca { get; set; }

        /// <summary>The buyer; it is the recipient too until another is set, and brings its payment form.</summary>
        public Kontrahent Podmiot
        {
            get => podmiot;
            set
            {
                podmiot = value;
                Odbiorca = value;
                if (value is KontrahentClass k && k.FplID != 0)
                    FormaPlatnosci = new FormaPlatnosciClass(Baza.Pierwszy("cdn.FormyPlatnosci", "FPl_FPlId", "FPl_FPlId = " + k.FplID));
            }
        }

        /// <summary>Converts the element prices to the document's current TypNB.</summary>
        public void ZmienionoNB()
        {
            foreach (ElementHaMagClass e in Pozycje) e.PrzeliczNB(TypNB);
        }

        public void SkasujKolekcjePlatnosci() => PlatnoscDokumentu.Wyczysc();

        /// <summary>Sends the receipt to the fiscal printer: here a text file in the print folder.</summary>
        public void Fiskalizuj() => Optima.Common.Logic.Wydruki.Wydruk.Zapisz("Paragon", Optima.Common.Logic.Wydruki.Wydruk.Paragon(this));

        /// <summary>The elements that got a good (a failed TowarKod leaves an element out).</summary>
        internal IEnumerable<ElementHaMagClass> Pozycje => Elementy.Lista.Cast<ElementHaMagClass>().Where(e => e.TowarID != 0);
        internal decimal RazemNetto => Pozycje.Sum(e => e.WartoscNetto);
        internal decimal RazemBrutto => Pozycje.Sum(e => e.WartoscBrutto);

        /// <summary>The numerator's definition: a new one gives the document its next number.</summary>
        internal void UstawDefinicje(DefinicjaDokumentuClass definicja)
        {
            if (Definicja != null && Definicja.ID == definicja.ID) return;
            Definicja = definicja;
            NumerPelny = definicja.Symbol + "/" + BazaDokumentow.NastepnyNumer(definicja.Symbol, DataWys.Year) + "/" + DataWys.Year;
        }

        internal DokumentHaMagClass Kopia(AdoSessionClass sesja)
        {
            var k = (DokumentHaMagClass)MemberwiseClone();
            k.Sesja = sesja;
            k.Elementy = Elementy.Kopia(() => new ElementHaMagClass(k), e => ((ElementHaMagClass)e).Kopia(k));
            k.Numerator = new NumeratorClass(k);
            k.PlatnoscDokumentu = PlatnoscDokumentu.Kopia();
            k.Zrodla = new List<int>(Zrodla);
            return k;
        }
    }

    public class ElementHaMagClass : ElementHaMag
    {
        internal DokumentHaMagClass Dokument;
        internal int TowarID;
        internal string TowarNazwa = "";
        internal decimal Stawka;
        internal int TypNBCeny;
        string towarKod = "";
        double cenaT;

        internal ElementHaMagClass(DokumentHaMagClass dokument) { Dokument = dokument; TypNBCeny = dokument.TypNB; }

        /// <summary>The good's code; it must be in cdn.Towary, whose unit and VAT rate it brings.</summary>
        public string TowarKod
        {
            get => towarKod;
            set
            {
                DataTable t = Baza.Tabela("SELECT TOP (1) Twr_TwrId, Twr_Kod, Twr_Nazwa, Twr_JM, Twr_Stawka FROM cdn.Towary WHERE Twr_Kod = @p0", value ?? "");
                if (t.Rows.Count == 0) throw new COMException("Nie znaleziono towaru o kodzie: " + value);
                DataRow r = t.Rows[0];
                TowarID = Baza.Liczba(r, "Twr_TwrId");
                towarKod = Baza.Tekst(r, "Twr_Kod");
                TowarNazwa = Baza.Tekst(r, "Twr_Nazwa");
                JM = Baza.Tekst(r, "Twr_JM");
                Stawka = r["Twr_Stawka"] is DBNull ? 0 : Convert.ToDecimal(r["Twr_Stawka"]);
            }
        }

        public string JM { get; set; } = "";

        /// <summary>The price, net or gross as the document's TypNB is when it is set.</summary>
        public double CenaT
        {
            get => cenaT;
            set { cenaT = value; TypNBCeny = Dokument.TypNB; }
        }

        public double IloscJM { get; set; }

        static decimal Z(decimal d) => Math.Round(d, 2, MidpointRounding.AwayFromZero);
        decimal Mnoznik => 1 + Stawka / 100;
        internal decimal CenaNetto => TypNBCeny == 2 ? Z((decimal)cenaT / Mnoznik) : (decimal)cenaT;
        internal decimal CenaBrutto => TypNBCeny == 2 ? (decimal)cenaT : Z((decimal)cenaT * Mnoznik);

        /// <summary>Values as the document counts them: from the gross price under TypNB 2, from the net one otherwise.</summary>
        internal decimal WartoscBrutto => Dokument.TypNB == 2 ? Z(CenaBrutto * (decimal)IloscJM) : Z(Z(CenaNetto * (decimal)IloscJM) * Mnoznik);
        internal decimal WartoscNetto => Dokument.TypNB == 2 ? Z(WartoscBrutto / Mnoznik) : Z(CenaNetto * (decimal)IloscJM);

        internal void PrzeliczNB(int typNB)
        {
            if (typNB == TypNBCeny) return;
            cenaT = (double)(typNB == 2 ? CenaBrutto : CenaNetto);
            TypNBCeny = typNB;
        }

        internal ElementHaMagClass Kopia(DokumentHaMagClass dokument)
        {
            var k = (ElementHaMagClass)MemberwiseClone();
            k.Dokument = dokument;
            return k;
        }
    }

    [ProgId("CDN.DokumentyHaMag")]
    public class DokumentyHaMagClass : DokumentyHaMag
    {
        readonly AdoSessionClass sesja;
        internal DokumentyHaMagClass(AdoSessionClass sesja) { this.sesja = sesja; }

        /// <summary>The first document of the filter ("TrN_TrNID=…"; blank: the first of all).</summary>
        public DokumentHaMag Item(object Filtr) => sesja.Dokument(Convert.ToString(Filtr));

        public DokumentHaMag AddNew() => sesja.NowyDokument();

        /// <summary>Deletes the documents of the filter when the session is saved.</summary>
        public void Delete(object Filtr)
        {
            var usuwane = sesja.Widoczne(Convert.ToString(Filtr));
            if (!usuwane.Any()) throw new COMException("Nie znaleziono dokumentu dla filtra: " + Filtr);
            foreach (DokumentHaMagClass d in usuwane)
            {
                sesja.Dokumenty.RemoveAll(x => x.ID == d.ID);
                sesja.Usuniete.Add(d.ID);
            }
        }
    }

    [ProgId("CDN.SerwisHaMag")]
    public class SerwisHaMagClass
    {
        readonly AdoSessionClass sesja;
        internal SerwisHaMagClass(AdoSessionClass sesja) { this.sesja = sesja; }

        /// <summary>
        /// Aggregates the documents of type TypZrodla whose IDs the open recordset lists into a new
        /// document of type TypDocelowy in the session (buyer, recipient, payment form and price
        /// type of the first; all their elements; the active definition of the target type), and
        /// returns its ID in NowyID. FrmID and MagID (company and warehouse) are kept by no
        /// document here and come back as they went in.
        /// </summary>
        public void AgregujDokumenty2(int TypZrodla, object Dokumenty, int Opcje, int TypDocelowy, ref int FrmID, ref int MagID, ref int NowyID)
        {
            DataTable lista = (Dokumenty as ADODB.RecordsetClass)?.Dane
                ?? throw new COMException("Agregacja wymaga otwartego zbioru (ADODB.Recordset) z identyfikatorami dokumentów.");
            if (lista.Rows.Count == 0) throw new COMException("Brak dokumentów do agregacji.");

            var zrodla = new List<DokumentHaMagClass>();
            foreach (DataRow r in lista.Rows)
            {
                DokumentHaMagClass d = sesja.Widoczne("TrN_TrNID=" + Convert.ToInt32(r[0])).FirstOrDefault()
                    ?? throw new COMException("Nie znaleziono dokumentu do agregacji o ID " + r[0]);
                if (d.TypDokumentu != TypZrodla) throw new COMException("Dokument " + d.NumerPelny + " nie jest dokumentem typu " + TypZrodla + ".");
                zrodla.Add(d);
            }

            DokumentHaMagClass nowy = sesja.NowyDokument();
            nowy.TypDokumentu = TypDocelowy;
            nowy.Rodzaj = TypDocelowy * 1000;
            nowy.Podmiot = zrodla[0].Podmiot;
            nowy.Odbiorca = zrodla[0].Odbiorca;
            nowy.FormaPlatnosci = zrodla[0].FormaPlatnosci;
            nowy.TypNB = zrodla[0].TypNB;
            foreach (DokumentHaMagClass d in zrodla)
            {
                foreach (ElementHaMagClass e in d.Pozycje)
                {
                    ElementHaMagClass k = e.Kopia(nowy);
                    k.PrzeliczNB(nowy.TypNB);
                    nowy.Elementy.Lista.Add(k);
                }
                nowy.Zrodla.Add(d.ID);
            }
            nowy.UstawDefinicje(new DefinicjaDokumentuClass(Baza.Pierwszy("cdn.DokDefinicje", "DDf_DDfID", "DDf_Nieaktywna = 0 AND DDf_Klasa = " + TypDocelowy)));
            NowyID = nowy.ID;
        }
    }

    /// <summary>The documents filter: conditions "TrN_TrNID = n" joined by AND; blank takes all.</summary>
    internal static class FiltrDokumentow
    {
        static readonly Regex Warunek1 = new Regex(@"^\s*TrN_TrNID\s*=\s*(-?\d+)\s*$", RegexOptions.IgnoreCase);

        internal static Func<DokumentHaMagClass, bool> Warunek(string filtr)
        {
            if ((filtr ?? "").Trim() == "") return d => true;
            var id = new List<int>();
            foreach (string czesc in Regex.Split(filtr, @"\s+and\s+", RegexOptions.IgnoreCase))
            {
                Match m = Warunek1.Match(czesc);
                if (!m.Success) throw new COMException("Nieobsługiwany filtr dokumentów: " + filtr);
                id.Add(int.Parse(m.Groups[1].Value));
            }
            return d => id.All(i => d.ID == i);
        }
    }

    /// <summary>The committed documents of the process, with the IDs and the numbering.</summary>
    internal static class BazaDokumentow
    {
        static readonly Dictionary<int, DokumentHaMagClass> zatwierdzone = new Dictionary<int, DokumentHaMagClass>();
        static readonly Dictionary<string, int> numery = new Dictionary<string, int>();
        static int ostatnieID;

        internal static int NoweID() => Interlocked.Increment(ref ostatnieID);

        internal static int NastepnyNumer(string symbol, int rok)
        {
            lock (numery)
            {
                numery.TryGetValue(symbol + "/" + rok, out int n);
                return numery[symbol + "/" + rok] = n + 1;
            }
        }

        internal static List<DokumentHaMagClass> Zatwierdzone()
        {
            lock (zatwierdzone) return zatwierdzone.Values.ToList();
        }

        /// <summary>Stores copies of the session's documents (elements without a good left out) and removes the deleted.</summary>
        internal static void Zatwierdz(IEnumerable<DokumentHaMagClass> dokumenty, IEnumerable<int> usuniete)
        {
            lock (zatwierdzone)
            {
                foreach (DokumentHaMagClass d in dokumenty)
                {
                    DokumentHaMagClass k = d.Kopia(null);
                    k.Elementy.Lista.RemoveAll(e => ((ElementHaMagClass)e).TowarID == 0);
                    zatwierdzone[d.ID] = k;
                }
                foreach (int id in usuniete) zatwierdzone.Remove(id);
            }
        }
    }
}
