using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendChannelListEvent on _DTASBaseOpenApiEvents; one ref BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendChannelListEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData);
}
