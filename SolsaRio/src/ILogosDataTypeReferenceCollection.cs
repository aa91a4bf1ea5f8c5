/*
 * Declares a COM collection of references that C# can walk with foreach. GetEnumerator uses DispId
 * -4, the standard DISPID_NEWENUM, and a custom marshaler converts the returned IEnumVARIANT into
 * a .NET IEnumerator. The new keyword hides the inherited IEnumerable method so that this
 * marshalled version is the one used.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("EF8ED412-9B5B-48B7-A90C-8CF5D73CD011")]
    [ComImport]
    public interface ILogosDataTypeReferenceCollection : IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        new IEnumerator GetEnumerator();
    }
}
