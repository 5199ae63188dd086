using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors SendNetworkErrorEvent on _DTASBaseOpenApiEvents; no arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_SendNetworkErrorEventEventHandler();
}
