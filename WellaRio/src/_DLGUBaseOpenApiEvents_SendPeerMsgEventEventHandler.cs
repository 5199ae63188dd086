/*
 * Delegate mirroring SendPeerMsgEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendPeerMsgEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrMsgValue);
}
