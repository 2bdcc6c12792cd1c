namespace RDPFileCommon
{
    using System;

    /// <summary>
    /// Values shared by both ends of the virtual channel.
    /// </summary>
    public static class RDPFileCommon
    {
        /// <summary>
        /// Length of one channel chunk in bytes.
        /// </summary>
        public const int CHANNEL_CHUNK_LENGTH = 1600;
    }

    /// <summary>
    /// Requests sent to the client; each member's name goes on the wire as the command part.
    /// </summary>
    public enum FileCommand
    {
        savefiledialog,
        folderbrowserdialog,
        gettemppath,
        deletefile,
        rdpsavefile,
        openfiledialog,
        openfiledialogmulti,
        uploadfile,
        fileexist,
        directoryexist,
        createdirectory,
        fileprop,
        executefile,
        setreadonly,
        remoteprocessexists,
        xadessign,
        xadessignjpk,
        selectcertyficate,
        certificate_select_with_params,
        certificate_view,
        signpdf,
        signpdfthumbprint,
        hassignature,
        sign,
        signpkcs7,
        scan,
        cdcDomesticTransfer,
        cdcForeignTransfer,
        cdcSEPATransfer,
        cdcGetPaymentStatusReport,
        cdcGetStatement,
        cdcGetAccountReport,
        cdcGetAccountBalance,
        safstorage,
        safstoragecheckstatus,
        safstorageproxyuser,
        safstorageproxyserversettings,
        safstoragesetremembercertificate,
        safstorageuploadfiles,
        safstoragepreparemetadata,
        safstoragepreparemetadatafromcontent,
        safstorageuploadsignedfiles,
        getfiles,
        copyfile,
        kontrahentgetstatusvat
    }

    /// <summary>
    /// Properties of a file on the client machine.
    /// </summary>
    public class FileProperties
    {
        public string FilePath { get; set; }

        public int FileSize { get; set; }

        public DateTime DateMod { get; set; }

        public bool IsReadonly { get; set; }
    }
}
