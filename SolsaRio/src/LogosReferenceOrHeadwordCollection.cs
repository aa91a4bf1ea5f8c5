/*
 * Empty COM-imported interface; ReferenceOrHeadwordCollection pairs it with a List of strings.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("0E6A111F-9E64-4C0E-95C1-E4A93E5156DD")]
    [ComImport]
    public interface LogosReferenceOrHeadwordCollection
    {
    }
}
