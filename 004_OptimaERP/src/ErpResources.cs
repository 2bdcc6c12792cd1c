using System;
using System.Drawing;

namespace Optima.ERP {
    /// <summary>
    /// Each property reads through ErpResourceManager on every call, so values always follow the
    /// manager selected at that moment and fall back to Optima texts where the edition has none.
    /// </summary>
    public class ErpResources {
        /// <summary>
        /// Must match the literal default name used in input texts; ReplaceDefaultErpName matches
        /// it case-sensitively and ordinally, so "OPTIMA" or "optima" are left unchanged.
        /// </summary>
        private const string defaultErpShortName = @"Optima";

        /// <summary>
        /// Formatuje ciąg wejściowy, zastępując w nim wszystkie wystąpienia sekwencji {0} ciągiem zwracanym przez właściwość <see cref="ErpResources.ErpName" />.
        /// </summary>
        /// <example>Przykład użycia funkcji:
        /// <code>
        /// label.Text = ErpFormatErpName("Witaj w {0}");
        /// </code>
        /// dla programu Optima spowoduje ustawienie w polu <code>label</code> ciągu "Witaj w Optima",
        /// a dla programu Symfonia Handel: "Witaj w Symfonia Handel" itp.
        /// </example>
        /// <param name="value">Ciąg wejściowy.</param>
        /// <returns>Zmodyfikowany ciąg.</returns>
        public static string FormatErpName(string value) {
            // String.Format throws on a null value or on indices above {0} such as "{1}", and
            // literal braces must be doubled, e.g. "{{x}} {0}" gives "{x} Optima".
            return String.Format(value, ErpName);
        }
        
        /// <summary>
        /// Formatuje ciąg wejściowy, zastępując w nim wszystkie wystąpienia sekwencji {0} ciągiem zwracanym przez właściwość <see cref="ErpResources.ErpShortName" />.
        /// </summary>
        /// <example>Przykład użycia funkcji:
        /// <code>
        /// label.Text = ErpFormatErpName("{0}");
        /// </code>
        /// dla programu Optima spowoduje ustawienie w polu <code>label</code> ciągu "Optima",
        /// a dla programu Symfonia Handel: "Symfonia" itp.
        /// </example>
        /// <param name="value">Ciąg wejściowy.</param>
        /// <returns>Zmodyfikowany ciąg.</returns>
        public static string FormatErpShortName(string value) {
            // Same format rules as FormatErpName; only index {0} is supplied, so any higher
            // placeholder throws FormatException.
            return String.Format(value, ErpShortName);
        }

        /// <summary>
        /// Formatuje ciąg wejściowy, zastępując w nim wszystkie wystąpienia sekwencji {0} ciągiem zwracanym przez właściwość <see cref="ErpResources.ErpFileName" />.
        /// </summary>
        /// <example>Przykład użycia funkcji:
        /// <code>
        /// label.Text = ErpFormatErpName("twoja kopia {0}");
        /// </code>
        /// dla programu Optima spowoduje ustawienie w polu <code>label</code> ciągu "twoja kopia Optima",
        /// a dla programu Symfonia Handel: "twoja kopia Symfonia" itp.
        /// </example>
        /// <param name="value">Ciąg wejściowy.</param>
        /// <returns>Zmodyfikowany ciąg.</returns>
        public static string FormatErpFileName(string value) {
            // Same format rules as FormatErpName, substituting the file name instead of the
            // display name.
            return String.Format(value, ErpFileName);
        }
        
        /// <summary>
        /// Zastępuje domyślnie używaną nazwę systemu Optima aktualną nazwą wersji ERP.
        /// </summary>
        /// <example>Przykład: jeśli aktualna wersja to Symfonia Handel, to:
        /// <code>ReplaceDefaultErpName(@"C:\Documents and Settings\All Users\Application Data\Optima");</code>
        /// zwróci <code>@"C:\Documents and Settings\All Users\Application Data\Symfonia"</code>.
        /// </example>
        /// <param name="value">Zmieniany ciąg znaków.</param>
        /// <returns>Ciąg znaków, w którym nazwy systemu zostały zastąpione nazwami aktualnie używanego systemu.</returns>
        public static string ReplaceDefaultErpName(string value) {
            // Replaces every occurrence, including inside longer words: "OptimaX" becomes
            // "SymfoniaX" when the short name is "Symfonia". When the current short name is itself
            // "Optima" the string is returned unchanged in content.
            return (string.IsNullOrEmpty(value) ? value : value.Replace(defaultErpShortName, ErpShortName));
        }
        
        /// <summary>
        /// Pobiera pełną nazwę systemu ERP.
        /// </summary>
        public static string ErpName {
            get {
                // Used as the {0} argument of FormatErpName; a null from the resources formats as
                // an empty string there.
                return ErpResourceManager.GetString("ErpName");
            }
        }
        
        /// <summary>
        /// Pobiera nazwę skróconą systemu ERP.
        /// </summary>
        public static string ErpShortName {
            get {
                // Also the replacement text in ReplaceDefaultErpName; if it resolved to null,
                // string.Replace would remove every occurrence of the default name.
                return ErpResourceManager.GetString("ErpShortName");
            }
        }
        
        /// <summary>
        /// Pobiera nazwę pliku programu.
        /// </summary>
        public static string ErpFileName {
            get {
                return ErpResourceManager.GetString("ErpFileName");
            }
        }

        /// <summary>
        /// Pobiera tytuł głównego okna programu.
        /// </summary>
        public static string MainViewCaption {
            get {
                return ErpResourceManager.GetString("MainViewCaption");
            }
        }
        
        /// <summary>
        /// Pobiera klucz rejestru aplikacji.
        /// </summary>
        public static string ApplicationRegistryPath {
            get {
                return ErpResourceManager.GetString("ApplicationRegistryPath");
            }
        }
                
        /// <summary>
        /// Pobiera klucz do gałęzi rejestru aplikacji. Nie posiada końcowego separatora.
        /// </summary>
        public static string ApplicationRegistryPathRoot {
            get {
                // Callers must add their own separator before appending a subkey, e.g. root + "\\"
                // + name.
                return ErpResourceManager.GetString("ApplicationRegistryPathRoot");
            }
        }

        /// <summary>
        /// Pobiera klucz rejestru HASP.
        /// </summary>
        public static string HaspRegistryPath {
            get {
                return ErpResourceManager.GetString("HaspRegistryPath");
            }
        }
                
        /// <summary>
        /// Pobiera logo aplikacji.
        /// </summary>
        public static Bitmap ApplicationLogo {
            get {
                // The as-cast returns null instead of throwing if the resource exists but is not a
                // Bitmap; callers must handle null.
                return ErpResourceManager.GetObject("ApplicationLogo") as Bitmap;
            }
        }
        
        /// <summary>
        /// Pobiera małe logo aplikacji.
        /// </summary>
        public static Bitmap ApplicationLogoSmall {
            get {
                // Same null behaviour as ApplicationLogo when the resource is absent or of another
                // type.
                return ErpResourceManager.GetObject("ApplicationLogoSmall") as Bitmap;
            }
        }
        
        /// <summary>
        /// Pobiera nazwę procedury wyświetlania formularza Migratora Listy PŁAC do eksportu.
        /// </summary>
        public static string PlaEksportProcedureUiName {
            get {
                return ErpResourceManager.GetString("PlaEksportProcedureUiName");
            }
        }
      
        /// <summary>
        /// Pobiera nazwę procedury wyświetlania formularza Migratora Listy PŁAC do importu/eksportu.
        /// </summary>
        public static string MigratorListaProcedureUiName {
            get {
                return ErpResourceManager.GetString("MigratorListaProcedureUiName");
            }
        }
       
        /// <summary>
        /// Pobiera nazwę procedury wyświetlania formularza dla listy procedur z podgląda płac w postaci saldo-wypłata.
        /// </summary>
        public static string RemainderListProcedureUiName {
            get {
                return ErpResourceManager.GetString("RemainderListProcedureUiName");
            }
        }

        /// <summary>
        /// Pobiera nazwę schematu XML używanego przy imporcie/exporcie konfiguracji.
        /// </summary>
        public static string ConfigurationSchemaName {
            get {
                return ErpResourceManager.GetString("ConfigurationSchemaName");
            }
        }
        
        /// <summary>
        /// Pobiera ścieżkę domyślnego pliku konfiguracyjnego z dodatkowymi ustawieniami środowiska uruchomieniowego.
        /// </summary>
        public static string EnvironmentSettingsFilePath {
            get {
                return ErpResourceManager.GetString("EnvironmentSettingsFilePath");
            }
        }
        
        /// <summary>
        /// Pobiera relatywną scieżkę do katalogu programu PSR w profilu użytkownika.
        /// </summary>
        public static string PsrAppDataPath {
            get {
                return ErpResourceManager.GetString("PsrAppDataPath");
            }
        }
        
        /// <summary>
        /// Pobiera ścieżkę domyślnego plika logu. Nie zawiera rozszerzenia.
        /// </summary>
        public static string DefaultLogFilePath {
            get {
                // Callers append the extension themselves, e.g. path + ".log".
                return ErpResourceManager.GetString("DefaultLogFilePath");
            }
        }
        
        /// <summary>
        /// Pobiera pełną nazwę pomocy.
        /// </summary>
        public static string HelpName {
            get {
                return ErpResourceManager.GetString("HelpName");
            }
        }
				
				/// <summary>
				/// Pobiera adres URL pomocy online.
				/// </summary>
				public static string HelpUrl {
					get {
						return ErpResourceManager.GetString("HelpUrl");
					}
				}
				
				/// <summary>
				/// Pobiera adres URL XML z informacjami o uaktualnieniach ERP.
				/// </summary>
				public static string UpdatesXmlUrl {
					get {
						return ErpResourceManager.GetString("UpdatesXmlUrl");
					}
				}
    }
}
