/*
 * Handler the sink invokes with the closed panel, which is passed as an IDispatch object.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [ComVisible(false)]
    public delegate void ILogosApplicationEvents_PanelClosedEventHandler([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel);
}
