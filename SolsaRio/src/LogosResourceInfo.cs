/*
 * COM-imported interface under a fixed Guid, with no members declared here.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("BC2E733F-41E7-44A1-A38F-191BC34F2946")]
    [ComImport]
    public interface LogosResourceInfo
    {
    }
}
