/*
 * Declares the properties of the map control's default interface, each with one dispatch id shared
 * by its accessors. It then mirrors every one of them on the coclass as a virtual extern member
 * with the same id, accessors and marshaling. The extern members have no body:
 * MethodImplOptions.InternalCall with MethodCodeType.Runtime has the runtime supply each call into
 * the COM object. Keep each id identical on the interface and the class so both name the same
 * member.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Properties of the control interface that the Windows Forms wrapper reads through its ocx
    /// field. The DispIds are the ones the wrapper's own properties carry.
    /// </summary>
    public partial interface IMappointCtrl
    {
        /// <summary>
        /// -504 is the standard OLE id for the stock BorderStyle property; the value travels as a
        /// plain int, with no enum to limit its range.
        /// </summary>
        [DispId(-504)]
        int BorderStyle { [DispId(-504)] get; [DispId(-504)] [param: In] set; }

        /// <summary>
        /// -516 is the standard id for the stock TabStop property.
        /// </summary>
        [DispId(-516)]
        bool TabStop { [DispId(-516)] get; [DispId(-516)] [param: In] set; }

        /// <summary>
        /// -521 is the stock MousePointer id; the value is typed as the library's GeoPointer rather
        /// than a bare int.
        /// </summary>
        [DispId(-521)]
        GeoPointer MousePointer { [DispId(-521)] get; [DispId(-521)] [param: In] set; }

        /// <summary>
        /// -520 is the stock Appearance id, carried as a 16-bit short.
        /// </summary>
        [DispId(-520)]
        short Appearance { [DispId(-520)] get; [DispId(-520)] [param: In] set; }

        /// <summary>
        /// -525 is the stock ReadyState id; with only a getter, the ready state can be read but
        /// never assigned.
        /// </summary>
        [DispId(-525)]
        tagREADYSTATE ReadyState { [DispId(-525)] get; }

        /// <summary>
        /// MarshalAs Interface hands back the map as a COM interface pointer wrapped for managed
        /// use.
        /// </summary>
        [DispId(1)]
        Map ActiveMap { [DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Strings cross the boundary as BSTRs; with only a getter, the name cannot be set through
        /// this interface.
        /// </summary>
        [DispId(2)]
        string FullMapName { [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(3)]
        GeoPaneState PaneState { [DispId(3)] get; [DispId(3)] [param: In] set; }

        [DispId(4)]
        GeoUnits Units { [DispId(4)] get; [DispId(4)] [param: In] set; }

        [DispId(5)]
        string Build { [DispId(5)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(6)]
        string Version { [DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// ActivePrinter is the only string here with a setter, and the BStr rule sits on both the
        /// return and the set parameter so reading and writing marshal alike.
        /// </summary>
        [DispId(7)]
        string ActivePrinter { [DispId(7)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(7)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(8)]
        bool ItineraryVisible { [DispId(8)] get; [DispId(8)] [param: In] set; }

        /// <summary>
        /// Uses the same interface-pointer marshaling as ActiveMap.
        /// </summary>
        [DispId(9)]
        Toolbars Toolbars { [DispId(9)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Region has only a getter.
        /// </summary>
        [DispId(10)]
        GeoMapRegion Region { [DispId(10)] get; }

        /// <summary>
        /// The ids jump from 10 to 18 here; none between them is used by the properties shown.
        /// </summary>
        [DispId(18)]
        bool ShowNavigation { [DispId(18)] get; [DispId(18)] [param: In] set; }
    }

    public partial class MappointControlClass
    {
        /// <summary>
        /// Each member repeats the interface's DispId on the property and on every accessor;
        /// because the runtime supplies the accessor bodies, none can be given C# code.
        /// </summary>
        [DispId(-504)]
        public virtual extern int BorderStyle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-504)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-504)] [param: In] set; }

        [DispId(-516)]
        public virtual extern bool TabStop { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-516)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-516)] [param: In] set; }

        [DispId(-521)]
        public virtual extern GeoPointer MousePointer { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-521)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-521)] [param: In] set; }

        [DispId(-520)]
        public virtual extern short Appearance { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-520)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-520)] [param: In] set; }

        /// <summary>
        /// Read-only here too, matching the interface, so the class offers no setter for the ready
        /// state.
        /// </summary>
        [DispId(-525)]
        public virtual extern tagREADYSTATE ReadyState { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-525)] get; }

        [DispId(1)]
        public virtual extern Map ActiveMap { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(2)]
        public virtual extern string FullMapName { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(3)]
        public virtual extern GeoPaneState PaneState { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)] [param: In] set; }

        [DispId(4)]
        public virtual extern GeoUnits Units { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(4)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(4)] [param: In] set; }

        [DispId(5)]
        public virtual extern string Build { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(6)]
        public virtual extern string Version { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// The BStr rules on both accessors are kept identical to the interface's, so the class and
        /// the interface marshal the printer name the same way.
        /// </summary>
        [DispId(7)]
        public virtual extern string ActivePrinter { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(7)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(7)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(8)]
        public virtual extern bool ItineraryVisible { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)] [param: In] set; }

        [DispId(9)]
        public virtual extern Toolbars Toolbars { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(10)]
        public virtual extern GeoMapRegion Region { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(10)] get; }

        /// <summary>
        /// Like every member above, this keeps the interface's id 18 on the property and on both
        /// accessors.
        /// </summary>
        [DispId(18)]
        public virtual extern bool ShowNavigation { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(18)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(18)] [param: In] set; }
    }
}
