/*
 * Declares the COM interface of a reference object. It can be rendered to text, saved as a string,
 * and compared with another reference for equality, ordering and intersection.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("D91BE2C3-1764-4526-AA22-266538C2FAA4")]
    [ComImport]
    public interface ILogosDataTypeReference
    {
        /// <summary>
        /// The empty-string default is a C# optional parameter, so a caller may omit Style and an
        /// empty BSTR is sent instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Render([In] [MarshalAs(UnmanagedType.BStr)] string Style = "");

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Save();

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsEqualTo([In] [MarshalAs(UnmanagedType.Interface)] LogosDataTypeReference Reference);

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        int CompareTo([In] [MarshalAs(UnmanagedType.Interface)] LogosDataTypeReference Reference);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        bool Intersects([In] [MarshalAs(UnmanagedType.Interface)] LogosDataTypeReference Reference);
    }
}
