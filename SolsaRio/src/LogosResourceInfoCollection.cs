/*
 * COM-imported interface under a fixed Guid, with no members declared here.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("CD1CB22F-93D8-4B8B-B920-F47BC6C47E21")]
    [ComImport]
    public interface LogosResourceInfoCollection
    {
    }
}
