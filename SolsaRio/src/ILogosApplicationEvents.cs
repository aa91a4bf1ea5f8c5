/*
 * Declares the dispatch-only event interface the application calls back on when a panel opens,
 * activates, changes (with a hint object) or closes, and when the application is exiting. The sink
 * helper implements it, and the event provider connects that sink through a COM connection point.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("D80579B0-EB69-4217-A170-F0BEC30B2672")] [ComImport]
    public interface ILogosApplicationEvents
    {
        /// <summary>
        /// PreserveSig keeps each callback signature as declared rather than rewriting it into an
        /// HRESULT-returning form.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PanelOpened([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel);

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PanelActivated([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PanelChanged([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel, [In] [MarshalAs(UnmanagedType.IDispatch)] object Hint);

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void PanelClosed([In] [MarshalAs(UnmanagedType.IDispatch)] object Panel);

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
        void Exiting();
    }
}
