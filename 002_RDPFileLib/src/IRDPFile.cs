/*
 * Declares the dual COM interface of RDPFile, the operations COM callers can run against the
 * remote client machine: dialogs, file transfer to and from the client, file queries, running
 * files, certificate and signing calls, scanning, and the cdc and SAFStorage calls. The fixed Guid
 * and InterfaceIsDual let callers bind either through the vtable or by name through IDispatch.
 * Vtable slots follow the order of declaration, so inserting, removing or reordering members
 * shifts every later slot and breaks callers compiled against the earlier layout; new members
 * belong at the end.
 */
namespace RDPFileLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using RDPFileCommon;

    /// <summary>
    /// COM default interface of RDPFile: every public method COM callers reach.
    /// </summary>
    [Guid("072b20b1-dd3d-46a0-ba64-41e511418e98"), InterfaceType(ComInterfaceType.InterfaceIsDual), ComVisible(true)]
    public interface IRDPFile
    {
        String TestDVC(String request);
        /// <summary>
        /// Because the file name is ref, the caller's value is passed in and the method can replace
        /// it; DialogResult reaches COM callers as its integer value.
        /// </summary>
        DialogResult ShowSaveFileDialog(ref string SaveFileDialog_FileName, string SaveFileDialog_Filter);
        DialogResult FolderBrowserDialog(ref string FolderBrowserDialogPath);
        string GetTempPath();
        void DeleteFile(string remoteClientFileName);
        void SaveFileToRemoteClient(string RemoteClientFileName, string LocalFile);
        /// <summary>
        /// Unlike SaveFileToRemoteClient, the client-side name is not given by the caller but
        /// returned through the out parameter.
        /// </summary>
        void SaveTempFileToRemoteClient(out string RemoteClientFileName, string LocalFile);
        DialogResult ShowOpenFileDialog(out string FileName, string OpenFileDialog_Filter, string InitialPath);
        /// <summary>
        /// The chosen names come back as a string array, which COM callers receive as a SAFEARRAY.
        /// </summary>
        DialogResult ShowOpenFileDialogMulti(out string[] FileNames, string OpenFileDialog_Filter, string InitialPath);
        void UploadFileFromRemoteClient(string RemoteClientFileName, string LocalFile);
        bool FileExist(string RemoteClientFileName);
        bool DirectoryExist(string RemoteClientDirectoryFullPath);
        void CreateDirectory(string RemoteClientDirectoryFullPath);
        FileProperties GetFileProperties(string RemoteClientFileName);
        DateTime FileModifiedTime(string remoteClientFileName);
        bool FileIsReadOnly(string remoteClientFileName);
        /// <summary>
        /// Int32 caps the reported size at 2,147,483,647 bytes, as does FileProperties.FileSize.
        /// </summary>
        Int32 FileSize(string remoteClientFileName);
        int ExecuteFile(string RemoteClientFileName);
        /// <summary>
        /// Type library export renames overloads after the first with a numbered suffix, so callers
        /// binding by name reach this overload as ExecuteFile_2.
        /// </summary>
        int ExecuteFile(string RemoteClientFileName, string applicationName);
        void SetFileReadOnly(string RemoteClientFileName, bool RO);
        bool RemoteProcessExists(int processId);
        /// <summary>
        /// isJPK is optional, so callers may leave it out and get false.
        /// </summary>
        void SignXadesXmlFile(string RemoteClientFileName, string RemoteClientSignedFileName, bool isJPK = false);
        bool SelectCertificate(out string fingerPring, out string certName);
        void CertificateSelectWithParams(string _params, out string _certThumbprint, out string _certName);
        void CertificateView(string _certThumbprint, out string _result);
        string SignString(string toSign, string fingerPrint, out string signedFingerPrint);
        Byte[] Sign(Byte[] toSign, string fingerPrint, out string signedFingerPrint);
        Byte[] SignPkcs7(Byte[] toSign, string fingerPrint);
        /// <summary>
        /// certId is ref: the caller's ID goes in and the method may write back another, while the
        /// name only comes out.
        /// </summary>
        void SignPdf(string toSign, ref int certId, out string name);
        void SignPdfOnRemoteClient(ref int certId, string remoteFile, out string name);
        void SignPdfThumbprint(string toSign, ref string thumbprint, out string name);
        void SignPdfThumbprintOnRemoteClient(string remoteFile, ref string thumbprint, out string name);
        bool HasSignature(string remoteFile);
        /// <summary>
        /// As the second Sign declared, this overload is exported to callers binding by name as
        /// Sign_2.
        /// </summary>
        Byte[] Sign(Byte[] toSign);
        bool Scan(ref string fileName, bool onlyOnePage, string imageFormat);
        void VirtualChannelSend(string channelName, string appPath, string FilePath, string content);
        void cdcDomesticTransfer(out string RemoteClientFileName, string LocalFile);
        void cdcForeignTransfer(out string RemoteClientFileName, string LocalFile);
        void cdcSEPATransfer(out string RemoteClientFileName, string LocalFile);
        void cdcGetPaymentStatusReport(out string RemoteClientFileName, string LocalFile);
        void cdcGetStatement(out string RemoteClientFileName, string LocalFile);
        void cdcGetAccountReport(out string RemoteClientFileName, string LocalFile);
        void cdcGetAccountBalance(out string RemoteClientFileName, string LocalFile);
        void SAFStorage(string JPKWebServiceAddress, string jpkPath);
        string SAFStorageCheckStatus(string refNumber);
        void SAFStorageSetProxyUser(string userName, string password);
        void SAFStorageSetProxyServerSettings(string address, string port);
        void SAFStorageSetRememberCertificate(bool remember);
        /// <summary>
        /// Byte arrays, here the public key, cross COM as SAFEARRAYs of bytes.
        /// </summary>
        string SAFStorageUploadFiles(string[] fileToUpload, string docType, string apiVersion, byte[] PublicKey);
        byte[] SAFStoragePrepareMetadata(string[] dataArray, string docType, string apiVersion, byte[] PublicKey);
        byte[] SAFStoragePrepareMetadataFromContent(string[] dataArray, string docType, string apiVersion, byte[] PublicKey);
        string SAFStorageUploadSignedFiles(string data);
        string[] GetFiles(string path, string searchPattern);
        void CopyFile(string clientSourcePath, string clientDestinationPath);
        int KontrahentGetStatusVat(string nip);
    }
}
