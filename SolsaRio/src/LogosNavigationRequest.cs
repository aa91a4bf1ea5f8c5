/*
 * Empty COM-imported interface; requests are passed around as opaque objects.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("13FA229E-A828-4281-9971-55D3DE45333F")]
    [ComImport]
    public interface LogosNavigationRequest
    {
    }
}
