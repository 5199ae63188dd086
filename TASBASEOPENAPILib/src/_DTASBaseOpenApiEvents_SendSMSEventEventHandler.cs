using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendSMSEvent on _DTASBaseOpenApiEvents; one ref BSTR.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendSMSEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string eventData);
}
