namespace RDPFileLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Base class of the terminal-side COM objects.
    /// </summary>
    [ComVisible(true)]
    public class TerminalNative
    {
    }
}
