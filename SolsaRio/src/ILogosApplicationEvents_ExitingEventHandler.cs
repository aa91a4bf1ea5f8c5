/*
 * Handler type for the Exiting event, which the sink invokes with no arguments.
 */
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [ComVisible(false)]
    public delegate void ILogosApplicationEvents_ExitingEventHandler();
}
