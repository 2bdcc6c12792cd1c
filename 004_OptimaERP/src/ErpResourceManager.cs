using System;
using System.ComponentModel;
using System.IO;
using System.Resources;
using System.Runtime.InteropServices;

namespace Optima.ERP {
    /// <summary>
    /// Zastępuje i uzupełnia działanie klasy System.Resources.ResourceManager.
    /// </summary>
    /// <seealso cref="System.Resources.ResourceManager"/>
    public class ErpResourceManager {
        private static readonly ResourceManager defaultManager;
        private static ResourceManager manager;


        static ErpResourceManager() {
            // Must be set before SetResourceManager so IsDefaultManager can compare against it.
            defaultManager = Optima.ERP.Resources.ErpResourcesOptima.ResourceManager;
            
            SetResourceManager(ErpInfo.Type);
        }
        
        /// <summary>
        /// Zwraca handler do menadżera zasobów.
        /// </summary>
        /// <returns>Handler do menadżera zasobów.</returns>
        public static ResourceManager GetResourceManager() {
            return manager;
        }
        
        /// <summary>
        /// Analogiczne do overloadu ResourceManager.GetObject(string name),
        /// z tym że pobrane zasoby domyślne (Optima) mogą być zastąpione zasobami w zależności
        /// od aktualnie używanego sytemu ERP.
        /// </summary>
        /// <param name="name">Klucz zasobu.</param>
        /// <returns>Obiekt zasobu.</returns>
        public static object GetObject(string name) {
            object obj = manager.GetObject(name);
            // Fallback is skipped when the current manager already is the default, avoiding a
            // second identical lookup; only a null result triggers it, so an edition can override
            // a value but not hide it.
            if (obj == null && !IsDefaultManager) {
                return defaultManager.GetObject(name);
            } else {
                return obj;
            }
        }
        
        /// <summary>
        /// Analogiczne do overloadu ResourceManager.GetStream(string name),
        /// z tym że pobrane zasoby domyślne (Optima) mogą być zastąpione zasobami w zależności
        /// od aktualnie używanego sytemu ERP.
        /// </summary>
        /// <param name="name">Klucz zasobu.</param>
        /// <returns>Otwarty strumień.</returns>
        [ComVisibleAttribute(false)]
        public static UnmanagedMemoryStream GetStream(string name) {
            UnmanagedMemoryStream stream = manager.GetStream(name);
            // The returned stream belongs to the caller, who must dispose it; null means the key
            // exists in neither edition.
            if (stream == null && !IsDefaultManager) {
                return defaultManager.GetStream(name);
            } else {
                return stream;
            }
        }
        
        /// <summary>
        /// Analogiczne do overloadu ResourceManager.GetString(string name),
        /// z tym że pobrane zasoby domyślne (Optima) mogą być zastąpione zasobami w zależności
        /// od aktualnie używanego sytemu ERP.
        /// </summary>
        /// <param name="name">Klucz zasobu.</param>
        /// <returns>Ciąg pobrany z zasobu.</returns>
        public static string GetString(string name) {
            string str = manager.GetString(name);
            // An empty string is a valid override and is returned as is; only a missing key (null)
            // falls back to Optima.
            if (str == null && !IsDefaultManager) {
                return defaultManager.GetString(name);
            } else {
                return str;
            }
        }
        
        /// <summary>
        /// Właściwość określająca, czy używany jest menadżer domyślny.
        /// </summary>
        private static bool IsDefaultManager {
            get {
                // Reference comparison works because each generated resource class caches one
                // ResourceManager instance for the process.
                return ReferenceEquals(manager, defaultManager);
            }
        }
        
        /// <summary>
        /// Ustawia typ używanego zasobu w zależości od wartości wyliczeniowej <code>ErpType</code>.
        /// </summary>
        /// <param name="erpType">Analizowana wartość wyliczeniowa.</param>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void SetResourceManager(ErpType erpType) {
            // Changes texts for all subsequent lookups process-wide; it is static and
            // unsynchronised, so it should run before other threads read resources.
            manager = GetResourceManager(erpType);
        }
        
        private static ResourceManager GetResourceManager(ErpType erpType) {
            switch (erpType) {
                case ErpType.Optima:
                    return Optima.ERP.Resources.ErpResourcesOptima.ResourceManager;
                case ErpType.XL:
                    return Optima.ERP.Resources.ErpResourcesXl.ResourceManager;
                case ErpType.Altum:
                    return Optima.ERP.Resources.ErpResourcesAltum.ResourceManager;
                default:
                    // Any ErpType value outside the three handled editions throws; a new enum
                    // member needs its own resource class and case here.
                    throw new ArgumentOutOfRangeException();
            }
        }
    }
}
