/*
 * Delegate mirroring SendCmdErrorEvent: two BSTR strings by reference, event name first, then
 * message.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendCmdErrorEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrEventName, [MarshalAs(UnmanagedType.BStr)] ref string bstrMsgValue);
}
