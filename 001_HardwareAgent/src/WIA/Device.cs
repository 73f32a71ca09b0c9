using System.Runtime.InteropServices;

namespace WIA
{
    /// <summary>
    /// COM interop view of a WIA device, as ICommonDialog passes it.
    /// </summary>
    [ComImport, Guid("3714EAC4-F413-426B-B1E8-DEF2BE99EA55"), TypeIdentifier]
    public interface Device
    {
    }
}
