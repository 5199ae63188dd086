/*
 * Delegate mirroring SendSMSEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendSMSEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrSMSValue);
}
