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
        /// Holds the six methods before the wizard in the interface's vtable.
        /// </summary>
        void _VtblGap1_6();

        /// <summary>
        /// Dispatch ID 7 selects the wizard method; the returned VARIANT is marshalled as object.
        /// </summary>
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ShowAcquisitionWizard([In, MarshalAs(UnmanagedType.Interface)] Device Device);
    }
}
