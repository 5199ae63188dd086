/*
 * Parameterless delegate with the signature of SendNetworkErrorEvent, invisible to COM.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_SendNetworkErrorEventEventHandler();
}
