/*
 * COM-imported interface under a fixed Guid, declaring no members of its own.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("6848AFB9-9E61-41AF-BD1F-F4C9A917E93A")]
    [ComImport]
    public interface LogosCopyBibleVersesRequest
    {
    }
}
