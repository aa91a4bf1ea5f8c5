/*
 * Declares a panel's COM interface. It returns the panel's current references and headwords as a
 * collection, and it navigates with the same request type that ILogosApplication.Navigate accepts.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("A7E44C55-70DB-4958-A838-89722D96683B")]
    [ComImport]
    public interface ILogosPanel
    {
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        LogosReferenceOrHeadwordCollection GetCurrentReferencesAndHeadwords();

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Navigate([In] [MarshalAs(UnmanagedType.Interface)] LogosNavigationRequest Request);
    }
}
