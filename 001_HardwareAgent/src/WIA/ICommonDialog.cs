using System;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.InteropServices;
namespace WIA
{
    /// <summary>
    /// COM interop view of the WIA common dialog; the GUID must match the registered interface.
    /// </summary>
    [ComImport, Guid("B4760F13-D9F3-4DF8-94B5-D225F86EE9A1"), TypeIdentifier]
    public interface ICommonDialog
    {
        /// <summary>
        /// Dispatch ID 1 selects the wizard method; the returned VARIANT is marshalled as object.
        /// </summary>
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ShowAcquisitionWizard([In, MarshalAs(UnmanagedType.Interface)] Device Device);
    }
}
