/*
 * Delegate mirroring SendEtcEvent: two BSTR strings by reference, event name first, then value.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendEtcEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrEventName, [MarshalAs(UnmanagedType.BStr)] ref string bstrEventValue);
}
