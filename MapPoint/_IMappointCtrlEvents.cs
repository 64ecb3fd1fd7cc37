/*
 * Declares the map control's event interface, followed by one delegate type for each event. The
 * events cover view changes, redraws, route calculation and optimization, data-set changes,
 * selection changes, clicks, mouse actions and ready-state changes. Each delegate's parameters
 * mirror the matching interface method, so a handler written against a delegate gets the same
 * arguments the server passes to the sink.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceIsIDispatch means the server reaches these methods only through IDispatch::Invoke
    /// keyed by DispId. Member order therefore does not matter, but every DispId must match the
    /// server's.
    /// </summary>
    [ComImport, Guid("9D262766-5AE9-4AB9-83A4-26E607F9A7C3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IMappointCtrlEvents
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xc9)]
        void AfterViewChange();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xca)]
        void AfterRedraw();
        /// <summary>
        /// Route and DataSet arguments arrive as typed interface references, unlike SelectionChange
        /// below.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xcb)]
        void RouteAfterCalculate([In, MarshalAs(UnmanagedType.Interface)] Route pRoute);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xcc)]
        void RouteAfterOptimize([In, MarshalAs(UnmanagedType.Interface)] Route pRoute);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xcd)]
        void NewDataSet([In, MarshalAs(UnmanagedType.Interface)] DataSet pNewDataSet);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xce)]
        void DataMapChange([In, MarshalAs(UnmanagedType.Interface)] DataSet pChangedDataSet);
        /// <summary>
        /// Both selection arguments are untyped IDispatch references, so a handler must cast them
        /// to a concrete interface before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xcf)]
        void SelectionChange([In, MarshalAs(UnmanagedType.IDispatch)] object pNewSelection, [In, MarshalAs(UnmanagedType.IDispatch)] object pOldSelection);
        /// <summary>
        /// BeforeDblClick and BeforeClick pass the button, shift state and X/Y position as plain
        /// ints and return Cancel as an out value, which each handler must assign.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xd0)]
        void BeforeDblClick([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xd1)]
        void BeforeClick([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);
        /// <summary>
        /// 210 is the decimal form of 0xd2, so the ids run consecutively from 0xc9 through 0xd4.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(210)]
        void MouseDown([In] int Button, [In] int Shift, [In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xd3)]
        void MouseMove([In] int Button, [In] int Shift, [In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0xd4)]
        void MouseUp([In] int Button, [In] int Shift, [In] int X, [In] int Y);
        /// <summary>
        /// -609 is the standard ActiveX ready-state-change id and lies outside the control's own
        /// 0xc9 to 0xd4 range.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(-609)]
        void ReadyStateChange();
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate and those below out of any type library exported from
    /// this assembly, so they serve managed handlers only.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_AfterRedrawEventHandler();

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_AfterViewChangeEventHandler();

    /// <summary>
    /// Cancel stays an out parameter in the delegate, so the compiler rejects a handler that does
    /// not assign it on every path.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_BeforeClickEventHandler([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_BeforeDblClickEventHandler([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);

    /// <summary>
    /// This and NewDataSet below keep the Interface marshaling of the matching event methods, so
    /// handlers receive a typed DataSet.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_DataMapChangeEventHandler([In, MarshalAs(UnmanagedType.Interface)] DataSet pChangedDataSet);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_MouseDownEventHandler([In] int Button, [In] int Shift, [In] int X, [In] int Y);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_MouseMoveEventHandler([In] int Button, [In] int Shift, [In] int X, [In] int Y);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_MouseUpEventHandler([In] int Button, [In] int Shift, [In] int X, [In] int Y);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_NewDataSetEventHandler([In, MarshalAs(UnmanagedType.Interface)] DataSet pNewDataSet);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_ReadyStateChangeEventHandler();

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_RouteAfterCalculateEventHandler([In, MarshalAs(UnmanagedType.Interface)] Route pRoute);

    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_RouteAfterOptimizeEventHandler([In, MarshalAs(UnmanagedType.Interface)] Route pRoute);

    /// <summary>
    /// The two object parameters keep the IDispatch marshaling of SelectionChange, so handlers
    /// receive the same untyped references.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IMappointCtrlEvents_SelectionChangeEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object pNewSelection, [In, MarshalAs(UnmanagedType.IDispatch)] object pOldSelection);
}
