/*
 * Delegate mirroring SendCommandResultEvent, taking one BSTR-marshaled string by reference.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendCommandResultEventEventHandler([MarshalAs(UnmanagedType.BStr)] ref string bstrCommandResult);
}
