/*
 * Declares the dispatch-only COM event interface through which a map source notifies managed
 * handlers of view and redraw changes, route calculation and optimization, data set creation and
 * change, selection change, and mouse and click input. Each call arrives by its DispId, not by its
 * place in the declaration, so the DispIds must match the source, whatever the method order or
 * names.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch and TypeLibType 0x1000 is
    /// TypeLibTypeFlags.FDispatchable; changing either changes how the runtime binds incoming
    /// calls.
    /// </summary>
    [ComImport, Guid("1C7E3C54-DC9B-4714-90FD-0AB297E1D2E5"), InterfaceType((short) 2), TypeLibType((short) 0x1000)]
    public interface _MapEvents
    {
        [DispId(0x6041601), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterViewChange();
        [DispId(0x6041602), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AfterRedraw();
        [DispId(0x6041603), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RouteAfterCalculate([In, MarshalAs(UnmanagedType.Interface)] Route Rte);
        [DispId(0x6041604), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RouteAfterOptimize([In, MarshalAs(UnmanagedType.Interface)] Route Rte);
        [DispId(0x6041605), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void NewDataSet([In, MarshalAs(UnmanagedType.Interface)] DataSet NewDataSet);
        [DispId(0x6041606), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DataMapChange([In, MarshalAs(UnmanagedType.Interface)] DataSet ChangedDataSet);
        /// <summary>
        /// Both selections arrive as plain IDispatch objects, so handlers must cast them or use
        /// late binding to reach their members.
        /// </summary>
        [DispId(0x6041607), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SelectionChange([In, MarshalAs(UnmanagedType.IDispatch)] object NewSelection, [In, MarshalAs(UnmanagedType.IDispatch)] object OldSelection);
        /// <summary>
        /// Cancel is an out parameter, so every handler must assign it before returning; the
        /// assigned value goes back to the caller of the event.
        /// </summary>
        [DispId(0x6041608), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void BeforeDblClick([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x6041609)]
        void BeforeClick([In] int Button, [In] int Shift, [In] int X, [In] int Y, out bool Cancel);
        [DispId(0x604160a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown([In] int Button, [In] int Shift, [In] int X, [In] int Y);
        [DispId(0x604160b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove([In] int Button, [In] int Shift, [In] int X, [In] int Y);
        [DispId(0x604160c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp([In] int Button, [In] int Shift, [In] int X, [In] int Y);
    }
}
