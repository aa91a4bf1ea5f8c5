using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// The coclass interface: it carries the Guid of ILogosDataTypeReference, as a type-library import names it.
    /// </summary>
    [Guid("D91BE2C3-1764-4526-AA22-266538C2FAA4")]
    [ComImport]
    public interface LogosDataTypeReference : ILogosDataTypeReference
    {
    }
}
