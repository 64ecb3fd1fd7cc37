/*
 * Declares managed views of five COM dispatch interfaces so C# code can drive an existing COM
 * server: a record cursor, a route, one saved web page, the collection of saved pages, and a
 * selected screen area. No logic or state lives here. Each property read or method call is
 * forwarded by the runtime to the COM object behind the reference, and a failing result from that
 * object comes back as a COMException. The types link through their Parent and Application
 * getters, so SavedWebPages hands out SavedWebPage objects, and each page's Parent leads back to
 * the collection. Calls bind to vtable slots in declaration order, so member order, GUIDs and
 * DispIds must stay exactly as written.
 */
using System;
using MapPoint;

namespace MapPoint {

    /// <summary>
    /// Casting a COM object to Recordset makes the runtime query for the interface ID in the Guid
    /// attribute, and the cast throws InvalidCastException when the object lacks it. No
    /// InterfaceType attribute is given, so the interface is treated as dual and calls go through
    /// vtable slots. Adding, removing or reordering members shifts every later slot, and calls
    /// would then reach the wrong COM function.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("BF5745A2-65B9-464E-8BC6-24AD5B3953A5")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Recordset {

        // Get Application
        [System.Runtime.InteropServices.DispId(100663313)]
        Application Application { [System.Runtime.InteropServices.DispId(100663313), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Parent
        [System.Runtime.InteropServices.DispId(-803)]
        DataSet Parent { [System.Runtime.InteropServices.DispId(-803), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Pushpin
        [System.Runtime.InteropServices.DispId(100664577)]
        Pushpin Pushpin { [System.Runtime.InteropServices.DispId(100664577), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Location
        [System.Runtime.InteropServices.DispId(100663318)]
        Location Location { [System.Runtime.InteropServices.DispId(100663318), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Fields
        [System.Runtime.InteropServices.DispId(100663329)]
        Fields Fields { [System.Runtime.InteropServices.DispId(100663329), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get BOF
        [System.Runtime.InteropServices.DispId(100664578)]
        bool BOF { [System.Runtime.InteropServices.DispId(100664578), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get EOF
        [System.Runtime.InteropServices.DispId(100664579)]
        bool EOF { [System.Runtime.InteropServices.DispId(100664579), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// The interface has no Count or index, so the only way to walk the records is these move
        /// calls plus the BOF and EOF flags above. Fields, Location and Pushpin take no record
        /// argument, so a loop reads them from this same object between moves.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795653)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MoveFirst();
        /// <summary>
        /// Returns nothing, so it cannot say whether another record followed. EOF is the only
        /// signal on this interface, and a loop re-reads it after each call before touching Fields.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795654)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MoveNext();
        /// <summary>
        /// The argument goes out as a raw COM interface pointer, so it must be an object that
        /// really implements the Pushpin COM interface, such as one read from a record's Pushpin
        /// getter. What a null argument does is decided by the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795655)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MoveToPushpin([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] Pushpin Pushpin);

        // Get IsMatched
        [System.Runtime.InteropServices.DispId(100664580)]
        bool IsMatched { [System.Runtime.InteropServices.DispId(100664580), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Both parameters have C# defaults, so MatchRecord() sends false and 0. HWndParent is
        /// typed int, so an IntPtr window handle needs an explicit conversion before it is passed.
        /// IsMatched and MatchingMethod are the read-only getters on this interface left to inspect
        /// once the call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795399)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MatchRecord([System.Runtime.InteropServices.In] bool ShowDialogIfAmbiguous = false, [System.Runtime.InteropServices.In] int HWndParent = 0);

        // Get MatchingMethod
        [System.Runtime.InteropServices.DispId(100663341)]
        GeoMatchingMethod MatchingMethod { [System.Runtime.InteropServices.DispId(100663341), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// MethodName goes out as a BSTR and MethodObject as an IDispatch pointer. A managed object
        /// passed here must therefore be visible to COM, or the runtime cannot produce that
        /// pointer. The bool result is converted from the COM boolean the server returns.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795656)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CallMatchMethod([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string MethodName, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object MethodObject);
    }

    /// <summary>
    /// One Route reference exposes the Waypoints input, the DriverProfile, and the result getters
    /// Distance, DrivingTime, TripTime, Cost and Directions. Calculation is an explicit call,
    /// separate from those getters, so code that reads results can check IsCalculated first and
    /// call Calculate when it is false. Cost is marshaled as COM currency, a 64-bit integer scaled
    /// by 10,000, so a value such as 12.3456 arrives exactly as a decimal. The hidden Cost80 getter
    /// returns a double instead.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("103A1FE8-639E-4020-8150-1B9B91DC91A7")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Route {

        // Get Application
        [System.Runtime.InteropServices.DispId(100663313)]
        Application Application { [System.Runtime.InteropServices.DispId(100663313), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Parent
        [System.Runtime.InteropServices.DispId(-803)]
        Map Parent { [System.Runtime.InteropServices.DispId(-803), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Waypoints
        [System.Runtime.InteropServices.DispId(100665857)]
        Waypoints Waypoints { [System.Runtime.InteropServices.DispId(100665857), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get IsCalculated
        [System.Runtime.InteropServices.DispId(100665858)]
        bool IsCalculated { [System.Runtime.InteropServices.DispId(100665858), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Has no PreserveSig attribute, so the runtime turns a failing result into a COMException
        /// rather than handing back an error code. Code that calls this with possibly unsuitable
        /// waypoints should therefore catch that exception.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100796935)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Calculate();
        /// <summary>
        /// Takes no arguments and returns nothing, so any result getter values the caller still
        /// needs are read before this call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100796936)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clear();

        // Get Cost80
        [System.Runtime.InteropServices.DispId(100665859)]
        double Cost80 { [System.Runtime.InteropServices.DispId(100665859), System.Runtime.InteropServices.TypeLibFunc((short)0x40), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Distance
        [System.Runtime.InteropServices.DispId(100665860)]
        double Distance { [System.Runtime.InteropServices.DispId(100665860), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get DrivingTime
        [System.Runtime.InteropServices.DispId(100665861)]
        double DrivingTime { [System.Runtime.InteropServices.DispId(100665861), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get TripTime
        [System.Runtime.InteropServices.DispId(100665862)]
        double TripTime { [System.Runtime.InteropServices.DispId(100665862), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Cost
        [System.Runtime.InteropServices.DispId(100665865)]
        decimal Cost { [System.Runtime.InteropServices.DispId(100665865), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; }

        // Get Directions
        [System.Runtime.InteropServices.DispId(100670210)]
        Directions Directions { [System.Runtime.InteropServices.DispId(100670210), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get DriverProfile
        [System.Runtime.InteropServices.DispId(100665866)]
        DriverProfile DriverProfile { [System.Runtime.InteropServices.DispId(100665866), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        /// <summary>
        /// Acts on the route held by the COM object and gives nothing back. IsCalculated is the
        /// getter a caller has for checking the route's state afterwards, rather than assuming
        /// earlier results still hold.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100796939)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reverse();
        /// <summary>
        /// Takes no arguments. Its DispId comes from a different numeric range than the
        /// route-specific members around it, but the call binds by vtable slot, so that difference
        /// does not affect managed callers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100795410)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZoomTo();
        /// <summary>
        /// The last slot of the Route interface. New members cannot be appended here unless the COM
        /// server's own interface has them in the same position.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100796940)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void UpdateConstruction();
    }

    /// <summary>
    /// Unlike the other interfaces here, most SavedWebPage properties have both a getter and a
    /// setter. A page's file name, title, size and include flags can therefore be changed after the
    /// collection's Add returns it. FileName and Title go out as BSTRs. Width and Height are plain
    /// ints with no range stated on this interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("C674DC89-7FCA-4AB0-8906-950C32520F6B")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface SavedWebPage {

        // Get Application
        [System.Runtime.InteropServices.DispId(100663313)]
        Application Application { [System.Runtime.InteropServices.DispId(100663313), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Parent
        [System.Runtime.InteropServices.DispId(-803)]
        SavedWebPages Parent { [System.Runtime.InteropServices.DispId(-803), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get FileName
        [System.Runtime.InteropServices.DispId(100672769)]
        string FileName { [System.Runtime.InteropServices.DispId(100672769), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.InteropServices.DispId(100672769), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }

        // Get Location
        [System.Runtime.InteropServices.DispId(100663318)]
        Location Location { [System.Runtime.InteropServices.DispId(100663318), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; [System.Runtime.InteropServices.DispId(100663318), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] set; }

        // Get IncludeMap
        [System.Runtime.InteropServices.DispId(100672770)]
        bool IncludeMap { [System.Runtime.InteropServices.DispId(100672770), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672770), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get IncludeDirections
        [System.Runtime.InteropServices.DispId(100672771)]
        bool IncludeDirections { [System.Runtime.InteropServices.DispId(100672771), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672771), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get IncludeLegend
        [System.Runtime.InteropServices.DispId(100672772)]
        bool IncludeLegend { [System.Runtime.InteropServices.DispId(100672772), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672772), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get IncludeOverview
        [System.Runtime.InteropServices.DispId(100672773)]
        bool IncludeOverview { [System.Runtime.InteropServices.DispId(100672773), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672773), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get IncludeHyperlinks
        [System.Runtime.InteropServices.DispId(100672774)]
        bool IncludeHyperlinks { [System.Runtime.InteropServices.DispId(100672774), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672774), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get IncludeThumbnail
        [System.Runtime.InteropServices.DispId(100672777)]
        bool IncludeThumbnail { [System.Runtime.InteropServices.DispId(100672777), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672777), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get Title
        [System.Runtime.InteropServices.DispId(100672775)]
        string Title { [System.Runtime.InteropServices.DispId(100672775), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.InteropServices.DispId(100672775), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }

        // Get IncludeSourceFile
        [System.Runtime.InteropServices.DispId(100672776)]
        bool IncludeSourceFile { [System.Runtime.InteropServices.DispId(100672776), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672776), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get Width
        [System.Runtime.InteropServices.DispId(100663572)]
        int Width { [System.Runtime.InteropServices.DispId(100663572), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100663572), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }

        // Get Height
        [System.Runtime.InteropServices.DispId(100663570)]
        int Height { [System.Runtime.InteropServices.DispId(100663570), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100663570), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }
        /// <summary>
        /// After this call the managed reference is still a live runtime wrapper. Any later call on
        /// it still goes to the COM object, which decides whether that call fails.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-801)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();

        // Get AutoResave
        [System.Runtime.InteropServices.DispId(100672778)]
        bool AutoResave { [System.Runtime.InteropServices.DispId(100672778), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.InteropServices.DispId(100672778), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [param: System.Runtime.InteropServices.In] set; }
        /// <summary>
        /// Shares its DispId with the collection's Save. Each call is routed through its own
        /// interface's vtable slot, so the shared number causes no clash for managed callers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794889)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Save();
    }

    /// <summary>
    /// The indexer has DispId 0, the COM default member, so late-bound callers can index the
    /// collection without naming Item. Its Index parameter is sent as a VARIANT. For example,
    /// pages[1] sends an integer variant and pages["x.htm"] sends a string variant, and which kinds
    /// and which starting index the COM object accepts is not fixed here. Inheriting IEnumerable
    /// lets the collection be used with foreach.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("C08F15C8-F3FD-45AF-AEA4-1019983CCF42")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface SavedWebPages : System.Collections.IEnumerable {

        // Get Application
        [System.Runtime.InteropServices.DispId(100663313)]
        Application Application { [System.Runtime.InteropServices.DispId(100663313), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Parent
        [System.Runtime.InteropServices.DispId(-803)]
        Map Parent { [System.Runtime.InteropServices.DispId(-803), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Count
        [System.Runtime.InteropServices.DispId(100663321)]
        int Count { [System.Runtime.InteropServices.DispId(100663321), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Item
        [System.Runtime.InteropServices.DispId(0)]
        SavedWebPage
        this
        [[System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Index] { [System.Runtime.InteropServices.DispId(0), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        /// <summary>
        /// Takes no arguments, while each SavedWebPage also has its own Save. Code can save one
        /// page or the whole collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794889)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Save();
        /// <summary>
        /// Uses a different DispId from the single page's Delete. SavedWebPage references the
        /// caller already holds remain runtime wrappers afterwards, and calls on them still go to
        /// the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794391)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();
        /// <summary>
        /// Only FileName is required; every other parameter is Optional with a
        /// DefaultParameterValue, which C# treats as a default argument. Add("a.htm") sends a null
        /// Location, IncludeMap true, Width and Height 0, and false for every other include flag.
        /// The parameter order does not follow the property order: IncludeThumbnail and
        /// IncludeHyperlinks come before Width and Height, and IncludeDirections, IncludeLegend,
        /// IncludeOverview and IncludeSourceFile follow them. Named arguments avoid misplacing a
        /// positional bool. The returned SavedWebPage's setters can adjust any of these values
        /// later.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794404)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        SavedWebPage Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(null)] Location Location, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue("")] string Title, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(true)] bool IncludeMap, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeThumbnail, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeHyperlinks, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(0)] int Width, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(0)] int Height, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeDirections, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeLegend, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeOverview, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(false)] bool IncludeSourceFile);
        /// <summary>
        /// DispId -4 is the standard COM ID for a new enumerator, and flag 0x40 hides the member
        /// from type-library browsers. The new modifier replaces IEnumerable.GetEnumerator, so
        /// foreach on a SavedWebPages reference binds here. The custom marshaler wraps the server's
        /// IEnumVARIANT as an IEnumerator. Items therefore come out as object, and foreach
        /// (SavedWebPage p in pages) casts each one.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        [System.Runtime.InteropServices.DispId(-4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Top, Left, Width, Height and Location have getters only. SelectArea is the only member here
    /// that takes a rectangle. Parent returns the owning Map, which is how code gets from a
    /// selection back to the map that holds it.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("56660CEE-397F-4311-9B87-4206C85A5126")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface SelectedArea {

        // Get Application
        [System.Runtime.InteropServices.DispId(100663313)]
        Application Application { [System.Runtime.InteropServices.DispId(100663313), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Parent
        [System.Runtime.InteropServices.DispId(-803)]
        Map Parent { [System.Runtime.InteropServices.DispId(-803), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }

        // Get Top
        [System.Runtime.InteropServices.DispId(100663573)]
        int Top { [System.Runtime.InteropServices.DispId(100663573), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Left
        [System.Runtime.InteropServices.DispId(100663571)]
        int Left { [System.Runtime.InteropServices.DispId(100663571), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Width
        [System.Runtime.InteropServices.DispId(100663572)]
        int Width { [System.Runtime.InteropServices.DispId(100663572), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Height
        [System.Runtime.InteropServices.DispId(100663570)]
        int Height { [System.Runtime.InteropServices.DispId(100663570), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        // Get Location
        [System.Runtime.InteropServices.DispId(100663318)]
        Location Location { [System.Runtime.InteropServices.DispId(100663318), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        /// <summary>
        /// Takes no arguments and returns nothing, so it works from state the COM object already
        /// holds. A failure reaches the caller as a COMException.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794411)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Copy();
        /// <summary>
        /// All four parameters are ints in the order Top, Left, Width, Height, so the compiler
        /// cannot catch swapped values. For example, SelectArea(10, 20, 300, 200) puts 10 in Top
        /// and 20 in Left. Named arguments make the intent explicit.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100794908)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SelectArea([System.Runtime.InteropServices.In] int Top, [System.Runtime.InteropServices.In] int Left, [System.Runtime.InteropServices.In] int Width, [System.Runtime.InteropServices.In] int Height);
        /// <summary>
        /// Flag 0x40 hides this member from type-library browsers, but C# calls it normally through
        /// its vtable slot. FileName goes out as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFunc((short)0x40)]
        [System.Runtime.InteropServices.DispId(100794931)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ExportForPocketStreets([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        /// <summary>
        /// Takes no file name or other argument, unlike the hidden export above. A failure reported
        /// by the COM object surfaces as a COMException.
        /// </summary>
        [System.Runtime.InteropServices.DispId(100802305)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ExportToExcel();
    }
}
