/*
 * Declares the managed view of a COM map object so C# code can drive it through a runtime-callable
 * wrapper. The map's view, file, printing, search, coordinate-conversion and navigation operations
 * are each exposed as one property accessor or method. Most members return further COM interfaces
 * (Location, Pushpin, FindResults and others), so callers usually chain calls: they get a Location
 * from GetLocation, FindAddress or XYToLocation and pass it to AddPushpin, Distance or
 * LocationToX. Every body is supplied by the runtime, which forwards the call to the COM server. A
 * failing HRESULT surfaces as an exception, not as a return value.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// This IID is what the runtime asks for through QueryInterface when a COM object is cast to
    /// Map, so changing it makes such casts fail. As a dual interface without an explicit
    /// InterfaceType, calls go through vtable slots in declaration order after the seven IUnknown
    /// and IDispatch slots. For example, Application's getter is slot 7 and Saved's getter and
    /// setter are slots 11 and 12. Reordering, inserting or removing members shifts every later
    /// slot and makes calls reach the wrong server method.
    /// </summary>
    [Guid("90B167C0-923D-4B65-AEE2-66938491C916")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public interface Map
    {
        /// <summary>
        /// The DispId on the property and the one on each accessor must be the same value, because
        /// late-bound IDispatch callers address the member by that number and not by its name.
        /// </summary>
        [DispId(100663313)]
        Application Application
        {
            // InternalCall with the Runtime code type means there is no managed body. The interop
            // layer marshals the returned interface pointer into a wrapper object.
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Declared with the same Application type as the property above, but it has its own DispId
        /// and vtable slot, so the two getters are separate server calls.
        /// </summary>
        [DispId(-803)]
        Application Parent
        {
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// The server returns a BSTR. The marshaller copies it into a managed string and frees the
        /// BSTR, so callers own nothing unmanaged.
        /// </summary>
        [DispId(-800)]
        string Name
        {
            [DispId(-800)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Marshalled as IDispatch and typed as object, so callers must cast it to a known
        /// interface or use late binding to reach its members.
        /// </summary>
        [DispId(100663825)]
        object Container
        {
            [DispId(100663825)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// As a COM-interface bool this crosses as a VARIANT_BOOL, so true travels as -1 and false
        /// as 0.
        /// </summary>
        [DispId(100663809)]
        bool Saved
        {
            [DispId(100663809)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            // The In attribute means the value only flows to the server and nothing is copied back
            // after the call.
            [DispId(100663809)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Read-only here: there is no setter, so assigning it does not compile.
        /// </summary>
        [DispId(100663316)]
        string FullName
        {
            [DispId(100663316)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Also getter-only. It is a separate call from FullName, so reading both costs two round
        /// trips to the server.
        /// </summary>
        [DispId(100663317)]
        string Path
        {
            [DispId(100663317)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Reading and writing go through two distinct slots. Writing passes a Location interface
        /// pointer, typically one obtained from GetLocation or a find method on this map.
        /// </summary>
        [DispId(100663318)]
        Location Location
        {
            [DispId(100663318)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            // The setter hands the server an interface pointer to the caller's Location wrapper
            // rather than a copy of its data.
            [DispId(100663318)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// A double crosses unchanged as an eight-byte value. GoToLatLong and GetLocation take
        /// their own Altitude argument apart from this property.
        /// </summary>
        [DispId(100663826)]
        double Altitude
        {
            [DispId(100663826)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663826)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Returns an interface wrapper. Its members are reached through the Route type, not
        /// through this interface.
        /// </summary>
        [DispId(100663828)]
        Route ActiveRoute
        {
            [DispId(100663828)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Each read makes a call to the server and hands back a wrapper for the DataSets
        /// interface.
        /// </summary>
        [DispId(100663829)]
        MapPoint.DataSets DataSets
        {
            [DispId(100663829)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Enum values cross as their underlying integer, so the setter accepts any integer cast to
        /// GeoMapStyle.
        /// </summary>
        [DispId(100663830)]
        GeoMapStyle MapStyle
        {
            [DispId(100663830)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663830)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        [DispId(100663831)]
        GeoMapFont MapFont
        {
            [DispId(100663831)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663831)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Takes no arguments. A failure in the server comes back as an exception rather than a
        /// result.
        /// </summary>
        [DispId(100794889)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Save();
        
        /// <summary>
        /// C# fills the defaults in at the call site. For example, SaveAs("a.ptm") sends "a.ptm",
        /// geoFormatMap and true.
        /// </summary>
        [DispId(100794896)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveAs([MarshalAs(UnmanagedType.BStr)] [In()] string FileName = "", [In()] GeoSaveFormat SaveFormat = GeoSaveFormat.geoFormatMap, [In()] bool AddToRecentFiles = true);
        
        /// <summary>
        /// All ten parameters have defaults, so named arguments can set just one. PrintOut(Copies:
        /// 2) sends "", "", 2, geoPrintMap, geoPrintQualityNormal, geoPrintPortrait and false for
        /// the four flags.
        /// </summary>
        [DispId(100794888)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PrintOut([MarshalAs(UnmanagedType.BStr)] [In()] string OutputFileName = "", [MarshalAs(UnmanagedType.BStr)] [In()] string Title = "", [In()] int Copies = 1, [In()] GeoPrintArea PrintArea = GeoPrintArea.geoPrintMap, [In()] GeoPrintQuality PrintQuality = GeoPrintQuality.geoPrintQualityNormal, [In()] GeoPrintOrientation PrintOrientation = GeoPrintOrientation.geoPrintPortrait, [In()] bool Collate = false, [In()] bool IncludeLegend = false, [In()] bool IncludeOverview = false, [In()] bool Faxable = false);
        
        /// <summary>
        /// Returns a bare IDispatch object, unlike FindPushpin, so the caller has to work out what
        /// kind of object came back before using it.
        /// </summary>
        [DispId(100794884)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object Find([MarshalAs(UnmanagedType.BStr)] [In()] string Name);
        
        /// <summary>
        /// Takes the same first three parameters as ShowFindDialog but has a separate DispId and
        /// slot and lacks AutoConfirmExactMatch.
        /// </summary>
        [DispId(100794905)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object ShowFindDialog80([MarshalAs(UnmanagedType.BStr)] [In()] string Name = "", [In()] GeoFindState FindState = GeoFindState.geoFindDefault, [In()] int HWndParent = 0);
        
        /// <summary>
        /// C# gathers any arguments after Street into one object array. That array is marshalled as
        /// a SAFEARRAY of VARIANTs, so each element may be any type VARIANT can carry.
        /// </summary>
        [DispId(100794885)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Location FindAddress([MarshalAs(UnmanagedType.BStr)] [In()] string Street, [In()] params object[] AddressStrings);
        
        /// <summary>
        /// Looks a pushpin up by name and returns it as a typed Pushpin interface rather than as a
        /// bare object.
        /// </summary>
        [DispId(100794886)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Pushpin FindPushpin([MarshalAs(UnmanagedType.BStr)] [In()] string Name);
        
        /// <summary>
        /// AtLocation is required while Name defaults to "". A common sequence is GetLocation
        /// followed by AddPushpin with the result.
        /// </summary>
        [DispId(100794912)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Pushpin AddPushpin([MarshalAs(UnmanagedType.Interface)] [In()] Location AtLocation, [MarshalAs(UnmanagedType.BStr)] [In()] string Name = "");
        
        /// <summary>
        /// Neither this nor CopyDirections takes arguments or returns a value, so any outcome is
        /// visible only outside this call.
        /// </summary>
        [DispId(100794882)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyMap();
        
        [DispId(100794904)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyDirections();
        
        /// <summary>
        /// Both Locations are passed as interface pointers and a single double comes back.
        /// </summary>
        [DispId(100794883)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        double Distance([MarshalAs(UnmanagedType.Interface)] [In()] Location StartLocation, [MarshalAs(UnmanagedType.Interface)] [In()] Location EndLocation);
        
        /// <summary>
        /// Altitude defaults to 0.0, so GoToLatLong(47.6, -122.3) sends 47.6, -122.3 and 0.0.
        /// </summary>
        [DispId(100794887)]
        [TypeLibFunc(((short)(64)))]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GoToLatLong([In()] double Latitude, [In()] double Longitude, [In()] double Altitude = 0.0);
        
        /// <summary>
        /// Takes the same three values as GoToLatLong but returns a Location instead of moving the
        /// view. That Location can feed AddPushpin, Distance or LocationToX.
        /// </summary>
        [DispId(100794914)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Location GetLocation([In()] double Latitude, [In()] double Longitude, [In()] double Altitude = 0.0);
        
        /// <summary>
        /// Like Container, this is typed as object, so callers cast it or use late binding to reach
        /// its members.
        /// </summary>
        [DispId(100663827)]
        object Selection
        {
            [DispId(100663827)]
            [return: MarshalAs(UnmanagedType.IDispatch)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Each read goes to the server and returns a Shapes interface wrapper.
        /// </summary>
        [DispId(100663818)]
        MapPoint.Shapes Shapes
        {
            [DispId(100663818)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Returns the PlaceCategories interface marshalled as a plain interface pointer.
        /// </summary>
        [DispId(100663819)]
        PlaceCategories PlaceCategories
        {
            [DispId(100663819)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Shares its name with the FindResults interface it returns, which C# allows for a method.
        /// </summary>
        [DispId(100794892)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        FindResults FindResults([MarshalAs(UnmanagedType.BStr)] [In()] string Name);
        
        /// <summary>
        /// Here Optional with DefaultParameterValue("") plays the role of a C# default, so omitted
        /// strings are sent as "". Country is marshalled as a VARIANT instead of a BSTR.
        /// </summary>
        [DispId(100794893)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        FindResults FindAddressResults([MarshalAs(UnmanagedType.BStr)] [In()] [Optional()] [DefaultParameterValue("")] string Street, [MarshalAs(UnmanagedType.BStr)] [In()] [Optional()] [DefaultParameterValue("")] string City, [MarshalAs(UnmanagedType.BStr)] [In()] [Optional()] [DefaultParameterValue("")] string OtherCity, [MarshalAs(UnmanagedType.BStr)] [In()] [Optional()] [DefaultParameterValue("")] string Region, [MarshalAs(UnmanagedType.BStr)] [In()] [Optional()] [DefaultParameterValue("")] string PostalCode, [MarshalAs(UnmanagedType.Struct)] [In()] [Optional()] object Country);
        
        /// <summary>
        /// Has one more parameter than ShowFindDialog80. The defaults send "", geoFindDefault, 0
        /// and false.
        /// </summary>
        [DispId(100794920)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object ShowFindDialog([MarshalAs(UnmanagedType.BStr)] [In()] string Name = "", [In()] GeoFindState FindState = GeoFindState.geoFindDefault, [In()] int HWndParent = 0, [In()] bool AutoConfirmExactMatch = false);
        
        /// <summary>
        /// Top, Left, Height and Width are getter-only ints, each read with its own call.
        /// </summary>
        [DispId(100663573)]
        int Top
        {
            [DispId(100663573)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        [DispId(100663571)]
        int Left
        {
            [DispId(100663571)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        [DispId(100663570)]
        int Height
        {
            [DispId(100663570)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        [DispId(100663572)]
        int Width
        {
            [DispId(100663572)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// X and Y are ints. LocationToX and LocationToY go the other way, one coordinate per call.
        /// </summary>
        [DispId(100794894)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Location XYToLocation([In()] int X, [In()] int Y);
        
        /// <summary>
        /// Converting one Location to a point takes this call plus LocationToY, so two round trips.
        /// </summary>
        [DispId(100794895)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int LocationToX([MarshalAs(UnmanagedType.Interface)] [In()] Location Where);
        
        [DispId(100794906)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int LocationToY([MarshalAs(UnmanagedType.Interface)] [In()] Location Where);
        
        /// <summary>
        /// Read-only double with no matching setter.
        /// </summary>
        [DispId(100663845)]
        double PixelSize
        {
            [DispId(100663845)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// PanFactor defaults to 0.0, so Pan(dir) sends the chosen direction and 0.0.
        /// </summary>
        [DispId(100794907)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Pan([In()] GeoPanCmd PanDirection, [In()] double PanFactor = 0.0);
        
        /// <summary>
        /// Returns the SelectedArea interface marshalled as an interface pointer.
        /// </summary>
        [DispId(100663853)]
        SelectedArea SelectedArea
        {
            [DispId(100663853)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// ArrayOfLocations is marshalled as a VARIANT. A managed array passed here arrives as a
        /// VARIANT holding a SAFEARRAY.
        /// </summary>
        [DispId(100794909)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Location Union([MarshalAs(UnmanagedType.Struct)] [In()] object ArrayOfLocations);
        
        /// <summary>
        /// Takes the same int X and Y pair as XYToLocation but returns a FindResults collection
        /// instead of one Location.
        /// </summary>
        [DispId(100794918)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        FindResults ObjectsFromPoint([In()] int X, [In()] int Y);
        
        /// <summary>
        /// ZoomIn, ZoomOut, GoBack and GoForward take no arguments and return nothing.
        /// </summary>
        [DispId(100794910)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ZoomIn();
        
        [DispId(100794911)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ZoomOut();
        
        [DispId(100794916)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GoBack();
        
        [DispId(100794915)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void GoForward();
        
        /// <summary>
        /// Takes no arguments. Any failure comes back as an exception.
        /// </summary>
        [DispId(100794412)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Paste();
        
        /// <summary>
        /// Like MapStyle, this is an enum that crosses as its underlying integer in both
        /// directions.
        /// </summary>
        [DispId(100663847)]
        GeoMapProjection Projection
        {
            [DispId(100663847)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663847)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Returns the PageSetup interface for the map.
        /// </summary>
        [DispId(100663849)]
        MapPoint.PageSetup PageSetup
        {
            [DispId(100663849)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// A bool property, so it crosses as a VARIANT_BOOL in both directions like Saved.
        /// </summary>
        [DispId(100663850)]
        bool AllowEdgePan
        {
            [DispId(100663850)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663850)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Both accessors carry the same type-library function flag as the property's other
        /// metadata. Their DispIds must still match the property's.
        /// </summary>
        [DispId(100663851)]
        GeoDragBehavior DragBehavior
        {
            [DispId(100663851)]
            [TypeLibFunc(((short)(64)))]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(100663851)]
            [TypeLibFunc(((short)(64)))]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Returns the SavedWebPages interface.
        /// </summary>
        [DispId(100663854)]
        MapPoint.SavedWebPages SavedWebPages
        {
            [DispId(100663854)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// One BSTR goes in and a StreetAddress interface comes back, instead of the separate
        /// strings FindAddressResults takes.
        /// </summary>
        [DispId(100663855)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        StreetAddress ParseStreetAddress([MarshalAs(UnmanagedType.BStr)] [In()] string Address);
        
        /// <summary>
        /// Returns the Symbols interface.
        /// </summary>
        [DispId(100663856)]
        MapPoint.Symbols Symbols
        {
            [DispId(100663856)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Takes one name string, like FindResults, but is a separate member with its own DispId.
        /// </summary>
        [DispId(100794929)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        FindResults FindPlaceResults([MarshalAs(UnmanagedType.BStr)] [In()] string Name);
        
        /// <summary>
        /// Altitude defaults to 0.0, as in GetLocation, and the grid reference travels as a BSTR.
        /// </summary>
        [DispId(100794930)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        Location LocationFromOSGridReference([MarshalAs(UnmanagedType.BStr)] [In()] string OSGrid, [In()] double Altitude = 0.0);
        
        /// <summary>
        /// FileName is passed as a BSTR with no default, so callers must supply it.
        /// </summary>
        [DispId(100794931)]
        [TypeLibFunc(((short)(64)))]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ExportForPocketStreets([MarshalAs(UnmanagedType.BStr)] [In()] string FileName);
        
        /// <summary>
        /// BasicRenderingOnly and DefaultRendering are separate argument-less calls with separate
        /// slots.
        /// </summary>
        [DispId(100794932)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void BasicRenderingOnly();
        
        [DispId(100794933)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DefaultRendering();
        
        /// <summary>
        /// Takes no arguments and returns nothing.
        /// </summary>
        [DispId(100794934)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ShowInOnlineMap();
        
        /// <summary>
        /// Returns the MapFeatures interface.
        /// </summary>
        [DispId(100663863)]
        MapPoint.MapFeatures MapFeatures
        {
            [DispId(100663863)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Both Subject and Message are required BSTR arguments.
        /// </summary>
        [DispId(100794936)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SendToMobile([MarshalAs(UnmanagedType.BStr)] [In()] string Subject, [MarshalAs(UnmanagedType.BStr)] [In()] string Message);
        
        /// <summary>
        /// This is the last declared member, so its getter occupies the final vtable slot. Members
        /// added here must go after it to leave earlier slots unchanged.
        /// </summary>
        [DispId(100663865)]
        MapPoint.GPSNavigation GPSNavigation
        {
            [DispId(100663865)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
    }
}
