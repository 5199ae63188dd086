using System.Runtime.InteropServices;

namespace TASBASEOPENAPILib
{
    /// <summary>
    /// Mirrors ReadyStateChange on _DTASBaseOpenApiEvents; no arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DTASBaseOpenApiEvents_ReadyStateChangeEventHandler();
}
