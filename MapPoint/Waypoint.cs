/*
 * Describes one stop on a route as a COM object. It covers the stop's name, location and anchor,
 * its arrival, departure and stop-time settings, its overnight count, segment preferences and list
 * position. It also has actions that delete, reorder, select or send the stop to the clipboard.
 * Parent returns the owning Waypoints collection, which in turn leads back to the route. Every
 * call goes to the COM server.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Because this interface is dual, its members map to vtable slots in the order declared here.
    /// A property with both a getter and a setter takes two slots, so adding or removing an
    /// accessor also shifts later members.
    /// </summary>
    [ComImport, Guid("25EFD1D9-B3A1-4778-A019-A42112372B79"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface Waypoint
    {
        [DispId(0x6000011)]
        Application Application { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000011)] get; }

        /// <summary>
        /// DispIds are resolved per interface, so -803 here returns Waypoints while the same id on
        /// Toolbars returns Application.
        /// </summary>
        [DispId(-803)]
        Waypoints Parent { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-803)] get; }

        [DispId(-800)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-800)] get; }

        /// <summary>
        /// Members without PreserveSig turn a failing HRESULT from the server into a COMException,
        /// so Delete and the other actions report errors by throwing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-801)]
        void Delete();

        [DispId(0x6000016)]
        Location Location { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000016)] get; }

        /// <summary>
        /// Anchor is marshaled as a raw IDispatch in both directions, so any automation object can
        /// be passed in; no managed type check happens before the reference reaches the server.
        /// </summary>
        [DispId(0x6000c01)]
        object Anchor { [return: MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c01)] get; [param: In, MarshalAs(UnmanagedType.IDispatch)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c01)] set; }

        /// <summary>
        /// DateTime crosses COM as an OLE Automation DATE, which carries no DateTimeKind, so
        /// time-zone intent is not transmitted.
        /// </summary>
        [DispId(0x6000c02)]
        DateTime PreferredArrival { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c02)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c02)] set; }

        [DispId(0x6000c03)]
        DateTime PreferredDeparture { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c03)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c03)] set; }

        [DispId(0x6000c04)]
        double StopTime { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c04)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c04)] set; }

        [DispId(0x6000c05)]
        int Overnights { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c05)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c05)] set; }

        [DispId(0x6000c06)]
        GeoSegmentPreferences SegmentPreferences { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c06)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c06)] set; }

        [DispId(0x6000c07)]
        int ListPosition { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c07)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c07)] set; }

        /// <summary>
        /// DispIds here are not sequential with the neighbouring properties, so copy each one
        /// exactly rather than renumbering.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6020c08)]
        void Reorder([In] GeoOrderCmd Order);

        /// <summary>
        /// SegmentDirections and Type have only getters, so each takes a single vtable slot.
        /// </summary>
        [DispId(0x6000c09)]
        Directions SegmentDirections { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000c09)] get; }

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x602001f)]
        void Select();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x602002b)]
        void Copy();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x602002a)]
        void Cut();

        [DispId(0x6000701)]
        GeoWaypointType Type { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000701)] get; }
    }
}
