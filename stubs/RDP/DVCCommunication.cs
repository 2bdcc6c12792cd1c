// Stand-in for the RDP dynamic virtual channel (Windows' wtsapi32) and for the client-side program
// behind it. Requests ("command|param", UTF-16) are answered at once, in the client's reply format,
// against a folder standing for the client machine:
// - the folder is the appSettings key "RdpClientFolder" of the running program's config (a relative
//   one under the system temp directory), by default "RdpClient" there; its "Temp" subfolder is the
//   client's temporary folder. Relative names resolve inside the folder, and so do drive paths
//   ("C:\a\b" is <folder>/C/a/b) where the machine has no drives.
// - rdpsavefile writes the raw chunks that follow until the announced size is reached (an empty name
//   gets a new temporary name); uploadfile sends the file in chunks and then an empty block.
// - dialogs answer as a user who accepts the suggestion: the save dialog takes the suggested name
//   ("dokument" when none, with the filter's extension), the folder dialog the suggested folder, the
//   open dialogs the files the first filter shows in the initial folder (the single one the first of
//   them). A suggested folder that does not exist, or nothing to choose, makes the user cancel.
// - executefile opens nothing: it notes "file|application" as a line of <folder>/executed.log and
//   reports no process id; remoteprocessexists looks at this machine's processes.
// - the certificate store holds the certificate "CN=<user name>" (thumbprint: SHA-1 of that name,
//   store id 1); certificate_select_with_params offers it when its name contains the params, else
//   the user cancels. Signing appends to the file "<!--kind thumbprint HMAC-SHA256-->" (keyed by
//   the thumbprint, over the bytes before it), which hassignature verifies.
// - scan writes a white page in the requested image format under the requested name into the
//   client's temporary folder; no name to scan into makes the user cancel.
// - bank (cdc*) and JPK (safstorage*) answers are files computed from the request files (SHA-256
//   references); the VAT status is 1 when the NIP's check digit holds, else 0.
// Anything that fails is answered "<command>error|<message>".
namespace DVCCommunicationServer
{
    using System;
    using System.Configuration;
    using System.Diagnostics;
    using System.Drawing;
    using System.Drawing.Imaging;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using System.Security.Cryptography;
    using System.Text;
    using System.Xml.Linq;

    public class DVCCommunication
    {
        // A channel chunk of 1600 bytes less the 2 the sender keeps.
        private const int ChunkLength = 1600 - 2;

        private static readonly Encoding Latin1 = Encoding.GetEncoding("iso-8859-1");

        private FileStream incoming;
        private long incomingLeft;
        private string pendingUpload;
        private FileStream outgoing;

        public DVCCommunication(string channelName)
        {
        }

        private static string Folder
        {
            get
            {
                string folder = ConfigurationManager.AppSettings["RdpClientFolder"];
                folder = Path.GetFullPath(Path.Combine(Path.GetTempPath(), String.IsNullOrEmpty(folder) ? "RdpClient" : folder));
                Directory.CreateDirectory(Path.Combine(folder, "Temp"));
                return folder;
            }
        }

        private static string CertName => "CN=" + Environment.UserName;

        private static string Thumbprint =>
            BitConverter.ToString(SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes(CertName))).Replace("-", "");

        /// <summary>
        /// Every caller waits for the reply (noWait false); the stand-in answers at once either way.
        /// </summary>
        public byte[] VirtualChannelSendCommand(byte[] data, bool noWait)
        {
            string[] request = Split(Encoding.Unicode.GetString(data), '|');
            string reply;
            try
            {
                reply = Answer(request[0], request[1]);
            }
            catch (Exception ex)
            {
                reply = request[0] + "error|" + ex.Message;
            }
            return Encoding.Unicode.GetBytes(reply);
        }

        /// <summary>
        /// One chunk of the file the last rdpsavefile announced; data with no file announced is dropped.
        /// </summary>
        public void SetRawData(byte[] data)
        {
            if (incoming == null)
                return;
            incoming.Write(data, 0, data.Length);
            incomingLeft -= data.Length;
            if (incomingLeft <= 0)
                EndIncoming();
        }

        /// <summary>
        /// Opens the file the last uploadfile named for sending.
        /// </summary>
        public void GetRawDataPrepare()
        {
            outgoing?.Close();
            outgoing = File.OpenRead(pendingUpload);
            pendingUpload = null;
        }

        /// <summary>
        /// The next chunk of the file being sent; an empty block ends it.
        /// </summary>
        public byte[] GetRawData()
        {
            byte[] chunk = new byte[ChunkLength];
            int read = outgoing.Read(chunk, 0, chunk.Length);
            if (read == 0)
            {
                outgoing.Close();
                outgoing = null;
            }
            Array.Resize(ref chunk, read);
            return chunk;
        }

        private string Answer(string command, string param)
        {
            string[] p;
            string path;
            switch (command)
            {
                case "gettemppath":
                    return "gettemppath|" + Path.Combine(Folder, "Temp") + Path.DirectorySeparatorChar;
                case "deletefile":
                    File.Delete(Resolve(param));
                    return "deletefileok";
                case "fileexist":
                    return "fileexist|" + (File.Exists(Resolve(param)) ? 1 : 0);
                case "directoryexist":
                    return "directoryexist|" + (Directory.Exists(Resolve(param)) ? 1 : 0);
                case "createdirectory":
                    Directory.CreateDirectory(Resolve(param));
                    return "createdirectoryok";
                case "fileprop":
                    FileInfo fi = new FileInfo(Resolve(param));
                    return String.Join("|", "fileprop", fi.FullName, fi.Length,
                        fi.LastWriteTime.ToString(CultureInfo.GetCultureInfo("en-US")), fi.IsReadOnly ? 1 : 0);
                case "setreadonly":
                    p = Split(param, '|');
                    new FileInfo(Existing(p[0])).IsReadOnly = p[1] != "0";
                    return "setreadonlyok";
                case "copyfile":
                    p = Split(param, ';');
                    File.Copy(Existing(p[0]), Resolve(p[1]), true);
                    return "copyfileok";
                case "getfiles":
                    p = Split(param, ';');
                    string[] files = Directory.GetFiles(Resolve(p[0]), p[1] == "" ? "*" : p[1]);
                    Array.Sort(files, StringComparer.Ordinal);
                    return "getfilesok|" + WriteText(NewTempFile(".txt"), String.Join("\r\n", files));
                case "rdpsavefile":
                    // The size is the last field: a name may hold ';'.
                    p = new[] { param.Substring(0, param.LastIndexOf(';')), param.Substring(param.LastIndexOf(';') + 1) };
                    path = p[0] == "" ? NewTempFile(".tmp") : Resolve(p[0]);
                    EndIncoming();
                    Directory.CreateDirectory(Path.GetDirectoryName(path));
                    incoming = File.Create(path);
                    incomingLeft = long.Parse(p[1]);
                    if (incomingLeft == 0)
                        EndIncoming();
                    return "rdpsavefileok|" + path;
                case "uploadfile":
                    pendingUpload = Existing(param);
                    return "uploadfileok";
                case "savefiledialog":
                    p = Split(param, ';');
                    path = p[0] == "" ? "dokument" : p[0];
                    if (Path.GetExtension(path) == "")
                        path += Path.GetExtension(Patterns(p[1])[0]).Replace("*", "");
                    path = Path.GetFullPath(Resolve(path));
                    return Directory.Exists(Path.GetDirectoryName(path)) ? "savefiledialogok|" + path : "savefiledialogcancel";
                case "folderbrowserdialog":
                    path = Path.GetFullPath(Resolve(param));
                    return Directory.Exists(path) ? "folderbrowserdialogok|" + path : "folderbrowserdialogcancel";
                case "openfiledialog":
                case "openfiledialogmulti":
                    p = Split(param, ';');
                    path = Resolve(p[0]);
                    files = Directory.Exists(path)
                        ? Patterns(p[1]).SelectMany(f => Directory.GetFiles(path, f.Trim())).Distinct().OrderBy(f => f, StringComparer.Ordinal).ToArray()
                        : new string[0];
                    if (files.Length == 0)
                        return command + "cancel";
                    if (command == "openfiledialog")
                        return "openfiledialogok|" + files[0];
                    return "openfiledialogmultiok|" + WriteText(NewTempFile(".xml"), new XElement("files", files.Select(f => new XElement("file", f))).ToString());
                case "executefile":
                    p = Split(param, '|');
                    if (p[0] != "")
                        Existing(p[0]);
                    File.AppendAllText(Path.Combine(Folder, "executed.log"), param + Environment.NewLine);
                    return "executefileok|";
                case "remoteprocessexists":
                    try
                    {
                        Process.GetProcessById(int.Parse(param)).Dispose();
                        return "remoteprocessexistsok|1";
                    }
                    catch (ArgumentException)
                    {
                        return "remoteprocessexistsok|0";
                    }
                case "selectcertyficate":
                    return "selectcertyficateok|" + Thumbprint + "|" + CertName;
                case "certificate_select_with_params":
                    return CertName.IndexOf(param, StringComparison.OrdinalIgnoreCase) >= 0
                        ? "certificate_select_with_params_ok|" + Thumbprint + "|" + CertName
                        : "certificate_select_with_params_cancel";
                case "certificate_view":
                    return String.Equals(param, Thumbprint, StringComparison.OrdinalIgnoreCase)
                        ? "certificate_select_with_params_ok" : "certificate_select_with_params_notfound";
                case "sign":
                    p = Split(param, ';');
                    return "signok|" + SignFile("sign", p[0], p[0], p[1]);
                case "signpkcs7":
                    p = Split(param, ';');
                    SignFile("pkcs7", p[0], p[0], p[1]);
                    return "signpkcs7ok";
                case "signpdf":
                    p = Split(param, ';');
                    if (int.Parse(p[1]) > 1)
                        throw new ArgumentException("Nie znaleziono certyfikatu " + p[1]);
                    SignFile("pdf", p[0], p[0], "");
                    return "signpdfok|1;" + CertName;
                case "signpdfthumbprint":
                    p = Split(param, ';');
                    return "signpdfthumbprintok|" + SignFile("pdf", p[0], p[0], p[1]) + ";" + CertName;
                case "hassignature":
                    byte[] data = File.ReadAllBytes(Existing(param));
                    string text = Latin1.GetString(data);
                    int at = text.LastIndexOf("\r\n<!--", StringComparison.Ordinal);
                    p = at < 0 ? new string[0] : text.Substring(at + 6).Split(' ');
                    bool signed = p.Length == 3 && Latin1.GetString(Trailer(p[0], p[1], data.Take(at).ToArray())) == text.Substring(at);
                    return "hassignatureok|" + (signed ? 1 : 0);
                case "xadessign":
                case "xadessignjpk":
                    p = Split(param, '|');
                    XDocument.Load(Existing(p[0]));
                    SignFile("xades", p[0], p[1], "");
                    return "xadessignok";
                case "scan":
                    p = param.Split(';');
                    if (p[2] == "")
                        return "scancancel";
                    ImageFormat format = (ImageFormat)(typeof(ImageFormat).GetProperty(p[1], BindingFlags.Public | BindingFlags.Static | BindingFlags.IgnoreCase)
                        ?? throw new NotSupportedException("Nieobsługiwany format " + p[1])).GetValue(null);
                    path = Path.Combine(Folder, "Temp", p[2]);
                    using (Bitmap page = new Bitmap(210, 297))
                    {
                        using (Graphics g = Graphics.FromImage(page))
                            g.Clear(Color.White);
                        page.Save(path, format);
                    }
                    return "scanok|" + path;
                case "safstorage":
                    return "safstorageok|" + Reference(File.ReadAllBytes(Existing(Split(param, ';')[1])));
                case "safstoragecheckstatus":
                    bool known = param.Length == 32 && param.All(Uri.IsHexDigit);
                    return "safstoragecheckstatusok|" + WriteText(NewTempFile(".res"), new XElement("Status",
                        new XElement("ReferenceNumber", param), new XElement("Code", known ? 200 : 404),
                        new XElement("Description", known ? "Przetwarzanie dokumentu zakończone poprawnie" : "Nieznany numer referencyjny")).ToString());
                case "safstorageproxyuser":
                case "safstorageproxyserversettings":
                case "safstoragesetremembercertificate":
                    return command + "ok";
                case "safstorageuploadfiles":
                    XElement info = XElement.Parse(ReadText(Existing(param)));
                    files = info.Element("fileToUpload").Elements("file").Select(f => Existing(f.Value)).ToArray();
                    return "safstorageuploadfilesok|" + WriteText(NewTempFile(".res"), new XElement("Upload",
                        new XElement("ReferenceNumber", Reference(Encoding.UTF8.GetBytes(info.Element("docType").Value + String.Concat(files.Select(f => Hash(File.ReadAllBytes(f))))))),
                        files.Select(f => new XElement("File", Path.GetFileName(f)))).ToString());
                case "safstoragepreparemetadata":
                case "safstoragepreparemetadatafromcontent":
                    info = XElement.Parse(ReadText(Existing(param)));
                    bool fromContent = command.EndsWith("fromcontent");
                    XElement init = new XElement("InitUpload", new XElement("DocumentType", info.Element("docType").Value),
                        new XElement("Version", info.Element("apiVersion").Value));
                    foreach (XElement f in info.Element("fileToUpload").Elements("file"))
                    {
                        string arg = ReadText(Existing(f.Value));
                        data = fromContent ? Encoding.UTF8.GetBytes(arg) : File.ReadAllBytes(Existing(arg));
                        init.Add(new XElement("Document", new XElement("FileName", Path.GetFileName(fromContent ? f.Value : arg)),
                            new XElement("ContentLength", data.Length), new XElement("HashValue", Convert.ToBase64String(SHA256.Create().ComputeHash(data)))));
                    }
                    path = NewTempFile(".res");
                    File.WriteAllBytes(path, Encoding.UTF8.GetBytes(init.ToString()));
                    return command + "ok|" + path;
                case "safstorageuploadsignedfiles":
                    return "safstorageuploadsignedfilesok|" + WriteText(NewTempFile(".res"), new XElement("Upload",
                        new XElement("ReferenceNumber", Reference(File.ReadAllBytes(Existing(param))))).ToString());
                case "kontrahentgetstatusvat":
                    int[] d = param.Where(Char.IsDigit).Select(c => c - '0').ToArray();
                    if (d.Length != 10)
                        throw new ArgumentException("Nieprawidłowy NIP " + param);
                    int[] w = { 6, 5, 7, 2, 3, 4, 5, 6, 7 };
                    return "kontrahentgetstatusvatok|" + (w.Select((x, i) => x * d[i]).Sum() % 11 == d[9] ? 1 : 0);
                default:
                    if (!command.StartsWith("cdc"))
                        throw new NotSupportedException("Nieznane polecenie " + command);
                    // The bank's answer names the request file and carries a reference computed from it.
                    return command + "ok|" + WriteText(NewTempFile(".xml"), new XElement(command,
                        new XElement("Request", param), new XElement("Reference", Reference(File.ReadAllBytes(Existing(param))))).ToString());
            }
        }

        private void EndIncoming()
        {
            incoming?.Close();
            incoming = null;
        }

        /// <summary>
        /// Signs the client file name into target with the certificate of that thumbprint (empty: the
        /// user's own) and returns the thumbprint used.
        /// </summary>
        private static string SignFile(string kind, string name, string target, string thumbprint)
        {
            if (thumbprint == "")
                thumbprint = Thumbprint;
            if (!String.Equals(thumbprint, Thumbprint, StringComparison.OrdinalIgnoreCase))
                throw new ArgumentException("Nie znaleziono certyfikatu " + thumbprint);
            byte[] data = File.ReadAllBytes(Existing(name));
            File.WriteAllBytes(Resolve(target), data.Concat(Trailer(kind, thumbprint, data)).ToArray());
            return thumbprint;
        }

        private static byte[] Trailer(string kind, string thumbprint, byte[] data) =>
            Latin1.GetBytes("\r\n<!--" + kind + " " + thumbprint + " "
                + Convert.ToBase64String(new HMACSHA256(Encoding.ASCII.GetBytes(thumbprint)).ComputeHash(data)) + "-->");

        private static string Hash(byte[] data) =>
            BitConverter.ToString(SHA256.Create().ComputeHash(data)).Replace("-", "").ToLowerInvariant();

        private static string Reference(byte[] data) => Hash(data).Substring(0, 32);

        /// <summary>
        /// The patterns of a dialog filter's first entry ("Pliki (*.csv)|*.csv" gives "*.csv"); no filter shows every file.
        /// </summary>
        private static string[] Patterns(string filter)
        {
            string[] parts = filter.Split('|');
            return (parts.Length > 1 ? parts[1] : parts[0] == "" ? "*" : parts[0]).Split(';');
        }

        private static string[] Split(string text, char separator)
        {
            int at = text.IndexOf(separator);
            return at < 0 ? new[] { text, "" } : new[] { text.Substring(0, at), text.Substring(at + 1) };
        }

        private static string Resolve(string name)
        {
            if (Path.IsPathRooted(name))
                return name;
            if (name.Length > 1 && name[1] == ':')
                name = name.Remove(1, 1);
            return Path.Combine(Folder, name.Replace('\\', Path.DirectorySeparatorChar));
        }

        private static string Existing(string name)
        {
            string path = Resolve(name);
            if (!File.Exists(path))
                throw new FileNotFoundException("Nie znaleziono pliku " + path);
            return path;
        }

        private static string NewTempFile(string extension) =>
            Path.Combine(Folder, "Temp", Guid.NewGuid().ToString("N") + extension);

        /// <summary>
        /// Writes UTF-16 without a byte order mark, as the server reads it back.
        /// </summary>
        private static string WriteText(string path, string text)
        {
            File.WriteAllBytes(path, Encoding.Unicode.GetBytes(text));
            return path;
        }

        private static string ReadText(string path) => Encoding.Unicode.GetString(File.ReadAllBytes(path));
    }
}
