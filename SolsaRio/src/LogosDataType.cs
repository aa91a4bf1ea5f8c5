using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// The coclass interface: it carries the Guid of ILogosDataType, as a type-library import names it.
    /// </summary>
    [Guid("423B447A-E6F2-4F74-97CB-C0F0B95B9BF5")]
    [ComImport]
    public interface LogosDataType : ILogosDataType
    {
    }
}
