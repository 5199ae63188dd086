using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendChannelOutEvent on _DTASBaseOpenApiEvents; one ref BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendChannelOutEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData);
}
