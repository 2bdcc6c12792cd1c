using System.Runtime.InteropServices;

namespace Optima.ERP {

    /// <summary>
    /// Klasa do obsługi HR.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [ComDefaultInterface(typeof(IERPHR))]
    [ProgId("CALREBEX.ERPHR")]
    [ComVisible(true)]
    [Guid("63135C10-825B-413A-A2B1-D84F44C2F9E6")]
    public class ERPHR : IERPHR {
        
        /// <summary>
        /// Zwraca typ kadrowo-płacowy systemu Optima.
        /// </summary>
        /// <returns>Typ kadrowo płacowy.</returns>
        public int GetERPHRType() {
            // Integer codes are the COM contract: XL maps to 1, Altum to 2, and Optima or any
            // other value falls through to 0, so existing callers depend on these numbers staying
            // fixed.
            switch (ErpInfo.Type) {
                case ErpType.XL:
                    return 1;
                case ErpType.Altum:
                    return 2;
            }
            return 0;
        }

        /// <summary>
        /// Zwraca wartość ciągu z zasobu.
        /// </summary>
        /// <param name="name">Nazwa ciągu w zasobie.</param>
        /// <returns>Wartość ciągu.</returns>
        public string GetString(string name) {
            // Goes through ErpResourceManager, so a key missing from the current edition's
            // resources is looked up again in the Optima defaults; an unknown key yields null.
            return ErpResourceManager.GetString(name);
        }

        /// <summary>
        /// Zwraca sformatowaną nazwę systemu ERP do wyświetlania w formularzach.
        /// </summary>
        /// <param name="str">Ciąg znaków z miejscami do wstawienia nazwy systemu (w notacji {0}).</param>
        /// <returns>Ciąg znaków z wstawionymi nazwami sytemów.</returns>
        public string FormatErpName(string str) {
            // Thin COM wrapper; the format rules and exceptions of ErpResources.FormatErpName
            // apply unchanged to COM callers.
            return ErpResources.FormatErpName(str);
        }

        /// <summary>
        /// Zamienia domyślną nazwę programu Optima na właściwą nazwę systemu ERP.
        /// </summary>
        /// <param name="str">Ciąg wejściowy.</param>
        /// <returns>Ciąg z wstawionymi nazwami sytemów w miejscach domyślnej nazwy programu Optima.</returns>
        public string ReplaceDefaultErpName(string str) {
            // Thin COM wrapper over ErpResources.ReplaceDefaultErpName; null or empty input comes
            // back as is.
            return ErpResources.ReplaceDefaultErpName(str);
        }
    }
}
