namespace Optima.ERP {
    /// <summary>
    /// Typ wyliczeniowy
    /// </summary>
    public enum ErpType {
        /// <summary>
        /// Member order sets the numeric values 0, 1, 2; reordering would change values persisted
        /// or passed as ints.
        /// </summary>
        Optima,
        XL,
        Altum,
    };

    public class ErpInfo {
        /// <summary>
        /// Właściwość używana przez <see cref="ErpResourceManager" /> do ustalenia, który
        /// przekąłdaniec zasobów ma być używany. Właściwość powinna być ustawiona na wartość
        /// właściwą dla systemu ERP (Optima, Symfonia Handel).
        /// </summary>
        private const ErpType type = ErpType.Optima;

        public static ErpType Type {
            get {
                // Returns the fixed edition of the type field, so the resource
                // manager always starts with Optima resources unless SetResourceManager is called.
                return type;
            }
        }
        
        /// <summary>
        /// These flags reflect only Type, not a later call to SetResourceManager.
        /// </summary>
        public static bool IsOptima {
            get {
                return Type == ErpType.Optima;
            }
        }
        
        public static bool IsXL {
            get {
                return Type == ErpType.XL;
            }
        }
        
        public static bool IsAltum {
            get {
                return Type == ErpType.Altum;
            }
        }
    }
}
