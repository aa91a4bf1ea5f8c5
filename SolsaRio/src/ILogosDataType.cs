/*
 * Declares a data type's COM interface. ParseReference turns a text string into one reference
 * object, and ScanForReferences searches a string and returns a collection of the parsed
 * references it finds.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("423B447A-E6F2-4F74-97CB-C0F0B95B9BF5")]
    [ComImport]
    public interface ILogosDataType
    {
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosDataTypeReference ParseReference([In] [MarshalAs(UnmanagedType.BStr)] string Text);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosDataTypeParsedReferenceCollection ScanForReferences([In] [MarshalAs(UnmanagedType.BStr)] string Text);
    }
}
