/*
 * Sends a stored report format either to a PDF file or to the printer through COM objects created
 * from the session. Both methods run the same steps in the same order. They create an options
 * dictionary and a format object, set the object type from the filter, pick the format source and
 * load the format by ID. Then they apply the filter, set sorting, copies and device, add named
 * dynamic variables and run the format. Each returns true once Wykonaj returns, and false after
 * writing the exception message to the status window.
 */
using System;
using System.Collections;
using CDNLib;
using Microsoft.VisualBasic;
using JK_Bibliotekax_4;

namespace JK_Wydruk_Opt
{
    public static class JK_DrukujOPT_Module
    {
        /// <summary>
        /// Prints with a built-in or custom format into the PDF file _Nazwa_Pliku (device 2). It never throws: any failure, including a null
        /// filter, is written to the status window and the method returns false.
        /// </summary>
        public static bool JK_OPT_Drukuj_Do_PDF(CDNBase.AdoSessionClass JK_OPT_Sesja, bool czyWydrukStandardowy, int _Raport, string _Filtr, string _Nazwa_Pliku, ArrayList _ZmienneDynamiczne = null)
        {
            try
            {
                Dictionary WydrukOpcjeSlownik = (Dictionary)JK_OPT_Sesja.CreateObject("CDNLib.Dictionary");

                Optima.Common.Logic.Wydruki.WydrFormat _wydr = (Optima.Common.Logic.Wydruki.WydrFormat)JK_OPT_Sesja.CreateObject("CDN.WydrFormat");

                // The filter string is also the key passed to Item on the DokumentyHaMag
                // collection, and the result becomes the format's object type info.
                _wydr.OptimaObjectTypeInfo = ((dynamic)JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag")).Item(_Filtr);

                // Standard formats use source 0, and any other format uses source 1.
                if (czyWydrukStandardowy)
                {
                    _wydr.ZrodloID = 0;
                }
                else
                {
                    _wydr.ZrodloID = 1;
                }

                _wydr.ID = _Raport;
                // WczytajDane runs after ID and source are set; the filter, sorting, copies and
                // device are assigned after it.
                _wydr.WczytajDane();

                // A blank or whitespace filter leaves FiltrTPS and FiltrSQL as they are after
                // loading; otherwise the same text goes to both.
                if (_Filtr.Trim() != "")
                {
                    _wydr.FiltrTPS = _Filtr;
                    _wydr.FiltrSQL = _wydr.FiltrTPS;
                }

                _wydr.Sortowanie = "";
                _wydr.IloscKopii = 1;
                // One copy, no sorting, device 2 with the target file name.
                _wydr.Urzadzenie = 2;
                _wydr.NazwaPliku = _Nazwa_Pliku;

                if (_ZmienneDynamiczne != null)
                {
                    // Each entry is indexed with [0] as the variable name and [1] as its value,
                    // e.g. a two-element array {"Nr", 5}.
                    foreach (dynamic parametrDyn in _ZmienneDynamiczne)
                    {
                        // Created by ProgID through Interaction, not through the session; a
                        // repeated name is written under the same dictionary key as the earlier
                        // one.
                        dynamic _ZmiennaDyn = Interaction.CreateObject("CDN.ZmiennaDyn", "");
                        _ZmiennaDyn.Nazwa = parametrDyn[0];
                        _ZmiennaDyn.Wartosc = parametrDyn[1];
                        ((CDNLib.IDictionary)WydrukOpcjeSlownik)[(object)_ZmiennaDyn.Nazwa] = (object)_ZmiennaDyn;
                    }
                }

                // With no variable list the dictionary is passed empty.
                _wydr.Wykonaj(WydrukOpcjeSlownik);

                return true;
            }
            catch (Exception ex)
            {
                // The method name in the message tells the two methods' entries apart.
                Module_Form_Status.Form_Status_Dodaj_Opis("#CBłąd => JK_OPT_Drukuj_Do_PDF => " + ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Same steps as JK_OPT_Drukuj_Do_PDF, but to the printer (device 1). Errors are reported under this method's name.
        /// </summary>
        public static bool JK_OPT_Drukuj(CDNBase.AdoSessionClass JK_OPT_Sesja, bool czyWydrukStandardowy, int _Raport, string _Filtr, ArrayList _ZmienneDynamiczne = null)
        {
            try
            {
                Dictionary WydrukOpcjeSlownik = (Dictionary)JK_OPT_Sesja.CreateObject("CDNLib.Dictionary");

                Optima.Common.Logic.Wydruki.WydrFormat _wydr = (Optima.Common.Logic.Wydruki.WydrFormat)JK_OPT_Sesja.CreateObject("CDN.WydrFormat");
                // Same lookup by filter as in the PDF method.
                _wydr.OptimaObjectTypeInfo = ((dynamic)JK_OPT_Sesja.CreateObject("CDN.DokumentyHaMag")).Item(_Filtr);

                if (czyWydrukStandardowy)
                {
                    _wydr.ZrodloID = 0;
                }
                else
                {
                    _wydr.ZrodloID = 1;
                }

                _wydr.ID = _Raport;
                _wydr.WczytajDane();

                if (_Filtr.Trim() != "")
                {
                    _wydr.FiltrTPS = _Filtr;
                    _wydr.FiltrSQL = _wydr.FiltrTPS;
                }

                _wydr.Sortowanie = "";
                _wydr.IloscKopii = 1;
                // Device 1, and no file name is set, unlike the PDF method.
                _wydr.Urzadzenie = 1;

                if (_ZmienneDynamiczne != null)
                {
                    foreach (dynamic parametrDyn in _ZmienneDynamiczne)
                    {
                        dynamic _ZmiennaDyn = Interaction.CreateObject("CDN.ZmiennaDyn", "");
                        _ZmiennaDyn.Nazwa = parametrDyn[0];
                        _ZmiennaDyn.Wartosc = parametrDyn[1];
                        ((CDNLib.IDictionary)WydrukOpcjeSlownik)[(object)_ZmiennaDyn.Nazwa] = (object)_ZmiennaDyn;
                    }
                }

                // Runs with the same dictionary built from the optional variable list.
                _wydr.Wykonaj(WydrukOpcjeSlownik);

                return true;
            }
            catch (Exception ex)
            {
                // A null filter or any COM failure ends here with false.
                Module_Form_Status.Form_Status_Dodaj_Opis("#CBłąd => JK_OPT_Drukuj => " + ex.Message);
                return false;
            }
        }
    }
}
