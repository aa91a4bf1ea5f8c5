/*
 * Handler the sink invokes with the opened panel, which is passed as an IDispatch object.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [ComVisible(false)]
    public delegate void ILogosApplicationEvents_PanelOpenedEventHandler([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel);
}
