/*
 * COM-visible contract through which ERPHR exposes the ERP type code, resource strings and name
 * formatting.
 */
using System.Runtime.InteropServices;

namespace Optima.ERP {

    [ComVisible(true)]
    [Guid("4D779599-10B9-45DF-AD0F-2CCEE52CC1A9")]
    public interface IERPHR {
        /// <summary>
        /// ERPHR maps Optima to 0, XL to 1 and Altum to 2.
        /// </summary>
        int GetERPHRType();
        string GetString(string name);
        string FormatErpName(string str);
        string ReplaceDefaultErpName(string str);
    }

}
