using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendPeerMsgEvent on _DTASBaseOpenApiEvents; one ref BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendPeerMsgEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData);
}
