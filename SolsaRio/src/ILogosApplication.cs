/*
 * Declares the dual COM interface that managed code uses to drive the application: activate it,
 * run a URI, build and send navigation requests, look up panels, exit, and load or save named
 * layouts. Each member is an InternalCall, so COM interop supplies the body. Interop dispatches it
 * by the DispId shown, passes strings as BSTRs and passes objects as COM interfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace SolsaRio
{
    /// <summary>
    /// FDual together with FDispatchable lets callers bind either through the vtable or late
    /// through IDispatch by DispId. FNonExtensible means no members beyond these are resolved at
    /// run time.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("067EAE8E-7807-457E-8013-3EFC9E7A9B55")]
    [ComImport]
    public interface ILogosApplication
    {
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Activate();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        void ExecuteUri([In] [MarshalAs(UnmanagedType.BStr)] string Uri);

        /// <summary>
        /// The object returned here is the request type that Navigate below accepts, so a
        /// navigation is created by this call before it is sent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosNavigationRequest CreateNavigationRequest();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        void Navigate([In] [MarshalAs(UnmanagedType.Interface)] LogosNavigationRequest Request);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosPanel GetActivePanel();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosPanelCollection GetOpenPanels();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        LogosPanel GetPanel([In] [MarshalAs(UnmanagedType.BStr)] string PanelId);

        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Exit();

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool LoadLayout([In] [MarshalAs(UnmanagedType.BStr)] string LayoutName);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        void SaveLayout([In] [MarshalAs(UnmanagedType.BStr)] string LayoutName);
    }
}
