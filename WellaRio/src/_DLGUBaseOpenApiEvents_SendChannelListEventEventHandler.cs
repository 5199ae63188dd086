/*
 * Delegate mirroring SendChannelListEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendChannelListEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrChannelList);
}
