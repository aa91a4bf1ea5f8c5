/*
 * Handler the sink invokes with the changed panel and a hint object, both passed as IDispatch.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [ComVisible(false)]
    public delegate void ILogosApplicationEvents_PanelChangedEventHandler([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel, [In] [MarshalAs(UnmanagedType.IDispatch)] object Hint);
}
