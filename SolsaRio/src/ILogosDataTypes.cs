/*
 * Declares the COM entry point for data types. GetDataType looks one up by an alias string, and
 * LoadReference builds a reference directly from text; both return COM interface objects.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("238313C4-0FFE-4533-9E97-F1F8F526C5D5")]
    [ComImport]
    public interface ILogosDataTypes
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1)]
        LogosDataType GetDataType([In] [MarshalAs(UnmanagedType.BStr)] string Alias);

        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        LogosDataTypeReference LoadReference([In] [MarshalAs(UnmanagedType.BStr)] string Text);
    }
}
