using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// The coclass interface: it carries the Guid of ILogosPanel, as a type-library import names it.
    /// </summary>
    [Guid("A7E44C55-70DB-4958-A838-89722D96683B")]
    [ComImport]
    public interface LogosPanel : ILogosPanel
    {
    }
}
