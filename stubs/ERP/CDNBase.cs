// Stand-in for the ERP's COM library CDNBase (the host program's application object, login,
// session and client collections), written from what 003_JKOPTDetal and 001_JKWydrukOpt call.
// Login always reports a licence (HASP) refusal in HASPErrorDesc; the session stays usable.
// Master data is read from the company database (connection string "Firma" and its provider
// from the running program's App.config, through DbProviderFactories); documents live in memory.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.Common;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using CDNHlmn;

[assembly: ComVisible(true)]

namespace CDNBase
{
    public interface Application
    {
        string HASPServerCommandLine { get; set; }
        string HASPErrorDesc { get; }
        ILogin Login(string Operator, string Haslo, string Firma,
                     bool KP = false, bool KH = false, bool KHPlus = false, bool ST = false, bool FA = false, bool MAG = false,
                     bool PK = false, bool PKPlus = false, bool CRM = false, bool ANL = false, bool DET = false, bool BIU = false,
                     bool SRW = false, bool OBD = false, bool KB = false, bool KBPlus = false, bool HAPlus = false, bool CRMPlus = false);
        void UnlockApp();
    }

    public interface ILogin
    {
        AdoSessionClass CreateSession();
    }

    public class ApplicationClass : Application
    {
        readonly List<LoginClass> logowania = new List<LoginClass>();

        public string HASPServerCommandLine { get; set; } = "";
        public string HASPErrorDesc { get; private set; } = "";

        /// <summary>
        /// Logs the operator (a code of cdn.Operatorzy) in to the company. The licence server is
        /// never passed here: HASPErrorDesc always gets the refusal, for the modules asked for or,
        /// with none, for the operator's own; the login and its sessions still work. The password
        /// is not checked: the stand-in database keeps none for the ERP's operators.
        /// </summary>
        public ILogin Login(string Operator, string Haslo, string Firma,
                            bool KP = false, bool KH = false, bool KHPlus = false, bool ST = false, bool FA = false, bool MAG = false,
                            bool PK = false, bool PKPlus = false, bool CRM = false, bool ANL = false, bool DET = false, bool BIU = false,
                            bool SRW = false, bool OBD = false, bool KB = false, bool KBPlus = false, bool HAPlus = false, bool CRMPlus = false)
        {
            DataTable ope = Baza.Zapytanie("Konfiguracja", "SELECT TOP (1) Ope_Kod FROM cdn.Operatorzy WHERE Ope_Kod = @p0", new object[] { Operator ?? "" });
            if (ope.Rows.Count == 0) throw new COMException("Nieprawidłowy operator: " + Operator);

            var flagi = new[] { KP, KH, KHPlus, ST, FA, MAG, PK, PKPlus, CRM, ANL, DET, BIU, SRW, OBD, KB, KBPlus, HAPlus, CRMPlus };
            var nazwy = new[] { "KP", "KH", "KH+", "ST", "FA", "HA", "PK", "PK+", "CRM", "ANL", "DET", "BIU", "SRW", "OBD", "KB", "KB+", "HA+", "CRM+" };
            var moduly = nazwy.Where((n, i) => flagi[i]).ToList();
            HASPErrorDesc = "Serwer kluczy HASP " + (string.IsNullOrWhiteSpace(HASPServerCommandLine) ? "(lokalny)" : HASPServerCommandLine.Trim())
                + " odmówił licencji " + (moduly.Count > 0 ? "na moduły: " + string.Join(", ", moduly) : "na moduły operatora " + Operator)
                + " (firma: " + Firma + ").";

            var login = new LoginClass();
            logowania.Add(login);
            return login;
        }

        /// <summary>Releases the application: its logins open no more sessions.</summary>
        public void UnlockApp()
        {
            foreach (LoginClass l in logowania) l.Zwolniony = true;
            logowania.Clear();
        }
    }

    public class LoginClass : ILogin
    {
        internal bool Zwolniony;

        internal LoginClass() { }

        public AdoSessionClass CreateSession()
        {
            if (Zwolniony) throw new COMException("Aplikacja została zwolniona (UnlockApp) - zaloguj się ponownie.");
            return new AdoSessionClass();
        }
    }

    /// <summary>
    /// A session: serves the ERP's objects by ProgId and keeps the documents it added or loaded
    /// (and the customers it added) until Save commits them.
    /// </summary>
    public class AdoSessionClass
    {
        static readonly Dictionary<string, Type> Klasy = typeof(AdoSessionClass).Assembly.GetTypes()
            .Where(t => t.GetCustomAttribute<ProgIdAttribute>() != null)
            .ToDictionary(t => t.GetCustomAttribute<ProgIdAttribute>().Value, StringComparer.OrdinalIgnoreCase);

        internal readonly List<DokumentHaMagClass> Dokumenty = new List<DokumentHaMagClass>();
        internal readonly HashSet<int> Usuniete = new HashSet<int>();
        internal readonly List<CDNHeal.KontrahentClass> NowiKontrahenci = new List<CDNHeal.KontrahentClass>();
        DbConnection polaczenie;

        internal AdoSessionClass() { }

        /// <summary>The company database connection (closed until a user opens it).</summary>
        public DbConnection Connection => polaczenie ?? (polaczenie = Baza.Polaczenie());

        public object CreateObject(string Klasa)
        {
            if (Klasa == null || !Klasy.TryGetValue(Klasa.Trim(), out Type typ))
                throw new COMException("Nieznana klasa obiektu: " + Klasa);
            const BindingFlags f = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;
            return typ.GetConstructor(f, null, new[] { typeof(AdoSessionClass) }, null) != null
                ? Activator.CreateInstance(typ, f, null, new object[] { this }, null)
                : Activator.CreateInstance(typ, true);
        }

        /// <summary>Commits the session: new customers into the database, documents into the store.</summary>
        public void Save()
        {
            foreach (CDNHeal.KontrahentClass k in NowiKontrahenci) k.Zapisz();
            NowiKontrahenci.Clear();
            BazaDokumentow.Zatwierdz(Dokumenty, Usuniete);
            Usuniete.Clear();
        }

        /// <summary>The documents this session sees (its own first, then the committed ones), by ID.</summary>
        internal IEnumerable<DokumentHaMagClass> Widoczne(string filtr)
        {
            Func<DokumentHaMagClass, bool> warunek = FiltrDokumentow.Warunek(filtr);
            var wlasne = Dokumenty.Select(d => d.ID).ToList();
            return Dokumenty.Concat(BazaDokumentow.Zatwierdzone().Where(d => !wlasne.Contains(d.ID) && !Usuniete.Contains(d.ID)))
                .Where(warunek).OrderBy(d => d.ID).ToList();
        }

        /// <summary>The first document of the filter, held by the session from now on.</summary>
        internal DokumentHaMagClass Dokument(string filtr)
        {
            DokumentHaMagClass d = Widoczne(filtr).FirstOrDefault()
                ?? throw new COMException("Nie znaleziono dokumentu dla filtra: " + filtr);
            if (!Dokumenty.Contains(d))
            {
                d = d.Kopia(this);
                Dokumenty.Add(d);
            }
            return d;
        }

        internal DokumentHaMagClass NowyDokument()
        {
            var d = new DokumentHaMagClass(this, BazaDokumentow.NoweID());
            Dokumenty.Add(d);
            return d;
        }
    }

    /// <summary>A collection of a document's parts (elements, payments, cash entries).</summary>
    public class ClientCollectionClass
    {
        readonly Func<object> nowy;
        internal readonly List<object> Lista = new List<object>();

        internal ClientCollectionClass(Func<object> nowy) { this.nowy = nowy; }

        public int Count => Lista.Count;

        public object AddNew()
        {
            object o = nowy();
            Lista.Add(o);
            return o;
        }

        public void Delete(object Index) => Lista.RemoveAt(Convert.ToInt32(Index));

        internal ClientCollectionClass Kopia(Func<object> nowy, Func<object, object> kopia)
        {
            var k = new ClientCollectionClass(nowy);
            k.Lista.AddRange(Lista.Select(kopia));
            return k;
        }
    }

    /// <summary>
    /// The databases as the running program's App.config names them: "Firma" (company: master
    /// data) and "Konfiguracja" (configuration: operators).
    /// </summary>
    internal static class Baza
    {
        internal static DbConnection Polaczenie(string nazwa = "Firma")
        {
            ConnectionStringSettings cs = ConfigurationManager.ConnectionStrings[nazwa]
                ?? throw new COMException("Brak połączenia \"" + nazwa + "\" w pliku konfiguracyjnym programu.");
            DbConnection c = DbProviderFactories.GetFactory(cs.ProviderName).CreateConnection();
            c.ConnectionString = cs.ConnectionString;
            return c;
        }

        /// <summary>Runs a query whose values are parameters @p0, @p1, ...</summary>
        internal static DataTable Tabela(string sql, params object[] wartosci) => Zapytanie("Firma", sql, wartosci);

        internal static DataTable Zapytanie(string baza, string sql, object[] wartosci)
        {
            using (DbConnection c = Polaczenie(baza))
            using (DbCommand cmd = c.CreateCommand())
            {
                cmd.CommandText = sql;
                for (int i = 0; i < wartosci.Length; i++)
                {
                    DbParameter p = cmd.CreateParameter();
                    p.ParameterName = "@p" + i;
                    p.Value = wartosci[i] ?? DBNull.Value;
                    cmd.Parameters.Add(p);
                }
                c.Open();
                var t = new DataTable();
                using (DbDataReader r = cmd.ExecuteReader()) t.Load(r);
                return t;
            }
        }

        /// <summary>
        /// The first row (by key) of a master-data table for a collection's Item filter; the filter
        /// is the ERP's SQL condition on the table's columns, a blank one takes the first row.
        /// </summary>
        internal static DataRow Pierwszy(string tabela, string klucz, object filtr)
        {
            string f = Convert.ToString(filtr) ?? "";
            DataTable t = Tabela("SELECT TOP (1) * FROM " + tabela + (f.Trim() == "" ? "" : " WHERE " + f) + " ORDER BY " + klucz);
            if (t.Rows.Count == 0) throw new COMException("Nie znaleziono obiektu w " + tabela + " dla filtra: " + f);
            return t.Rows[0];
        }

        internal static string Tekst(DataRow r, string kolumna) => r[kolumna] is DBNull ? "" : Convert.ToString(r[kolumna]);
        internal static int Liczba(DataRow r, string kolumna) => r[kolumna] is DBNull ? 0 : Convert.ToInt32(r[kolumna]);
    }
}
