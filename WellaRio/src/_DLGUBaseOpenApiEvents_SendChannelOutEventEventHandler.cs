/*
 * Delegate mirroring SendChannelOutEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendChannelOutEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrChannelOut);
}
