// Stand-in for the ERP's COM library CDNLib (its dictionary and the print's dynamic variables),
// written from what 001_JKWydrukOpt calls.
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using System.Runtime.InteropServices;

namespace CDNLib
{
    public interface IDictionary
    {
        object this[object Klucz] { get; set; }
    }

    public interface Dictionary : IDictionary
    {
    }

    /// <summary>Values by key, in the order the keys came; setting a key again replaces its value.</summary>
    [ProgId("CDNLib.Dictionary")]
    public class DictionaryClass : Dictionary
    {
        readonly OrderedDictionary pozycje = new OrderedDictionary();

        public object this[object Klucz]
        {
            get => pozycje[Klucz];
            set => pozycje[Klucz] = value;
        }

        internal IEnumerable<KeyValuePair<object, object>> Pozycje =>
            pozycje.Keys.Cast<object>().Select(k => new KeyValuePair<object, object>(k, pozycje[k])).ToList();
    }

    /// <summary>A print's dynamic variable: name and value.</summary>
    [ProgId("CDN.ZmiennaDyn")]
    public class ZmiennaDynClass
    {
        public string Nazwa { get; set; } = "";
        public object Wartosc { get; set; }
    }
}
