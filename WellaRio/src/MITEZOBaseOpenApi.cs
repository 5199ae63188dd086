using System.Runtime.InteropServices;

namespace WellaRio
{
    /// <summary>
    /// The coclass interface: "new MITEZOBaseOpenApi()" creates MITEZOBaseOpenApiClass through
    /// CoClass, and one reference carries both the control's methods (_DLGUBaseOpenApi, whose
    /// Guid it shares) and its events (_DLGUBaseOpenApiEvents_Event).
    /// </summary>
    [ComImport]
    [Guid("E60D1AD8-D1F8-4AB8-B55F-3F0436800D62")]
    [CoClass(typeof(MITEZOBaseOpenApiClass))]
    public interface MITEZOBaseOpenApi : _DLGUBaseOpenApi, _DLGUBaseOpenApiEvents_Event
    {
    }
}
