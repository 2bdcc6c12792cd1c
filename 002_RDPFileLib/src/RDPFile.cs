/*
 * Runs file, dialog, process, certificate, signing, scanning and document-exchange operations on
 * the remote desktop client by sending text commands over one dynamic virtual channel, and exposes
 * them to COM callers. Every request goes through SendCommand, which sends "command|param" as
 * UTF-16 and returns the client's UTF-16 reply; callers split that reply on '|', check the first
 * field against the status word they expect, and read results from the later fields. Bulk data
 * moves in a separate phase on the same channel: SaveFile streams a local file to the client right
 * after an rdpsavefile command, and UploadFile reads raw blocks back right after an uploadfile
 * command, so each transfer command must be followed at once by its data phase. Larger results
 * come back as a file on the client that is pulled into a local temp file, read, and then deleted
 * on both sides. All instances share one static channel object created on first use.
 */
namespace RDPFileLib
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using RDPFileCommon;
	using System.Text;
    using System.Xml;
    using System.Xml.Linq;
    using System.Globalization;

    /// <summary>
    /// With ClassInterfaceType.None, COM clients see only the members of IRDPFile, which is the
    /// default interface; public members outside that interface are reachable only from .NET.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), Guid("acd5530e-2c83-4d6c-8d29-19de639bfed3"), ComDefaultInterface(typeof(IRDPFile)), ProgId("CALREBEX.TerminalFileSystemServer"), ComVisible(true)]
    public class RDPFile : TerminalNative, IRDPFile
    {
        /// <summary>
        /// Shared by every instance of the class; it stays null until the DvcCommunication getter
        /// first runs and is reused for every later command and data transfer.
        /// </summary>
        private static DVCCommunicationServer.DVCCommunication dvcCommunication;

        public static DVCCommunicationServer.DVCCommunication DvcCommunication
        {
            get
            {
                // Lazy creation: the channel object is built on the first call that needs it and
                // kept for the rest of the process, so later calls skip this branch.
                if (dvcCommunication == null)
                {
                    dvcCommunication = new DVCCommunicationServer.DVCCommunication("CALREBEX.TerminalFileSystemClient2");
                }
                return dvcCommunication;
            }
        }

        /// <summary>
        /// Sends the request text as UTF-16 with no command prefix and returns the raw reply
        /// decoded as UTF-16, without the '|' parsing that SendCommand's callers do.
        /// </summary>
        public String TestDVC(String request)
        {
            Byte[] data = Encoding.Unicode.GetBytes(request);
            Byte[] resp = DvcCommunication.VirtualChannelSendCommand(data, false);
            return Encoding.Unicode.GetString(resp);
        }

        /// <summary>
        /// Sends "fileName;filter" and expects "savefiledialogok|path" or "savefiledialogcancel";
        /// any other reply is thrown with the whole reply text as the message.
        /// </summary>
        public DialogResult ShowSaveFileDialog(ref string SaveFileDialog_FileName, string SaveFileDialog_Filter)
        {
            string resp = SendCommand(FileCommand.savefiledialog, SaveFileDialog_FileName + ";" + SaveFileDialog_Filter);

            string[] res = resp.Split('|');

            // Cleared before the reply is checked, so after a cancel or an exception the caller's
            // variable holds an empty string, not the name passed in.
            SaveFileDialog_FileName = "";

            if (res[0] == "savefiledialogok")
            {
                SaveFileDialog_FileName = res[1];
                return DialogResult.OK;
            }
            else if (res[0] == "savefiledialogcancel")
            {
                return DialogResult.Cancel;
            }
            else
                throw new ApplicationException(resp);
        }

        /// <summary>
        /// Sends the starting path as the whole parameter; the ref argument is emptied first and
        /// set only when the client replies "folderbrowserdialogok|path".
        /// </summary>
        public DialogResult FolderBrowserDialog(ref string FolderBrowserDialogPath)
        {
            string resp = SendCommand(FileCommand.folderbrowserdialog, FolderBrowserDialogPath);

            string[] res = resp.Split('|');

            FolderBrowserDialogPath = "";

            if (res[0] == "folderbrowserdialogok")
            {
                FolderBrowserDialogPath = res[1];
                return DialogResult.OK;
            }
            else if (res[0] == "folderbrowserdialogcancel")
            {
                return DialogResult.Cancel;
            }
            else
                throw new ApplicationException(resp);
        }

        /// <summary>
        /// Returns the temp directory on the client machine, not the local one; the reply must be
        /// "gettemppath|path".
        /// </summary>
        public string GetTempPath()
        {
            string resp = SendCommand(FileCommand.gettemppath, "");
            string[] res = resp.Split('|');

            if (res[0] != "gettemppath")
                throw new ApplicationException(resp);

            return res[1];
        }

       /// <summary>
       /// The whole reply must equal "deletefileok"; a reply with extra '|' fields counts as
       /// failure and is thrown.
       /// </summary>
       public void DeleteFile(string remoteClientFileName)
       {
           string resp = SendCommand(FileCommand.deletefile, remoteClientFileName);

           if (resp != "deletefileok")
                throw new ApplicationException(resp);
       }

		/// <summary>
		/// Streams a local file to a client path the caller chooses. The parameter is "name;size",
		/// for example "C:\\out\\a.txt;2048", so the client knows how many bytes will follow.
		/// </summary>
		public void SaveFileToRemoteClient(string RemoteClientFileName, string LocalFile)
		{
			using (FileStream fs = File.Open(LocalFile, FileMode.Open, FileAccess.Read, FileShare.Read))
			{
				long filesize = fs.Length;
				string resp = SendCommand(FileCommand.rdpsavefile, RemoteClientFileName + ";" + filesize);

				bool withcheck = false;
				// withcheck is true only when the client answers "rdpsavefile2ok"; any other reply
				// still leads to streaming below.
				if ("rdpsavefile2ok" == resp.Split('|')[0])
				{
					withcheck = true;
				}

				// Must come straight after the rdpsavefile command, because the client reads the
				// raw chunks that follow on the shared channel as the file body.
				SaveFile(fs, withcheck);
				fs.Close();
			}
		}
		/// <summary>
		/// Like SaveFileToRemoteClient, but leaves the name before ';' empty (for a 1000-byte file
		/// the parameter is ";1000") and takes the name the client picks from the second reply
		/// field.
		/// </summary>
		public void SaveTempFileToRemoteClient(out string RemoteClientFileName, string LocalFile)
		{
			using (FileStream fs = File.Open(LocalFile, FileMode.Open, FileAccess.Read, FileShare.Read))
			{
				long filesize = fs.Length;
				string resp = SendCommand(FileCommand.rdpsavefile, ";" + filesize);
				RemoteClientFileName = resp.Split('|')[1];
				bool withcheck = false;
				if ("rdpsavefile2ok" == resp.Split('|')[0])
				{
					withcheck = true;
				}

				SaveFile(fs, withcheck);
				fs.Close();
			}
		}
		/// <summary>
		/// Sends "initialPath;filter"; the order differs from ShowSaveFileDialog, which sends the
		/// file name first. On "openfiledialogok|path" the single chosen path is returned.
		/// </summary>
		public DialogResult ShowOpenFileDialog(out string FileName, string OpenFileDialog_Filter, string InitialPath)
		{

			string resp = SendCommand(FileCommand.openfiledialog, InitialPath + ";" + OpenFileDialog_Filter);


			string[] res = resp.Split('|');

			if (res[0] == "openfiledialogok")
			{
				FileName = res[1];

				return DialogResult.OK;
			}
			else if (res[0] == "openfiledialogcancel")
			{
				FileName = "";

				return DialogResult.Cancel;
			}
			else
				throw new ApplicationException(resp);
		}

		/// <summary>
		/// The client sends back not the names themselves but the client-side name of a file
		/// listing them; that file is downloaded, decoded as UTF-16 XML, and each child named
		/// "file" of the first node (compared in lower case) adds its text to the result.
		/// </summary>
		public DialogResult ShowOpenFileDialogMulti(out string[] FileNames, string OpenFileDialog_Filter, string InitialPath)
		{
			string resp = SendCommand(FileCommand.openfiledialogmulti, InitialPath + ";" + OpenFileDialog_Filter);

			string[] res = resp.Split('|');

			if (res[0] == "openfiledialogmultiok")
			{
				string fileName = res[1];

				// A GUID name in the local temp directory keeps parallel calls from sharing the
				// download target.
				string destPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".tmp");
				UploadFileFromRemoteClient(fileName, destPath);

				string st = "";
				using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
				{
					byte[] buf = new byte[fs.Length];
					fs.Read(buf, 0, buf.Length);
					fs.Close();
					st = Encoding.Unicode.GetString(buf);
				}

				XmlDocument xml = new XmlDocument();
				xml.LoadXml(st);

				List<string> Files = new List<string>();
				foreach (XmlNode node in xml.FirstChild.ChildNodes)
				{
					if (node.Name.ToLower() == "file")
					{
						Files.Add(node.InnerText);
					}
				}

				FileNames = Files.ToArray();

				// Both copies of the listing are removed after parsing, the client one over the
				// channel and the local one directly, so neither temp file outlives the call.
				DeleteFile(fileName);

				File.Delete(destPath);

				return DialogResult.OK;
			}
			else if (res[0] == "openfiledialogmulticancel")
			{
				// On cancel the out array is empty, never null, so callers can iterate it without
				// a null check.
				FileNames = new string[0];

				return DialogResult.Cancel;
			}
			else
				throw new ApplicationException(resp);
		}


		/// <summary>
		/// Downloads a client file into a local path. It queries the file's properties first, which
		/// throws if the client cannot report them, and only streams when the uploadfile reply
		/// starts with "uploadfileok"; with any other reply it returns without writing anything.
		/// </summary>
		public void UploadFileFromRemoteClient(string RemoteClientFileName, string LocalFile)
		{
			FileProperties fp = GetFileProperties(RemoteClientFileName);

			string resp = SendCommand(FileCommand.uploadfile, RemoteClientFileName);

			if (resp.Split('|')[0] == "uploadfileok")
			{
				using (FileStream fs = File.Open(LocalFile, FileMode.OpenOrCreate, FileAccess.Write))
				{
					// Must follow the uploadfile command directly, since the next blocks on the
					// channel are the file body; reading stops on the first empty block.
					UploadFile(fp.FileSize, fs);
					fs.Close();
				}
			}
		}

        /// <summary>
        /// Reply form is "fileexist|n", with the enum name as the status word; any nonzero n means
        /// the file exists.
        /// </summary>
        public bool FileExist(string RemoteClientFileName)
        {
            string resp = SendCommand(FileCommand.fileexist, RemoteClientFileName);

            string[] res = resp.Split('|');

            if (res[0] != FileCommand.fileexist.ToString())
                throw new ApplicationException(resp);

            return int.Parse(res[1]) != 0;
        }

        public bool DirectoryExist(string RemoteClientDirectoryFullPath)
        {
            var resp = SendCommand(FileCommand.directoryexist, RemoteClientDirectoryFullPath);

            var res = resp.Split('|');

            if (res[0] != FileCommand.directoryexist.ToString())
                throw new ApplicationException(resp);

            return int.Parse(res[1]) != 0;
        }

        /// <summary>
        /// The expected reply is the enum name plus "ok", that is "createdirectoryok"; only the
        /// first '|' field is compared.
        /// </summary>
        public void CreateDirectory(string RemoteClientDirectoryFullPath)
        {
            var resp = SendCommand(FileCommand.createdirectory, RemoteClientDirectoryFullPath);

            var res = resp.Split('|');

            if (res[0] != FileCommand.createdirectory + "ok")
                throw new ApplicationException(resp);
        }

        /// <summary>
        /// Reply form is "fileprop|path|size|date|readonly". The size is parsed as Int32, so it is
        /// limited to Int32 range, and the date uses en-US rules (month before day) whatever the
        /// local culture is.
        /// </summary>
        public FileProperties GetFileProperties(string RemoteClientFileName)
        {
            FileProperties fp = new FileProperties();

            var resp = SendCommand(FileCommand.fileprop, RemoteClientFileName);

            var res = resp.Split('|');

            if (res[0] != FileCommand.fileprop.ToString())
                throw new ApplicationException(resp);

            fp.FilePath = res[1];

            fp.FileSize = int.Parse(res[2]);

            fp.DateMod = DateTime.Parse(res[3], new CultureInfo("en-US"));

            fp.IsReadonly = int.Parse(res[4]) != 0;

            return fp;
        }

        /// <summary>
        /// Each of these three helpers makes a full fileprop round trip; callers needing several
        /// properties can call GetFileProperties once instead.
        /// </summary>
        public DateTime FileModifiedTime(string remoteClientFileName)
        {
            var fp = GetFileProperties(remoteClientFileName);

            return fp.DateMod;
        }

        public bool FileIsReadOnly(string remoteClientFileName)
        {
            var fp = GetFileProperties(remoteClientFileName);

            return fp.IsReadonly;
        }

        public Int32 FileSize(string remoteClientFileName)
        {
            var fp = GetFileProperties(remoteClientFileName);

            return fp.FileSize;
        }

        /// <summary>
        /// Passes an empty application name, so the client decides how to open the file.
        /// </summary>
        public int ExecuteFile(string RemoteClientFileName)
        {
            return ExecuteFile(RemoteClientFileName, "");
        }

        /// <summary>
        /// The parameter is "file|app", so the text sent is "executefile|file|app" with two
        /// separators. On "executefileok|4120" this returns 4120; on "executefileok" alone or with
        /// an empty second field it returns -1.
        /// </summary>
        public int ExecuteFile(string RemoteClientFileName, string applicationName)
        {
            var resp = SendCommand(FileCommand.executefile, RemoteClientFileName + "|" + applicationName);

            var res = resp.Split('|');

            if (res[0] != "executefileok")
                throw new ApplicationException(resp);

            if (res.Length >= 2)
            {
                resp = res[1];
            }
            else
            {
                resp = "";
            }


            if (String.IsNullOrEmpty(resp))
            {
                return -1;
            }
            else
            {
                return int.Parse(resp);
            }
        }

        /// <summary>
        /// Sends the flag as a digit, for example "a.txt|1" to set read-only and "a.txt|0" to clear
        /// it.
        /// </summary>
        public void SetFileReadOnly(string RemoteClientFileName, bool RO)
        {
            var resp = SendCommand(FileCommand.setreadonly, RemoteClientFileName + "|" + (RO ? 1 : 0));

            var res = resp.Split('|');

            if (res[0] != FileCommand.setreadonly + "ok")
                throw new ApplicationException(resp);
        }

        /// <summary>
        /// Reply form is "remoteprocessexistsok|n"; a missing or empty n returns false instead of
        /// throwing, and a nonzero n returns true.
        /// </summary>
        public bool RemoteProcessExists(int processId)
        {
            var resp = SendCommand(FileCommand.remoteprocessexists, processId.ToString());

            var res = resp.Split('|');

            if (res[0] != "remoteprocessexistsok")
                throw new ApplicationException(resp);

            if (res.Length >= 2)
            {
                resp = res[1];
            }
            else
            {
                resp = "";
            }

            if (String.IsNullOrEmpty(resp))
            {
                return false;
            }

            return int.Parse(resp) != 0;
        }


        /// <summary>
        /// Sends the stream from its current position in pieces of at most CHANNEL_CHUNK_LENGTH - 2
        /// bytes, the last piece holding the remainder. If that limit were 1000, a 2500-byte file
        /// would go as 1000, 1000 and 500; an empty file sends no data at all.
        /// </summary>
        private void SaveFile(FileStream fs, bool withcheck)
        {
            int maxChunkSize = RDPFileCommon.CHANNEL_CHUNK_LENGTH - 2;

            int bytessent = 0;
            while (bytessent < fs.Length)
            {
                int chunksize = maxChunkSize;
                // Uses >= so that when exactly one full chunk remains it is still sized from the
                // remaining length, which equals maxChunkSize in that case.
                if (fs.Position + chunksize >= fs.Length)
                {
                    chunksize = (int)(fs.Length - fs.Position);
                }
                byte[] data = new byte[chunksize];
                fs.Read(data, 0, chunksize);
                bytessent += chunksize;
                DvcCommunication.SetRawData(data);
            }
        }
        /// <summary>
        /// Readies the channel for raw reads, then appends each received block to the stream until
        /// an empty block marks the end; filesize is not consulted by the loop.
        /// </summary>
        private void UploadFile(int filesize, FileStream fs)
        {
            DvcCommunication.GetRawDataPrepare();

            while (true)
            {
                byte[] data = DvcCommunication.GetRawData();

                if (data.Length == 0)
                    break;

                fs.Write(data, 0, data.Length);

                fs.Flush();
            }
        }

        /// <summary>
        /// isJPK only picks between the two signing commands; both send "source|target" and need
        /// the whole reply to equal "xadessignok", compared without regard to case.
        /// </summary>
        public void SignXadesXmlFile(string RemoteClientFileName, string RemoteClientSignedFileName, bool isJPK = false)
        {
            String resp = String.Empty;

            if (isJPK == true) {
                resp = SendCommand(FileCommand.xadessignjpk, RemoteClientFileName + "|" + RemoteClientSignedFileName);
            }
            else {
                resp = SendCommand(FileCommand.xadessign, RemoteClientFileName + "|" + RemoteClientSignedFileName);
            }

            if (resp.ToLower() != "xadessignok")
            {
                throw new ApplicationException(resp);
            }
        }


        /// <summary>
        /// On "selectcertyficateok|thumbprint|name" both out values are filled and true is
        /// returned; on the cancel token both are empty and false is returned; any other reply
        /// throws.
        /// </summary>
        public bool SelectCertificate(out string fingerPring, out string certName)
        {
            string resp = SendCommand(FileCommand.selectcertyficate, "");

            string[] res = resp.Split('|');

            if (res[0] == "selectcertyficateok")
            {
                fingerPring = res[1];
                certName = res[2];
                return true;
            }
            else if (res[0] == "selectcertyficatecancel")
            {
                certName = "";
                fingerPring = "";
                return false;
            }

            throw new ApplicationException(resp);
        }

        /// <summary>
        /// Passes the caller's parameter text through unchanged and fills thumbprint and name from
        /// the reply; cancel gives two empty strings instead of throwing.
        /// </summary>
        public void CertificateSelectWithParams(string _params, out string _certThumbprint, out string _certName)
        {
            string resp = SendCommand(FileCommand.certificate_select_with_params, _params);

            string[] res = resp.Split('|');

            if (res[0] == "certificate_select_with_params_ok")
            {
                _certThumbprint = res[1];
                _certName = res[2];
                return;
            }
            else if (res[0] == "certificate_select_with_params_cancel")
            {
                _certThumbprint = "";
                _certName = "";
                return;
            }
            throw new ApplicationException(resp);
        } 

        /// <summary>
        /// Success is recognised by the same "certificate_select_with_params_ok" token used for
        /// selection; on success the result is the thumbprint passed in, and on the notfound token
        /// it is empty.
        /// </summary>
        public void CertificateView(string _certThumbprint, out string _result)
        {
            string resp = SendCommand(FileCommand.certificate_view, _certThumbprint);

            string[] res = resp.Split('|');

            if (res[0] == "certificate_select_with_params_ok")
            {
                _result = _certThumbprint;
                return;
            }
            else if (res[0] == "certificate_select_with_params_notfound")
            {
                _result = string.Empty;
                return;                
            }

            throw new ApplicationException(resp);
        }

        /// <summary>
        /// UTF-8 is used both to encode the input and to decode the signed bytes returned by the
        /// byte-array overload.
        /// </summary>
        public string SignString(string toSign, string fingerPrint, out string signedFingerPrint)
        {
            return Encoding.UTF8.GetString(Sign(Encoding.UTF8.GetBytes(toSign), fingerPrint, out signedFingerPrint));
        }

        /// <summary>
        /// Signs a byte array on the client through a round trip of temp files: write locally, push
        /// to a client temp file, delete the local copy, sign that client file in place, then
        /// download the same client name, delete it remotely, read the bytes and delete the second
        /// local temp file.
        /// </summary>
        public Byte[] Sign(Byte[] toSign, string fingerPrint, out string signedFingerPrint)
        {
            var tmpFile = Path.GetTempFileName();

            var fs = new FileStream(tmpFile, FileMode.Create);

            fs.Write(toSign, 0, toSign.Length);

            fs.Close();

            fs.Dispose();

            String tmpRemoteFile = "";

            this.SaveTempFileToRemoteClient(out tmpRemoteFile, tmpFile);

            var fi = new FileInfo(tmpFile);

            fi.Delete();

            // Gives the out parameter a value before the try block; the private Sign overload then
            // sets it to the fingerprint returned by the client or the one passed in.
            signedFingerPrint = "";

            try
            {
                this.Sign(tmpRemoteFile, fingerPrint, out signedFingerPrint);
            }
            catch
            {
                // When signing fails the client temp file is removed before the exception is
                // rethrown, so a failed attempt leaves nothing behind on the client.
                this.DeleteFile(tmpRemoteFile);
                throw;
            }

            tmpFile = Path.GetTempFileName();

            // The client name pushed earlier is downloaded again, because the sign command leaves
            // its result under that same name.
            this.UploadFileFromRemoteClient(tmpRemoteFile, tmpFile);

            this.DeleteFile(tmpRemoteFile);


            fs = new FileStream(tmpFile, FileMode.Open);

            Byte[] signedBytes = new Byte[(int)fs.Length];

            fs.Read(signedBytes, 0, (int)fs.Length);

            fs.Close();

            fs.Dispose();

            fi = new FileInfo(tmpFile);

            fi.Delete();

            return signedBytes;
        }

        /// <summary>
        /// Same temp-file round trip as Sign, using the signpkcs7 command and giving no signer
        /// fingerprint back.
        /// </summary>
        public Byte[] SignPkcs7(Byte[] toSign, string fingerPrint)
        {
            var tmpFile = Path.GetTempFileName();

            var fs = new FileStream(tmpFile, FileMode.Create);

            fs.Write(toSign, 0, toSign.Length);

            fs.Close();

            fs.Dispose();

            String tmpRemoteFile = "";

            this.SaveTempFileToRemoteClient(out tmpRemoteFile, tmpFile);

            var fi = new FileInfo(tmpFile);

            fi.Delete();

            try
            {
                this.SignPkcs7(tmpRemoteFile, fingerPrint);
            }
            catch
            {
                this.DeleteFile(tmpRemoteFile);
                throw;
            }

            tmpFile = Path.GetTempFileName();

            this.UploadFileFromRemoteClient(tmpRemoteFile, tmpFile);

            this.DeleteFile(tmpRemoteFile);


            fs = new FileStream(tmpFile, FileMode.Open);

            Byte[] signedBytes = new Byte[(int)fs.Length];

            fs.Read(signedBytes, 0, (int)fs.Length);

            fs.Close();

            fs.Dispose();

            fi = new FileInfo(tmpFile);

            fi.Delete();

            return signedBytes;

        }

        /// <summary>
        /// toSign is a local path whose file is replaced by the signed version: the original is
        /// deleted and the downloaded result copied into its place. certId goes to the client and
        /// comes back with the certificate it actually used.
        /// </summary>
        public void SignPdf(string toSign, ref int certId, out string name)
        {
            var remoteFile = "";
            this.SaveTempFileToRemoteClient(out remoteFile, toSign);

            SignPdfOnRemoteClient(ref certId, remoteFile, out name);

            var tmpFile = Path.GetTempFileName();
            this.UploadFileFromRemoteClient(remoteFile, tmpFile);
            this.DeleteFile(remoteFile);

            File.Delete(toSign);
            File.Copy(tmpFile, toSign);
            File.Delete(tmpFile);
        }

        /// <summary>
        /// Sends "remoteFile;certId"; a reply such as "signpdfok|3;X" sets certId to 3 and name to
        /// "X", the data field being split on ';'.
        /// </summary>
        public void SignPdfOnRemoteClient(ref int certId, string remoteFile, out string name)
        {
            var resp = SendCommand(FileCommand.signpdf, remoteFile + ";" + certId);

            var res = resp.Split('|');

            if (res[0] != "signpdfok")
                throw new ApplicationException(resp);

            var data = res[1].Split(';');

            certId = int.Parse(data[0]);
            name = data[1];
        }


        /// <summary>
        /// Same flow as SignPdf, identifying the certificate by thumbprint instead of a numeric id.
        /// </summary>
        public void SignPdfThumbprint(string toSign, ref string thumbprint, out string name)
        {
            var remoteFile = "";
            this.SaveTempFileToRemoteClient(out remoteFile, toSign);

            SignPdfThumbprintOnRemoteClient(remoteFile, ref thumbprint, out name);

            var tmpFile = Path.GetTempFileName();
            this.UploadFileFromRemoteClient(remoteFile, tmpFile);
            this.DeleteFile(remoteFile);

            File.Delete(toSign);
            File.Copy(tmpFile, toSign);
            File.Delete(tmpFile);
        }

        /// <summary>
        /// Sends "remoteFile;thumbprint"; on "signpdfthumbprintok|T;N" the thumbprint becomes T and
        /// the name N.
        /// </summary>
        public void SignPdfThumbprintOnRemoteClient(string remoteFile, ref string thumbprint, out string name)
        {
            var resp = SendCommand(FileCommand.signpdfthumbprint, remoteFile + ";" + thumbprint);

            var res = resp.Split('|');

            if (res[0] != "signpdfthumbprintok")
                throw new ApplicationException(resp);

            var data = res[1].Split(';');

            thumbprint = data[0];
            name = data[1];
        }

        /// <summary>
        /// Reply form is "hassignatureok|n"; a nonzero n means the client found a signature in the
        /// file.
        /// </summary>
        public bool HasSignature(string remoteFile)
        {
            var resp = SendCommand(FileCommand.hassignature, remoteFile);

            var res = resp.Split('|');

            if (res[0] != "hassignatureok")
                throw new ApplicationException(resp);

            return (int.Parse(res[1]) != 0);
        }


        /// <summary>
        /// Asks the user on the client to choose a certificate first; a cancelled choice throws,
        /// and the signer fingerprint from the three-argument overload is dropped.
        /// </summary>
        public Byte[] Sign(Byte[] toSign)
        {

            string certThumbprint, certName;

            bool isCertOk = SelectCertificate(out certThumbprint, out certName);

            if (!isCertOk)
            {
                throw new ApplicationException("Nie wybrano certyfikatu do podpisu");
            }

            string tmpFp;

            return Sign(toSign, certThumbprint, out tmpFp);
        }


        /// <summary>
        /// signedFingerPrint defaults to the fingerprint sent and is replaced only when the
        /// "signok" reply carries a second field.
        /// </summary>
        private void Sign(string remoteFileName, string fingerPrint, out string signedFingerPrint)
        {
            var resp = SendCommand(FileCommand.sign, remoteFileName + ";" + fingerPrint);

            var res = resp.Split('|');

            signedFingerPrint = fingerPrint;

            if (res[0] == "signok")
            {
                if (res.Length > 1)
                {
                    signedFingerPrint = res[1];
                }
            }
            else
                throw new ApplicationException(resp);
        }

        /// <summary>
        /// The client signs the file under the same name, so only the status word is checked here.
        /// </summary>
        private void SignPkcs7(string remoteFileName, string fingerPrint)
        {
            var resp = SendCommand(FileCommand.signpkcs7, remoteFileName + ";" + fingerPrint);

            var res = resp.Split('|');

            if (res[0] == "signpkcs7ok")
            {
                return;
            }
            throw new ApplicationException(resp);
        }

        /// <summary>
        /// The first field is 1 for a single page, otherwise 0, and only the file-name part of
        /// fileName is sent: "C:\\s\\a.png" with format "png" and one page gives "1;png;a.png". On
        /// "scanok|path" fileName becomes the client's path.
        /// </summary>
        public bool Scan(ref string fileName, bool onlyOnePage, string imageFormat)
        {
            int firstPage = (onlyOnePage == true ? 1 : 0);
            var resp = SendCommand(FileCommand.scan, firstPage + ";" + imageFormat + ";" + Path.GetFileName(fileName));

            var res = resp.Split('|');

            if (res[0] == "scancancel")
            {
                return false;
            }
            if (res[0] != "scanok")
            {
                throw new ApplicationException(resp);
            }


            fileName = res[1];

            return true;
        }

		/// <summary>
		/// Every command reaches the client as "&lt;enum name&gt;|&lt;param&gt;" in UTF-16;
		/// FileCommand.deletefile with "C:\\a.txt" is sent as "deletefile|C:\\a.txt".
		/// </summary>
		private string SendCommand(FileCommand command, string param)
		{
			var data = Encoding.Unicode.GetBytes(command + "|" + param);

			var resp = DvcCommunication.VirtualChannelSendCommand(data, false);

			return Encoding.Unicode.GetString(resp);
		}

		/// <summary>
		/// Delivers text content to the client as a file and usually opens it there. A URL in
		/// appPath is first opened on the client. Then, for content longer than one character, the
		/// route depends on whether appPath is set, on channelName, and on whether FilePath looks
		/// like an absolute client path.
		/// </summary>
		public void VirtualChannelSend(string channelName, string appPath, string FilePath, string content)
		{
			if (appPath.Contains("https://") || appPath.Contains("http://"))
			{
				ExecuteFile("", appPath);
			}

			// Content of zero or one character skips all file handling, so at most the URL launch
			// above happens.
			if (content.Length > 1)
			{
				if (appPath != "")
				{
					string localFilePath = "";
					// With an application path but no target path the client picks a temp name,
					// and the pushed file is opened with appPath.
					if (FilePath == "")
					{
						localFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

						SaveFile(channelName, localFilePath, content);

						string remoteFilePath = "";

						SaveTempFileToRemoteClient(out remoteFilePath, localFilePath);

						ExecuteFile(remoteFilePath, appPath);

						File.Delete(localFilePath);
					}
					else
					{
						localFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

						SaveFile(channelName, localFilePath, content);

						SaveFileToRemoteClient(FilePath, localFilePath);
						ExecuteFile(FilePath, appPath);

						File.Delete(localFilePath);
					}
				}
				else
				{
					// For channel "file" the content is only saved to FilePath on the client and
					// not opened.
					if (channelName == "file")  // file
					{
						string localFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

						SaveFile(channelName, localFilePath, content);

						SaveFileToRemoteClient(FilePath, localFilePath);

						File.Delete(localFilePath);
					}
					else
					{
						// A FilePath containing ":\\" is taken as a full client path: the content
						// is written there and opened with its default handler, unless it equals
						// the fixed placeholder text below.
						if (FilePath.Contains(":\\"))
						{
							if (content != "(wynik pusty)")
							{
								string localFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

								SaveFile(channelName, localFilePath, content);

								SaveFileToRemoteClient(FilePath, localFilePath);
								ExecuteFile(FilePath);

								File.Delete(localFilePath);
							}
						}
						else
						{
							// Otherwise FilePath is treated as an extension for the save-dialog
							// filter, so ".csv" yields "Pliki (*.csv)|*.csv"; appPath, empty in
							// this branch, is the starting name. The file is written and opened
							// only if the user confirms.
							string localFilePath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());

							SaveFile(channelName, localFilePath, content);

							string destRemotePath = appPath;

							DialogResult resp =
								ShowSaveFileDialog(ref destRemotePath, String.Format("Pliki (*{0})|*{0}", FilePath));

							if (resp == DialogResult.OK)
							{
								SaveFileToRemoteClient(destRemotePath, localFilePath);

								ExecuteFile(destRemotePath);
							}


							// The local temp copy is deleted whether the user saved or cancelled.
							File.Delete(localFilePath);
						}
					}
				}
			}
		}

		/// <summary>
		/// Writes content to a local file in a format that depends on channelName. For "appb" the
		/// content must be hex digit pairs, each becoming one byte, so "4A0F" writes 0x4A then
		/// 0x0F. Any other channel is written as Windows-1250 bytes.
		/// </summary>
		private void SaveFile(string channelName, string filepath, string content)
		{
			FileStream localFile = new FileStream(filepath, FileMode.Create); //to tak naprawdę tymczasowy plik

			if (channelName.Equals("appb"))
			{
				for (int i = 0; i < content.Length; i += 2)
				{
					char c = (char)Convert.ToInt32(content.Substring(i, 2), 16);
					localFile.WriteByte((byte)c);
				}
			}
			else
			{
				Byte[] utfBytes = Encoding.UTF8.GetBytes(content);

				// Characters that have no Windows-1250 mapping are replaced by the encoder's
				// fallback character rather than raising an error.
				Byte[] cp1250Bytes = Encoding.Convert(Encoding.UTF8,
							Encoding.GetEncoding("windows-1250"), utfBytes);
				foreach (Byte b in cp1250Bytes)
				{
					localFile.WriteByte(b);
				}
			}
			localFile.Close();
		}


        /// <summary>
        /// Sends LocalFile as the parameter and expects "cdcDomesticTransferok|name"; on success
        /// the out value is the client file name from the second field, and on failure only the
        /// first reply field becomes the message of a plain Exception. The other cdc methods below
        /// follow this same pattern with their own command.
        /// </summary>
        public void cdcDomesticTransfer(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcDomesticTransfer, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcDomesticTransferok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }

        /// <summary>
        /// Same pattern with the cdcForeignTransfer command and the "cdcForeignTransferok" token.
        /// </summary>
        public void cdcForeignTransfer(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcForeignTransfer, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcForeignTransferok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }

        /// <summary>
        /// Same pattern with the cdcSEPATransfer command and the "cdcSEPATransferok" token.
        /// </summary>
        public void cdcSEPATransfer(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcSEPATransfer, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcSEPATransferok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }


        /// <summary>
        /// Same pattern; the success token is the command name plus "ok".
        /// </summary>
        public void cdcGetPaymentStatusReport(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcGetPaymentStatusReport, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcGetPaymentStatusReportok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }
        /// <summary>
        /// Same pattern for the statement command.
        /// </summary>
        public void cdcGetStatement(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcGetStatement, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcGetStatementok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }
        /// <summary>
        /// Same pattern for the account report command.
        /// </summary>
        public void cdcGetAccountReport(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcGetAccountReport, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcGetAccountReportok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }

        /// <summary>
        /// Same pattern for the account balance command.
        /// </summary>
        public void cdcGetAccountBalance(out string RemoteClientFileName, string LocalFile)
        {
            string resp = SendCommand(FileCommand.cdcGetAccountBalance, LocalFile);
            string[] res = resp.Split('|');
            if ("cdcGetAccountBalanceok" != res[0])
            {
                throw new Exception(res[0]);
            }
            else
            {
                RemoteClientFileName = res[1];
            }

        }

        /// <summary>
        /// Sends "address;path" and ignores the reply, so a failure on the client is not reported
        /// to the caller.
        /// </summary>
        public void SAFStorage(string JPKWebServiceAddress, string jpkPath)
        {
            SendCommand(FileCommand.safstorage, JPKWebServiceAddress + ";" + jpkPath);
        }

        /// <summary>
        /// Expects "safstoragecheckstatusok|name", downloads that client file to a local GUID.res
        /// file, decodes it as UTF-16, deletes both copies and returns the text.
        /// </summary>
        public string SAFStorageCheckStatus(string refNumber)
        {
            string resp = SendCommand(FileCommand.safstoragecheckstatus, refNumber);
            string[] res = resp.Split('|');

            if ("safstoragecheckstatusok" != res[0])
            {
                throw new Exception(res[0]);
            }

            string remoteClientFileName = res[1];

            string destPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            string st = "";
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                byte[] buf = new byte[fs.Length];
                fs.Read(buf, 0, buf.Length);
                fs.Close();
                st = Encoding.Unicode.GetString(buf);
            }

            DeleteFile(remoteClientFileName);
            File.Delete(destPath);

            return st;
        }


        /// <summary>
        /// Sends "userName;password" as one parameter and ignores the reply.
        /// </summary>
        public void SAFStorageSetProxyUser(string userName, string password)
        {
            SendCommand(FileCommand.safstorageproxyuser, userName + ";" + password);
        }


        /// <summary>
        /// Sends "address;port" and ignores the reply.
        /// </summary>
        public void SAFStorageSetProxyServerSettings(string address, string port)
        {
            SendCommand(FileCommand.safstorageproxyserversettings, address + ";" + port);
        }

        /// <summary>
        /// The flag is sent as the digit "1" or "0".
        /// </summary>
        public void SAFStorageSetRememberCertificate(bool remember)
        {
            string rem = "0";
            if (remember == true)
                rem = "1";

            SendCommand(FileCommand.safstoragesetremembercertificate, rem);
        }

        /// <summary>
        /// Builds an info document listing the given file names, the document type, the API version
        /// and the public key in Base64, pushes it to the client as a UTF-16 file, runs the upload
        /// command on it, and returns the UTF-16 text of the result file, removing all four temp
        /// files.
        /// </summary>
        public string SAFStorageUploadFiles(string[] fileToUpload, string docType, string apiVersion, byte[] PublicKey)
        {
            XElement fileToUploadElement = new XElement("fileToUpload");

            foreach (string file in fileToUpload)
            {
                fileToUploadElement.Add(new XElement("file", file));
            }
            XElement info = new XElement("info", fileToUploadElement,
                                new XElement("docType", docType),
                                new XElement("apiVersion", apiVersion),
                                new XElement("PublicKey", Convert.ToBase64String(PublicKey)));

            ////Zapisanie metadanych do pliku
            string id = Guid.NewGuid().ToString(); //Unikalny tymczasowy id
            string tempPath = Path.Combine(Path.GetTempPath(), id + ".data"); //Ścieżka pliku z metadanymi
            // This initial value is replaced by the name the client returns from
            // SaveTempFileToRemoteClient below, so the remote name is chosen by the client.
            string tempRemotePath = id + ".data"; //Nazwa zdalnego pliku


            using (FileStream fs = File.Open(tempPath, FileMode.OpenOrCreate, FileAccess.Write))
            {
                byte[] data = Encoding.Unicode.GetBytes
                                     (info.ToString());
                fs.Write(data, 0, data.Length);
                fs.Flush();
                fs.Close();
            }

            SaveTempFileToRemoteClient(out tempRemotePath, tempPath);
            string resp = SendCommand(FileCommand.safstorageuploadfiles, tempRemotePath);
            string[] res = resp.Split('|');
            
            // The expected status is the enum name plus "ok"; only the first field is passed on in
            // the exception.
            if (FileCommand.safstorageuploadfiles + "ok" != res[0])
            {
                throw new Exception(res[0]);
            }

            string remoteClientFileName = res[1];

            ////Odczyt wyniku do zmiennej
            string destPath = Path.Combine(Path.GetTempPath(), id + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            string st = "";
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                byte[] buf = new byte[fs.Length];
                fs.Read(buf, 0, buf.Length);
                fs.Close();
                st = Encoding.Unicode.GetString(buf);
            }


            DeleteFile(tempRemotePath);
            DeleteFile(remoteClientFileName);


            File.Delete(tempPath);
            File.Delete(destPath);

            return st;
        }


        /// <summary>
        /// Each string in dataArray is written as a UTF-16 file and pushed to the client; the
        /// client names go into the info document's file list, the document is sent with the
        /// prepare-metadata command, and the result file is returned as raw bytes. An empty
        /// dataArray produces an empty fileToUpload element.
        /// </summary>
        public byte[] SAFStoragePrepareMetadata(string[] dataArray, string docType, string apiVersion, byte[] PublicKey)
		{
            List<string> lstLocalFiles = new List<string>();
            List<string> lstRemoteFiles = new List<string>();

            foreach (string data in dataArray)
            {
                var id = Guid.NewGuid(); //Unikalny tymczasowy id
                //Zapisanie plaiku lokalnie
                string tempPath = Path.Combine(Path.GetTempPath(), id + ".arg"); //Ścieżka pliku
                string tempRemotePath = null;
                using (FileStream fs = File.Open(tempPath, FileMode.OpenOrCreate, FileAccess.Write))
                {
                    byte[] dataArr = Encoding.Unicode.GetBytes(data);
                    fs.Write(dataArr, 0, dataArr.Length);
                    fs.Flush();
                    fs.Close();
                }

                SaveTempFileToRemoteClient(out tempRemotePath, tempPath);

                // Local and client names are kept so that every argument file can be deleted once
                // the result has been read.
                lstLocalFiles.Add(tempPath);
                lstRemoteFiles.Add(tempRemotePath);
            }

            ////Zapisanie metadanych do pliku
            XElement fileToUploadElement = new XElement("fileToUpload");

            foreach (string file in lstRemoteFiles)
            {
                fileToUploadElement.Add(new XElement("file", file));
            }
            XElement info = new XElement("info", fileToUploadElement,
                                new XElement("docType", docType),
                                new XElement("apiVersion", apiVersion),
                                new XElement("PublicKey", Convert.ToBase64String(PublicKey)));

            string metadataId = Guid.NewGuid().ToString(); //Unikalny tymczasowy id
            string metadataPath = Path.Combine(Path.GetTempPath(), metadataId + ".data"); //Ścieżka pliku z metadanymi
            string metadataRemotePath = metadataId + ".data"; //Nazwa zdalnego pliku

            using (FileStream fs = File.Open(metadataPath, FileMode.OpenOrCreate, FileAccess.Write))
            {
                byte[] data = Encoding.Unicode.GetBytes
                                     (info.ToString());
                fs.Write(data, 0, data.Length);
                fs.Flush();
                fs.Close();
            }

            SaveTempFileToRemoteClient(out metadataRemotePath, metadataPath);

            string resp = SendCommand(FileCommand.safstoragepreparemetadata, metadataRemotePath);

            string[] res = resp.Split('|');

            if (FileCommand.safstoragepreparemetadata + "ok" != res[0])
            {
                throw new Exception(res[0]);
            }

            string remoteClientFileName = res[1];

            ////Odczyt wyniku do zmiennej
            string destPath = Path.Combine(Path.GetTempPath(), metadataId + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            byte[] resultData;
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                resultData = new byte[fs.Length];
                fs.Read(resultData, 0, resultData.Length);

                fs.Close();
            }


            // Clean-up runs only on success; an exception from the status check leaves the pushed
            // argument and metadata files in place.
            DeleteFile(metadataRemotePath);
            DeleteFile(remoteClientFileName);

            File.Delete(metadataPath);
            File.Delete(destPath);

            foreach (string remoteFile in lstRemoteFiles)
            {
                DeleteFile(remoteFile);
            }

            foreach (string localFile in lstLocalFiles)
            {
                File.Delete(localFile);
            }

            return resultData;
        }

        /// <summary>
        /// Same steps as SAFStoragePrepareMetadata, differing only in the command sent and its
        /// success token.
        /// </summary>
        public byte[] SAFStoragePrepareMetadataFromContent(string[] dataArray, string docType, string apiVersion, byte[] PublicKey)
        {
            List<string> lstLocalFiles = new List<string>();
            List<string> lstRemoteFiles = new List<string>();

            foreach (string data in dataArray)
            {
                var id = Guid.NewGuid(); //Unikalny tymczasowy id
                //Zapisanie plaiku lokalnie
                string tempPath = Path.Combine(Path.GetTempPath(), id + ".arg"); //Ścieżka pliku
                string tempRemotePath = null;
         
                using (FileStream fs = File.Open(tempPath, FileMode.OpenOrCreate, FileAccess.Write))
                {
                    byte[] dataArr = Encoding.Unicode.GetBytes(data);
                    fs.Write(dataArr, 0, dataArr.Length);
                    fs.Flush();
                    fs.Close();
                }

                SaveTempFileToRemoteClient(out tempRemotePath, tempPath);

                lstLocalFiles.Add(tempPath);
                lstRemoteFiles.Add(tempRemotePath);
            }

            ////Zapisanie metadanych do pliku
            XElement fileToUploadElement = new XElement("fileToUpload");

            foreach (string file in lstRemoteFiles)
            {
                fileToUploadElement.Add(new XElement("file", file));
            }
            XElement info = new XElement("info", fileToUploadElement,
                                new XElement("docType", docType),
                                new XElement("apiVersion", apiVersion),
                                new XElement("PublicKey", Convert.ToBase64String(PublicKey)));

            string metadataId = Guid.NewGuid().ToString(); //Unikalny tymczasowy id
            string metadataPath = Path.Combine(Path.GetTempPath(), metadataId + ".data"); //Ścieżka pliku z metadanymi
            string metadataRemotePath = metadataId + ".data"; //Nazwa zdalnego pliku

            using (FileStream fs = File.Open(metadataPath, FileMode.OpenOrCreate, FileAccess.Write))
            {
                byte[] data = Encoding.Unicode.GetBytes
                                     (info.ToString());
                fs.Write(data, 0, data.Length);
                fs.Flush();
                fs.Close();
            }

            SaveTempFileToRemoteClient(out metadataRemotePath, metadataPath);

            string resp = SendCommand(FileCommand.safstoragepreparemetadatafromcontent, metadataRemotePath);

            string[] res = resp.Split('|');

            if (FileCommand.safstoragepreparemetadatafromcontent + "ok" != res[0])
            {
                throw new Exception(res[0]);
            }


            string remoteClientFileName = res[1];


            ////Odczyt wyniku do zmiennej
            string destPath = Path.Combine(Path.GetTempPath(), metadataId + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            byte[] resultData;
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                resultData = new byte[fs.Length];
                fs.Read(resultData, 0, resultData.Length);

                fs.Close();
            }

            DeleteFile(metadataRemotePath);
            DeleteFile(remoteClientFileName);

            File.Delete(metadataPath);
            File.Delete(destPath);

            foreach (string remoteFile in lstRemoteFiles)
            {
                DeleteFile(remoteFile);
            }

            foreach (string localFile in lstLocalFiles)
            {
                File.Delete(localFile);
            }

            return resultData;
        }


        /// <summary>
        /// Writes the data with File.WriteAllText using UTF-16, which puts a byte-order mark first,
        /// unlike the other metadata files here, which are written from GetBytes without one. The
        /// client-named copy is sent with the upload-signed command and the result file returned as
        /// UTF-16 text.
        /// </summary>
        public string SAFStorageUploadSignedFiles(string data)
        {
            var id = Guid.NewGuid().ToString(); //Unikalny tymczasowy id
            //Zapisanie plaiku lokalnie
            string tempPath = Path.Combine(Path.GetTempPath(), id + ".src"); //Ścieżka pliku
            string tempRemotePath = null;

            File.WriteAllText(tempPath, data, Encoding.Unicode);

            SaveTempFileToRemoteClient(out tempRemotePath, tempPath);

            string resp = SendCommand(FileCommand.safstorageuploadsignedfiles, tempRemotePath);

            string[] res = resp.Split('|');

            if (FileCommand.safstorageuploadsignedfiles + "ok" != res[0])
            {
                throw new Exception(res[0]);
            }

            string remoteClientFileName = res[1];

            ////Odczyt wyniku do zmiennej
            string destPath = Path.Combine(Path.GetTempPath(), id + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            string resultData;
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                byte[] buf = new byte[fs.Length];
                fs.Read(buf, 0, buf.Length);
                fs.Close();
                resultData = Encoding.Unicode.GetString(buf);
            }

            // Both result copies and both source copies are deleted before returning, the client
            // ones over the channel.
            DeleteFile(remoteClientFileName);

            File.Delete(destPath);

            DeleteFile(tempRemotePath);

            File.Delete(tempPath);

            return resultData;
        }

        /// <summary>
        /// Sends "path;pattern"; the client writes the matching names to a file whose name comes
        /// back as the second field. That file is downloaded, decoded as UTF-16 and split on CRLF
        /// with empty lines dropped, so an empty listing gives an empty array.
        /// </summary>
        public string[] GetFiles(string path, string searchPattern)
        {
            var resp = SendCommand(FileCommand.getfiles, path + ";" + searchPattern);
            var res = resp.Split('|');

            if (FileCommand.getfiles + "ok" != res[0])
            {
                throw new Exception(res[0]);
            }

            string remoteClientFileName = res[1];

            ////Odczyt wyniku do zmiennej
            string destPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + ".res");
            UploadFileFromRemoteClient(remoteClientFileName, destPath);

            string files;
            using (FileStream fs = File.Open(destPath, FileMode.OpenOrCreate, FileAccess.Read))
            {
                byte[] buf = new byte[fs.Length];
                fs.Read(buf, 0, buf.Length);
                fs.Close();
                files = Encoding.Unicode.GetString(buf);
            }

            string[] returnFiles = files.Split(new string[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries);

            DeleteFile(remoteClientFileName);

            File.Delete(destPath);

            return returnFiles;
        }


        /// <summary>
        /// Sends "source;destination"; the whole reply must equal "copyfileok", and any other reply
        /// throws a message naming both paths instead of the client's text.
        /// </summary>
        public void CopyFile(string clientSourcePath, string clientDestinationPath)
        {
			var resp = SendCommand(FileCommand.copyfile, clientSourcePath + ";" + clientDestinationPath);

			string respOk = FileCommand.copyfile + "ok";

			if (respOk != resp)
			{
				throw new Exception(String.Format("Nie powiodło się kopiowanie {0} do {1}", clientSourcePath, clientDestinationPath));
			}

		}


		/// <summary>
		/// Sends the given number unchanged and expects "kontrahentgetstatusvatok|n", returning n
		/// parsed as an integer; a non-numeric n throws a FormatException.
		/// </summary>
		public int KontrahentGetStatusVat(string nip)
		{
			var resp = SendCommand(FileCommand.kontrahentgetstatusvat, nip);

			var respOk = FileCommand.kontrahentgetstatusvat + "ok";

			var respSplit = resp.Split('|');

			if (respOk != respSplit[0])
			{
				throw new Exception(respSplit[0]);
			}


			var statusVat = respSplit[1];

			return int.Parse(statusVat);
		}
    }
}
