using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// ScanForReferences returns this. It extends the reference collection, so foreach works over
    /// the result.
    /// </summary>
    [Guid("EF8ED412-9B5B-48B7-A90C-8CF5D73CD011")]
    [ComImport]
    public interface LogosDataTypeParsedReferenceCollection : ILogosDataTypeReferenceCollection
    {
    }
}
