/*
 * Empty COM-imported interface; PanelCollection pairs it with a List of panels.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [Guid("AE570AF3-1C0B-492C-B464-910E9DAD9BB2")]
    [ComImport]
    public interface LogosPanelCollection
    {
    }
}
