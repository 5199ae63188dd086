/*
 * Parameterless delegate with the signature of ReadyStateChange, kept invisible to COM.
 */
using System.Runtime.InteropServices;

namespace WellaRio
{
    [ComVisible(false)]
    public delegate void _DLGUBaseOpenApiEvents_ReadyStateChangeEventHandler();
}
