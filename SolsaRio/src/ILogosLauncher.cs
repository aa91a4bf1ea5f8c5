/*
 * Declares a COM interface with one method that launches the application, passing an optional
 * command-line string that defaults to empty.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("65E4082F-D64E-4566-876F-81AAAF44635D")]
    [ComImport]
    public interface ILogosLauncher
    {
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LaunchApplication([In] [MarshalAs(UnmanagedType.BStr)] string CommandLineArguments = "");
    }
}
