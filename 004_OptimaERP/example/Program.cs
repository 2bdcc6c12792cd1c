using System;
using Optima.ERP;

namespace Optima.ERP.Example
{
    /// <summary>
    /// Shows the names and texts of each ERP edition: an edition's own names, and the Optima texts
    /// it falls back to for the keys it lacks.
    /// </summary>
    public static class Program
    {
        public static void Main()
        {
            foreach (ErpType edycja in new[] { ErpType.Optima, ErpType.XL, ErpType.Altum })
            {
                ErpResourceManager.SetResourceManager(edycja);
                Console.WriteLine("== " + edycja);
                Console.WriteLine("ErpName:               " + ErpResources.ErpName);
                Console.WriteLine("ErpShortName:          " + ErpResources.ErpShortName);
                Console.WriteLine("FormatErpName:         " + ErpResources.FormatErpName("Witaj w {0}"));
                Console.WriteLine("ReplaceDefaultErpName: " + ErpResources.ReplaceDefaultErpName(@"Dane\Optima\Wydruki"));
                Console.WriteLine("HelpName (Optima):     " + ErpResources.HelpName);

                ERPHR hr = new ERPHR();
                Console.WriteLine("ERPHR.GetERPHRType:    " + hr.GetERPHRType());
                Console.WriteLine("ERPHR.GetString:       " + hr.GetString("ErpFileName"));
                Console.WriteLine("ERPHR.FormatErpName:   " + hr.FormatErpName("Kopia {0}"));
                Console.WriteLine("ERPHR.ReplaceDefault:  " + hr.ReplaceDefaultErpName("Optima.exe"));
            }
        }
    }
}
