using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendCmdErrorEvent on _DTASBaseOpenApiEvents; two ref BSTRs in order: event data, then extra data.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendCmdErrorEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData, [MarshalAs(UnmanagedType.BStr)] ref string extraData);
}
