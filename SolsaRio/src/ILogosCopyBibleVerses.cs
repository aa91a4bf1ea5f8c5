/*
 * Declares the COM interface for copying Bible verse text. CreateRequest returns a request object,
 * and GetText takes such a request and returns its text as a string marshalled from a BSTR.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("2D11AEC8-F367-495B-9C21-44A5E3E9E9A0")]
    [ComImport]
    public interface ILogosCopyBibleVerses
    {
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        LogosCopyBibleVersesRequest CreateRequest();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetText([In] [MarshalAs(UnmanagedType.Interface)] LogosCopyBibleVersesRequest Request);
    }
}
