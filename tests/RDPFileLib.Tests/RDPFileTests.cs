/*
 * Exercises RDPFile end to end against a client machine that is a local folder named by a setting
 * and resolved against the temp path. Files are sent, fetched, queried, copied and deleted, and
 * dialogs and certificate selection answer as a user would. The tests also cover running files,
 * signing bytes, PDFs and XML, scanning, and bank and JPK requests. Input reaches the client
 * through Wyslij, and results are read straight from the client folder. Failure cases check that
 * an unexpected reply becomes an exception built from its error field. Several tests check that
 * helper files on the client and locally are removed.
 */
using Xunit;

// RDPFile shares one channel (a static field) and the tests share one client folder.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace RDPFileLib.Tests
{
    using System;
    using System.Configuration;
    using System.Diagnostics;
    using System.IO;
    using System.Linq;
    using System.Security.Cryptography;
    using System.Text;
    using System.Windows.Forms;
    using System.Xml.Linq;

    /// <summary>
    /// Each request family of RDPFile on the channel stand-in, whose client machine is the folder
    /// named by the RdpClientFolder setting (App.config), emptied before each test.
    /// </summary>
    public class RDPFileTests : IDisposable
    {
        private readonly RDPFile rdp = new RDPFile();
        /// <summary>
        /// GetFullPath gives an absolute, normalised path, so Klient can build expected values to
        /// compare with paths RDPFile reports.
        /// </summary>
        private readonly string klient = Path.GetFullPath(Path.Combine(Path.GetTempPath(), ConfigurationManager.AppSettings["RdpClientFolder"]));
        /// <summary>
        /// This local scratch file has a unique name. Every Wyslij in a test reuses it, and the
        /// signing tests also use it as the PDF to sign.
        /// </summary>
        private readonly string lokalny = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".lok");

        public RDPFileTests()
        {
            // Deleting first clears anything an interrupted run left behind before the empty
            // folder is created.
            Usun();
            Directory.CreateDirectory(klient);
        }

        public void Dispose()
        {
            Usun();
            File.Delete(lokalny);
        }

        private void Usun()
        {
            // Directory.Delete throws when the folder is missing, hence the check. The true
            // argument removes its contents recursively.
            if (Directory.Exists(klient))
                Directory.Delete(klient, true);
        }

        private string Klient(string nazwa) => Path.Combine(klient, nazwa);

        /// <summary>
        /// Lists the files left in the client's Temp folder. Several tests expect it to be empty,
        /// which shows that the client-side helper files were deleted.
        /// </summary>
        private string[] Tymczasowe() => Directory.GetFiles(Klient("Temp"));

        /// <summary>
        /// SaveFileToRemoteClient takes a local path, so the bytes go through the scratch file
        /// first. Each call overwrites what the previous one wrote there.
        /// </summary>
        private void Wyslij(string nazwa, byte[] dane)
        {
            File.WriteAllBytes(lokalny, dane);
            rdp.SaveFileToRemoteClient(nazwa, lokalny);
        }

        private static byte[] Losowe(int rozmiar)
        {
            byte[] dane = new byte[rozmiar];
            // Seeding with the size gives the same bytes for a given size on every run.
            new Random(rozmiar).NextBytes(dane);
            return dane;
        }

        [Theory]
        [InlineData(4000)] // 1598 + 1598 + 804 bytes each way
        [InlineData(0)]    // no chunk, the upload ends at once
        public void Plik_WyslanyIPobrany_JestTakiSam(int rozmiar)
        {
            byte[] dane = Losowe(rozmiar);

            Wyslij(@"Dokumenty\plik.bin", dane);
            Assert.Equal(dane, File.ReadAllBytes(Klient("Dokumenty/plik.bin")));
            Assert.Equal(rozmiar, rdp.FileSize(@"Dokumenty\plik.bin"));

            string pobrany = lokalny + ".pob";
            // Fetches the client file back into a second local file, so the round trip is compared
            // with the original bytes.
            rdp.UploadFileFromRemoteClient(@"Dokumenty\plik.bin", pobrany);
            byte[] wynik = File.ReadAllBytes(pobrany);
            // Deleted before the assert, because Dispose removes only the scratch file.
            File.Delete(pobrany);
            Assert.Equal(dane, wynik);

            // The scratch file still holds dane. The temporary copy must therefore match it and
            // land directly in the client's Temp folder.
            rdp.SaveTempFileToRemoteClient(out string tymczasowy, lokalny);
            Assert.Equal(Klient("Temp"), Path.GetDirectoryName(tymczasowy));
            Assert.Equal(dane, File.ReadAllBytes(tymczasowy));
        }

        [Fact]
        public void Zapytania_OPlikachIFolderach()
        {
            // GetTempPath reports the client's Temp folder with a trailing separator, which
            // Klient("Temp") lacks.
            Assert.Equal(Klient("Temp") + Path.DirectorySeparatorChar, rdp.GetTempPath());

            Assert.False(rdp.DirectoryExist("Raporty"));
            rdp.CreateDirectory("Raporty");
            Assert.True(rdp.DirectoryExist("Raporty"));
            // An existing empty folder yields an empty list, not an error.
            Assert.Empty(rdp.GetFiles("Raporty", "*.txt"));

            Wyslij(@"Raporty\a.txt", Encoding.UTF8.GetBytes("raport"));
            Assert.True(rdp.FileExist(@"Raporty\a.txt"));
            rdp.CopyFile(@"Raporty\a.txt", @"Raporty\b.txt");
            // The order a then b is asserted, so the listed paths must come back in this order.
            Assert.Equal(new[] { Klient("Raporty/a.txt"), Klient("Raporty/b.txt") }, rdp.GetFiles("Raporty", "*.txt"));
            Assert.Empty(Tymczasowe()); // the list file is deleted on the client too

            var fp = rdp.GetFileProperties(@"Raporty\b.txt");
            DateTime zmieniony = File.GetLastWriteTime(Klient("Raporty/b.txt"));
            Assert.Equal(Klient("Raporty/b.txt"), fp.FilePath);
            Assert.Equal(6, fp.FileSize);
            // Compared with the sub-second part cut off. A write time of 12:00:05.730 is expected
            // as 12:00:05.000.
            Assert.Equal(zmieniony.AddTicks(-(zmieniony.Ticks % TimeSpan.TicksPerSecond)), fp.DateMod);
            Assert.Equal(fp.DateMod, rdp.FileModifiedTime(@"Raporty\b.txt"));
            Assert.False(fp.IsReadonly);

            // Setting and clearing the flag are each checked through FileIsReadOnly.
            rdp.SetFileReadOnly(@"Raporty\b.txt", true);
            Assert.True(rdp.FileIsReadOnly(@"Raporty\b.txt"));
            rdp.SetFileReadOnly(@"Raporty\b.txt", false);
            Assert.False(rdp.FileIsReadOnly(@"Raporty\b.txt"));

            rdp.DeleteFile(@"Raporty\a.txt");
            Assert.False(rdp.FileExist(@"Raporty\a.txt"));
        }

        [Fact]
        public void Odpowiedz_Nieoczekiwana_RzucaWyjatekZNia()
        {
            // a.txt exists, so CreateDirectory("a.txt") fails on a name that a file already takes.
            // The other calls use names that do not exist.
            Wyslij("a.txt", new byte[] { 1 });

            // Each of these throws ApplicationException carrying the whole reply, whose first
            // field before | names the failed request.
            Assert.StartsWith("fileproperror|", Assert.Throws<ApplicationException>(() => rdp.FileSize("brak.txt")).Message);
            Assert.StartsWith("fileproperror|", Assert.Throws<ApplicationException>(() => rdp.UploadFileFromRemoteClient("brak.txt", lokalny)).Message);
            Assert.StartsWith("createdirectoryerror|", Assert.Throws<ApplicationException>(() => rdp.CreateDirectory("a.txt")).Message);
            Assert.StartsWith("setreadonlyerror|", Assert.Throws<ApplicationException>(() => rdp.SetFileReadOnly("brak.txt", true)).Message);
            Assert.StartsWith("executefileerror|", Assert.Throws<ApplicationException>(() => rdp.ExecuteFile("brak.txt")).Message);
            // Locals give the ref arguments a place inside the lambdas.
            Assert.StartsWith("signpdferror|", Assert.Throws<ApplicationException>(() => { int id = 1; rdp.SignPdfOnRemoteClient(ref id, "brak.pdf", out _); }).Message);
            Assert.StartsWith("scanerror|", Assert.Throws<ApplicationException>(() => { string n = "s.xyz"; rdp.Scan(ref n, true, "xyz"); }).Message);
            // The copy reports the two paths, not the reply.
            Assert.Equal("Nie powiodło się kopiowanie brak.txt do b.txt", Assert.Throws<Exception>(() => rdp.CopyFile("brak.txt", "b.txt")).Message);
            // GetFiles keeps only the reply's first field.
            Assert.Equal("getfileserror", Assert.Throws<Exception>(() => rdp.GetFiles("Brak", "*")).Message);
        }

        [Fact]
        public void Okna_Dialogowe_OdpowiadajaJakUzytkownik()
        {
            // Sent out of name order. The single-file dialog still answers a.txt, and the
            // multi-select list comes back sorted by name across both patterns.
            Wyslij(@"Raporty\b.txt", new byte[] { 1 });
            Wyslij(@"Raporty\a.txt", new byte[] { 2 });
            Wyslij(@"Raporty\c.csv", new byte[] { 3 });

            string nazwa = @"Raporty\raport";
            // In an existing folder, the save dialog appends the filter's extension and returns
            // the full client path.
            Assert.Equal(DialogResult.OK, rdp.ShowSaveFileDialog(ref nazwa, "Pliki (*.csv)|*.csv"));
            Assert.Equal(Klient("Raporty/raport.csv"), nazwa);

            string folder = "Raporty";
            Assert.Equal(DialogResult.OK, rdp.FolderBrowserDialog(ref folder));
            Assert.Equal(Klient("Raporty"), folder);

            Assert.Equal(DialogResult.OK, rdp.ShowOpenFileDialog(out string plik, "Tekst (*.txt)|*.txt", "Raporty"));
            Assert.Equal(Klient("Raporty/a.txt"), plik);

            Assert.Equal(DialogResult.OK, rdp.ShowOpenFileDialogMulti(out string[] pliki, "Tekst i CSV|*.txt;*.csv", "Raporty"));
            Assert.Equal(new[] { "a.txt", "b.txt", "c.csv" }, pliki.Select(Path.GetFileName));
            Assert.Empty(Tymczasowe()); // the XML list is deleted on the client
        }

        [Fact]
        public void Okna_Dialogowe_Anulowane_DajaCancelIPusteWyniki()
        {
            // Every dialog pointed at the missing folder Brak answers Cancel and clears its ref or
            // out value to an empty string or array.
            string nazwa = @"Brak\raport.csv";
            Assert.Equal(DialogResult.Cancel, rdp.ShowSaveFileDialog(ref nazwa, "Pliki (*.csv)|*.csv"));
            Assert.Equal("", nazwa);

            string folder = "Brak";
            Assert.Equal(DialogResult.Cancel, rdp.FolderBrowserDialog(ref folder));
            Assert.Equal("", folder);

            Assert.Equal(DialogResult.Cancel, rdp.ShowOpenFileDialog(out string plik, "*.txt", "Brak"));
            Assert.Equal("", plik);

            Assert.Equal(DialogResult.Cancel, rdp.ShowOpenFileDialogMulti(out string[] pliki, "*.txt", "Brak"));
            Assert.Empty(pliki);

            // An issuer that matches no certificate gives an empty thumbprint and name.
            rdp.CertificateSelectWithParams("nieznany wystawca", out string odcisk, out string certyfikat);
            Assert.Equal("", odcisk);
            Assert.Equal("", certyfikat);

            string skan = "";
            // An empty file name makes the scan report false.
            Assert.False(rdp.Scan(ref skan, true, "png"));
        }

        [Fact]
        public void Uruchomienie_Pliku_IProcesu()
        {
            Wyslij("a.txt", new byte[] { 1 });

            // Both forms return -1. The client appends one line per run to executed.log as
            // file|program, with an empty program when none is given.
            Assert.Equal(-1, rdp.ExecuteFile("a.txt", "notepad.exe"));
            Assert.Equal(-1, rdp.ExecuteFile("a.txt"));
            Assert.Equal(new[] { "a.txt|notepad.exe", "a.txt|" }, File.ReadAllLines(Klient("executed.log")));

            // The current test process runs on the same machine as the client folder, so its id is
            // found.
            Assert.True(rdp.RemoteProcessExists(Process.GetCurrentProcess().Id));
        }

        /// <summary>
        /// The columns are channel, application, path, content, expected written file relative to
        /// the client (Temp for the client's temp folder, null for none), its bytes as hex, and the
        /// expected executed.log line, where {0} stands for the written file's path.
        /// </summary>
        [Theory]
        [InlineData("file", "", @"C:\Raporty\r.txt", "Zażółć", "C/Raporty/r.txt", "5A61BFF3B3E6", "")]
        [InlineData("app", "", @"C:\Raporty\r.txt", "Zażółć", "C/Raporty/r.txt", "5A61BFF3B3E6", @"C:\Raporty\r.txt|")]
        [InlineData("app", "", @"C:\Raporty\r.txt", "(wynik pusty)", null, null, "")]
        [InlineData("appb", "", ".csv", "4142", "dokument.csv", "4142", "{0}|")]
        [InlineData("app", "excel.exe", @"C:\Raporty\r.txt", "ab", "C/Raporty/r.txt", "6162", @"C:\Raporty\r.txt|excel.exe")]
        [InlineData("app", "excel.exe", "", "ab", "Temp", "6162", "{0}|excel.exe")]
        [InlineData("app", "https://example.com/raport", "", "a", null, null, "|https://example.com/raport")]
        public void VirtualChannelSend_Galezie(string kanal, string aplikacja, string sciezka, string tresc, string plik, string bajty, string uruchomione)
        {
            // With "file", the content is written and nothing is run. With "app", it is also run.
            // The empty-result text writes and runs nothing. With "appb", the content is taken as
            // hex and the path as an extension, giving dokument.csv. An empty path saves to Temp,
            // a drive path like C:\ maps under the client's C folder, and an address as
            // application with no content file is only logged.
            rdp.VirtualChannelSend(kanal, aplikacja, sciezka, tresc);

            // executed.log is the run log, not a delivered file, so it is left out.
            string[] zapisane = Directory.GetFiles(klient, "*", SearchOption.AllDirectories).Where(f => !f.EndsWith("executed.log")).ToArray();
            if (plik == null)
            {
                Assert.Empty(zapisane);
            }
            else
            {
                string zapisany = Assert.Single(zapisane);
                // For Temp only the folder is checked, because the client picks the file name.
                Assert.Equal(plik == "Temp" ? Klient("Temp") : Path.GetDirectoryName(Klient(plik)), Path.GetDirectoryName(zapisany));
                Assert.Equal(bajty, BitConverter.ToString(File.ReadAllBytes(zapisany)).Replace("-", ""));
                // The written path is known only now, so the expected log line is completed here.
                uruchomione = String.Format(uruchomione, zapisany);
            }
            string log = Klient("executed.log");
            // A missing log counts as no run.
            Assert.Equal(uruchomione, File.Exists(log) ? File.ReadAllText(log).TrimEnd() : "");
        }

        [Fact]
        public void Podpis_Bajtow_ZwracaPodpisaneIUsuwaTymczasowe()
        {
            byte[] dane = Guid.NewGuid().ToByteArray();
            // Records the local tmp*.tmp files that exist before signing, so any the signing calls
            // add can be found afterwards.
            string[] przed = Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp");

            Assert.True(rdp.SelectCertificate(out string odcisk, out string certyfikat));
            Assert.StartsWith("CN=", certyfikat);

            // The signed result starts with the original bytes and is longer, and the thumbprint
            // that was used is passed back.
            byte[] podpisane = rdp.Sign(dane, odcisk, out string uzyty);
            Assert.Equal(odcisk, uzyty);
            Assert.Equal(dane, podpisane.Take(dane.Length));
            Assert.True(podpisane.Length > dane.Length);
            Assert.Equal(podpisane, rdp.Sign(dane)); // the chosen certificate

            byte[] pkcs7 = rdp.SignPkcs7(dane, odcisk);
            Assert.Equal(dane, pkcs7.Take(dane.Length));
            // PKCS#7 output also starts with the data but differs from Sign's output.
            Assert.NotEqual(podpisane, pkcs7);

            Assert.StartsWith("podpis", rdp.SignString("podpis", odcisk, out uzyty));

            // A refused certificate still deletes the client copy.
            Assert.StartsWith("signerror|", Assert.Throws<ApplicationException>(() => rdp.Sign(dane, "00", out _)).Message);

            // Neither client Temp leftovers nor new local tmp files holding the data remain,
            // including after the refused call.
            Assert.Empty(Tymczasowe());
            Assert.DoesNotContain(Directory.GetFiles(Path.GetTempPath(), "tmp*.tmp").Except(przed),
                f => File.ReadAllBytes(f).Take(dane.Length).SequenceEqual(dane));

            Wyslij("podpisany.bin", podpisane);
            Assert.True(rdp.HasSignature("podpisany.bin"));
            // Flipping one bit of the first byte makes HasSignature false, so the check covers the
            // content, not only the presence of a signature.
            Wyslij("zmieniony.bin", podpisane.Select((b, i) => i == 0 ? (byte)(b ^ 1) : b).ToArray());
            Assert.False(rdp.HasSignature("zmieniony.bin"));
        }

        [Fact]
        public void Podpis_PdfXadesICertyfikaty()
        {
            rdp.SelectCertificate(out string odcisk, out string certyfikat);

            // The filter cn= is expected to select the same certificate that SelectCertificate
            // chose.
            rdp.CertificateSelectWithParams("cn=", out string wybrany, out string nazwa);
            Assert.Equal(odcisk, wybrany);
            Assert.Equal(certyfikat, nazwa);
            rdp.CertificateView(odcisk, out string wynik);
            Assert.Equal(odcisk, wynik);
            // An unknown thumbprint leaves the result empty.
            rdp.CertificateView("00", out wynik);
            Assert.Equal("", wynik);

            // A minimal PDF header and end marker. Signing keeps these bytes at the start of the
            // file.
            byte[] pdf = Encoding.ASCII.GetBytes("%PDF-1.4\n%%EOF\n");
            File.WriteAllBytes(lokalny, pdf);
            // certId goes in as 0 and comes back as 1, together with the certificate's name.
            int certId = 0;
            rdp.SignPdf(lokalny, ref certId, out nazwa);
            Assert.Equal(1, certId);
            Assert.Equal(certyfikat, nazwa);
            byte[] podpisany = File.ReadAllBytes(lokalny);
            Assert.Equal(pdf, podpisany.Take(pdf.Length));

            File.WriteAllBytes(lokalny, pdf);
            // A lower-case thumbprint comes back unchanged, and the result has the same length as
            // the first signed PDF.
            string wskazany = odcisk.ToLower();
            rdp.SignPdfThumbprint(lokalny, ref wskazany, out nazwa);
            Assert.Equal(odcisk.ToLower(), wskazany);
            Assert.Equal(podpisany.Length, new FileInfo(lokalny).Length);
            Assert.Empty(Tymczasowe());

            Wyslij("jpk.xml", Encoding.UTF8.GetBytes("<JPK />"));
            rdp.SignXadesXmlFile("jpk.xml", "jpk.xml.xades");
            Assert.True(rdp.HasSignature("jpk.xml.xades"));
            // The source XML stays unsigned; only the output file carries the signature.
            Assert.False(rdp.HasSignature("jpk.xml"));
            rdp.SignXadesXmlFile("jpk.xml", "jpk2.xml.xades", true);
            Assert.True(rdp.HasSignature("jpk2.xml.xades"));
            Wyslij("zly.xml", Encoding.UTF8.GetBytes("nie xml"));
            // Text that is not XML is refused with xadessignerror.
            Assert.StartsWith("xadessignerror|", Assert.Throws<ApplicationException>(() => rdp.SignXadesXmlFile("zly.xml", "zly.xades")).Message);
        }

        [Fact]
        public void Skan_ZapisujeStroneWFolderzeTymczasowymKlienta()
        {
            // Only the file name is kept. The page lands in the client's Temp folder, the ref
            // value becomes that path, and the file starts with the PNG signature.
            string nazwa = @"C:\Skany\strona.png";
            Assert.True(rdp.Scan(ref nazwa, true, "png"));
            Assert.Equal(Klient("Temp/strona.png"), nazwa);
            Assert.Equal(new byte[] { 0x89, (byte)'P', (byte)'N', (byte)'G' }, File.ReadAllBytes(nazwa).Take(4));
        }

        [Fact]
        public void Bank_ZwracaPlikOdpowiedzi()
        {
            Wyslij("przelew.xml", Encoding.UTF8.GetBytes("<Przelew />"));
            string odpowiedz;
            // Each lambda makes one bank request with the same input and returns the name of the
            // reply file it received.
            foreach (var polecenie in new Func<string>[]
            {
                () => { rdp.cdcDomesticTransfer(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcForeignTransfer(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcSEPATransfer(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcGetPaymentStatusReport(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcGetStatement(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcGetAccountReport(out odpowiedz, "przelew.xml"); return odpowiedz; },
                () => { rdp.cdcGetAccountBalance(out odpowiedz, "przelew.xml"); return odpowiedz; },
            })
            {
                Assert.True(rdp.FileExist(polecenie()));
            }
            // The seven reply files stay in the client's Temp folder, one per request, whereas
            // other requests delete their helper files.
            Assert.Equal(7, Tymczasowe().Length);

            // Only the reply's first field becomes the message.
            Assert.Equal("cdcSEPATransfererror", Assert.Throws<Exception>(() => rdp.cdcSEPATransfer(out _, "brak.xml")).Message);
        }

        [Fact]
        public void JPK_WysylkaMetadaneIStatus()
        {
            byte[] jpk = Encoding.UTF8.GetBytes("<JPK>1</JPK>");
            Wyslij("jpk.xml", jpk);
            byte[] klucz = { 1, 2, 3 };
            // Records the local helper files matching *.data, *.arg and *.res before the calls.
            // Finding the same set afterwards shows the JPK calls removed theirs.
            string[] przed = Pomocnicze();

            // Replies of these are not read, a failing one too.
            rdp.SAFStorage("https://e-dokumenty.mf.gov.pl", "brak.xml");
            rdp.SAFStorageSetProxyUser("jan", "haslo");
            rdp.SAFStorageSetProxyServerSettings("proxy", "8080");
            rdp.SAFStorageSetRememberCertificate(true);

            // The upload reply is XML holding a 32-character reference number and the name of the
            // sent file.
            XElement wysylka = XElement.Parse(rdp.SAFStorageUploadFiles(new[] { "jpk.xml" }, "JPK_V7M", "2", klucz));
            string numer = (string)wysylka.Element("ReferenceNumber");
            Assert.Equal(32, numer.Length);
            Assert.Equal("jpk.xml", (string)wysylka.Element("File"));

            XElement status = XElement.Parse(rdp.SAFStorageCheckStatus(numer));
            Assert.Equal("200", (string)status.Element("Code"));
            // An unknown reference number gives code 404 in the reply rather than an exception.
            Assert.Equal("404", (string)XElement.Parse(rdp.SAFStorageCheckStatus("zly")).Element("Code"));

            // HashValue is the Base64 SHA-256 of the file bytes. Metadata built from the same text
            // must carry the same hash.
            string skrot = Convert.ToBase64String(SHA256.Create().ComputeHash(jpk));
            XElement metadane = XElement.Parse(Encoding.UTF8.GetString(rdp.SAFStoragePrepareMetadata(new[] { "jpk.xml" }, "JPK_V7M", "2", klucz)));
            Assert.Equal("JPK_V7M", (string)metadane.Element("DocumentType"));
            Assert.Equal(skrot, (string)metadane.Element("Document").Element("HashValue"));
            metadane = XElement.Parse(Encoding.UTF8.GetString(rdp.SAFStoragePrepareMetadataFromContent(new[] { "<JPK>1</JPK>" }, "JPK_V7M", "2", klucz)));
            Assert.Equal(skrot, (string)metadane.Element("Document").Element("HashValue"));

            Assert.Equal(32, ((string)XElement.Parse(rdp.SAFStorageUploadSignedFiles("<Podpisany />")).Element("ReferenceNumber")).Length);

            Assert.Empty(Tymczasowe());
            Assert.Equal(przed, Pomocnicze());

            // A missing file throws Exception with only the reply's first field as its message.
            Assert.Equal("safstorageuploadfileserror", Assert.Throws<Exception>(() => rdp.SAFStorageUploadFiles(new[] { "brak.xml" }, "JPK_V7M", "2", klucz)).Message);
        }

        private static string[] Pomocnicze() =>
            new[] { "*.data", "*.arg", "*.res" }.SelectMany(w => Directory.GetFiles(Path.GetTempPath(), w)).ToArray();

        [Fact]
        public void StatusVat_ZCyfryKontrolnejNip()
        {
            // Dashes are accepted, and changing the last digit gives 0 instead of 1. A number that
            // is too short throws with the reply's first field.
            Assert.Equal(1, rdp.KontrahentGetStatusVat("526-025-02-74"));
            Assert.Equal(0, rdp.KontrahentGetStatusVat("5260250275"));
            Assert.Equal("kontrahentgetstatusvaterror", Assert.Throws<Exception>(() => rdp.KontrahentGetStatusVat("123")).Message);
        }
    }
}
