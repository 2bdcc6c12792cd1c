// Stand-in for the ERP's COM library OP_KASBOLib (numerator, document payments, cash and bank
// events and entries, bank accounts), written from what 003_JKOPTDetal calls. Accounts come from
// the company database's cdn.BnkRachunki.
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;
using CDNBase;
using CDNHeal;
using CDNHlmn;

namespace OP_KASBOLib
{
    public interface Numerator
    {
        object DefinicjaDokumentu { get; set; }
    }

    public class NumeratorClass : Numerator
    {
        readonly DokumentHaMagClass dokument;
        internal NumeratorClass(DokumentHaMagClass dokument) { this.dokument = dokument; }

        /// <summary>The document definition (CDN.DefinicjeDokumentow) that numbers the document.</summary>
        public object DefinicjaDokumentu
        {
            get => dokument.Definicja;
            set => dokument.UstawDefinicje(value as DefinicjaDokumentuClass
                ?? throw new COMException("Numerator wymaga definicji dokumentu (CDN.DefinicjeDokumentow)."));
        }
    }

    /// <summary>A document's payments: events (ZdarzeniaKB) and cash/bank entries (ZapisyKB).</summary>
    public class PlatnoscDokumentuClass
    {
        internal PlatnoscDokumentuClass()
        {
            ZdarzeniaKB = new ClientCollectionClass(() => new ZdarzenieKBClass());
            ZapisyKB = new ClientCollectionClass(() => new ZapisKBClass());
        }

        public ClientCollectionClass ZdarzeniaKB { get; private set; }
        public ClientCollectionClass ZapisyKB { get; private set; }

        internal void Wyczysc()
        {
            ZdarzeniaKB.Lista.Clear();
            ZapisyKB.Lista.Clear();
        }

        /// <summary>Each event with its amount: an event without one takes what the others leave of the total.</summary>
        internal IEnumerable<KeyValuePair<ZdarzenieKBClass, decimal>> Kwoty(decimal razem)
        {
            var zdarzenia = ZdarzeniaKB.Lista.Cast<ZdarzenieKBClass>().ToList();
            decimal reszta = razem - zdarzenia.Sum(z => z.Kwota);
            foreach (ZdarzenieKBClass z in zdarzenia)
            {
                if (z.Kwota != 0) yield return new KeyValuePair<ZdarzenieKBClass, decimal>(z, z.Kwota);
                else { yield return new KeyValuePair<ZdarzenieKBClass, decimal>(z, reszta); reszta = 0; }
            }
        }

        internal PlatnoscDokumentuClass Kopia()
        {
            var k = new PlatnoscDokumentuClass();
            k.ZdarzeniaKB = ZdarzeniaKB.Kopia(() => new ZdarzenieKBClass(), z => ((ZdarzenieKBClass)z).Kopia());
            k.ZapisyKB = ZapisyKB.Kopia(() => new ZapisKBClass(), z => ((ZapisKBClass)z).Kopia());
            return k;
        }
    }

    public class ZdarzenieKBClass
    {
        internal ZdarzenieKBClass() { }
        public object FormaPlatnosci { get; set; }
        public object Rachunek { get; set; }
        public object DefinicjaDokumentu { get; set; }
        public decimal Kwota { get; set; }
        internal ZdarzenieKBClass Kopia() => (ZdarzenieKBClass)MemberwiseClone();
    }

    public interface ZapisKB
    {
        object Rachunek { get; set; }
        object DefinicjaDokumentu { get; set; }
        decimal Kwota { get; set; }
    }

    public class ZapisKBClass : ZapisKB
    {
        internal ZapisKBClass() { }
        public object Rachunek { get; set; }
        public object DefinicjaDokumentu { get; set; }
        public decimal Kwota { get; set; }
        internal ZapisKBClass Kopia() => (ZapisKBClass)MemberwiseClone();
    }

    public class RachunekClass
    {
        internal RachunekClass(DataRow r)
        {
            Akronim = Baza.Tekst(r, "BRa_Akronim");
        }

        internal readonly string Akronim;
    }

    [ProgId("CDN.Rachunki")]
    public class RachunkiClass
    {
        public RachunekClass Item(object Filtr) => new RachunekClass(Baza.Pierwszy("cdn.BnkRachunki", "BRa_BRaID", Filtr));
    }
}
