using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendRingEvent on _DTASBaseOpenApiEvents; one ref BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendRingEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData);
}
