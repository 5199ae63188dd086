/*
 * Delegate mirroring SendRingEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendRingEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrRingEvent);
}
