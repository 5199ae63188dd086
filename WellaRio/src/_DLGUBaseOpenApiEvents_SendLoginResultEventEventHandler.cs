/*
 * Delegate mirroring SendLoginResultEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendLoginResultEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrLoginResult);
}
