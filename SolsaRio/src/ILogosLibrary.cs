/*
 * Declares the COM interface for querying the resource library. GetResourceInfo looks up one
 * resource by id, while the other two methods return collections of resource info chosen by a
 * resource-type string or by a query string. All strings are passed as BSTRs, and results come
 * back as COM interface objects.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("3B641DC4-200C-4650-AB51-BC1A85CDB346")]
    [ComImport]
    public interface ILogosLibrary
    {
        [DispId(1)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        LogosResourceInfo GetResourceInfo([In] [MarshalAs(UnmanagedType.BStr)] string ResourceId);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        LogosResourceInfoCollection GetResourcesByResourceType([In] [MarshalAs(UnmanagedType.BStr)] string ResourceType);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosResourceInfoCollection GetResourcesMatchingQuery([In] [MarshalAs(UnmanagedType.BStr)] string Query);
    }
}
