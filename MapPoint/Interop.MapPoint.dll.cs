/*
 * Declares managed views of MapPoint COM objects so .NET code can drive map features, page setup,
 * place categories, pushpins, a utility object and an embeddable control. Each interface is
 * ComImport and dual, so the runtime wraps the COM object and calls members by vtable slot in
 * declaration order, with DispIds serving late-bound IDispatch calls; no member has a managed
 * body. Objects link through Application and Parent getters, and the two collections return items
 * through a default indexer and a COM enumerator usable with foreach. The two classes are
 * creatable coclasses whose extern methods the runtime forwards to the server.
 */
namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.MapFeature
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("CA80BC0D-870E-452B-B43F-8DF69E34A2E1")]
    public interface MapFeature {
        /// <summary>
        /// Application carries DispId 100663313 in every interface of this file, and each accessor
        /// repeats its property's DispId so late-bound and vtable calls reach the same member;
        /// inserting a member above it would shift every later vtable slot, so new members belong
        /// at the end.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Parent leads upward: a feature's parent is a MapFeatures collection, whose own Parent is
        /// a Map, so following Parent twice from a feature reaches the map; the pointer is
        /// marshaled as a COM interface and wrapped by the runtime.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.MapFeatures Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Only a getter is declared, so assigning Name does not compile; the BSTR the server
        /// returns is converted to a managed string by the marshaler.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-800)]
        string Name { [System.Runtime.InteropServices.DispIdAttribute(-800)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// DetailLevel is the one writable member of this interface; the setter passes the
        /// GeoMapDetail enum by its underlying integer value, and an out-of-range value still
        /// compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100674305)]
        MapPoint.GeoMapDetail DetailLevel { [System.Runtime.InteropServices.DispIdAttribute(100674305)] get; [System.Runtime.InteropServices.DispIdAttribute(100674305)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// Index is a plain int with no base or bounds stated here; whether it counts from 0 or 1
        /// is decided on the COM side, so confirm it against the collection indexer before using it
        /// as a position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663326)]
        int Index { [System.Runtime.InteropServices.DispIdAttribute(100663326)] get; }
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.MapFeatures
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("AC7A8BE4-AF9E-4948-ADC8-F3951C22B6B4")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface MapFeatures : System.Collections.IEnumerable {
        /// <summary>
        /// MapFeatures has the same member order as PlaceCategories, Application, Parent, Count,
        /// enumerator and indexer, but lacks that type's extra Visible property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Parent returns the Map that owns this collection, as an interface pointer wrapped by the
        /// runtime.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.Map Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Count is fetched from the COM object each time the getter runs; nothing is stored on the
        /// managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663321)]
        int Count { [System.Runtime.InteropServices.DispIdAttribute(100663321)] get; }
        
        /// <summary>
        /// DispId -4 is the standard automation id for a new enumerator: the server returns an
        /// IEnumVARIANT, and EnumeratorToEnumVariantMarshaler wraps it as an IEnumerator so foreach
        /// works, with each Current typed as object. The marshaler is located at run time by the
        /// assembly-qualified name in this string, so editing it breaks the lookup. The new
        /// modifier makes this COM-backed version the one called through a MapFeatures reference,
        /// and FHidden only keeps it out of type-library browsing.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
            MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, "+
                "Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 0 marks the default member, so late-bound callers reach this indexer as the
        /// object's value. Index is passed as a VARIANT (UnmanagedType.Struct) by read-only
        /// reference because of the in modifier; any value that fits a VARIANT compiles, and which
        /// kinds and ranges are valid is decided by the server, with a failure arriving as an
        /// exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        MapPoint.MapFeature this[[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] in object Index] { [System.Runtime.InteropServices.DispIdAttribute(0)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.MapPointUtilities
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("520DA2E0-BDE7-4AE2-A8D1-8FDFE5E8A305")]
    public class MapPointUtilitiesClass : _MapPointUtilities, MapPointUtilities {
        /// <summary>
        /// MapPointUtilitiesClass is a creatable coclass (FCanCreate) with ClassInterfaceType.None,
        /// so no class interface is built and its members come only from what is declared here and
        /// the interfaces it lists. Each method is extern with InternalCall: the runtime forwards
        /// the call to the COM object. GetPictureFromObject takes Source as a raw IUnknown and
        /// returns an IDispatch pointer surfaced as a late-bound object; Width and Height default
        /// to 0, so C# callers can omit them, and what 0 means is set on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100803329)]
        [return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object GetPictureFromObject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object Source, [System.Runtime.InteropServices.In()] int Width = 0, [System.Runtime.InteropServices.In()] int Height = 0);
        
        /// <summary>
        /// GetProgIDFromObject also takes Source as IUnknown and returns a BSTR converted to a
        /// managed string; a failing HRESULT from the server surfaces as an exception rather than a
        /// return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(100803330)]
        [return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetProgIDFromObject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object Source);
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.MappointControl
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("8F78D7FC-BAE4-46A4-A79A-052356AB3DD4")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("MapPoint._IMappointCtrlEvents\0\0")]
    public partial class MappointControlClass : IMappointCtrl, MappointControl, _IMappointCtrlEvents_Event {
        /// <summary>
        /// MappointControlClass is creatable and licensed (FCanCreate | FLicensed), so COM creation
        /// goes through a license check and fails without a valid license. ComSourceInterfaces
        /// names _IMappointCtrlEvents in a double-null-terminated list, which the runtime uses to
        /// connect the event members of _IMappointCtrlEvents_Event to the control. NewMap passes
        /// Template as a VARIANT, so any value that fits one compiles; what the server accepts is
        /// not fixed here, and the returned Map is a runtime wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MapPoint.Map NewMap([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Template);
        
        /// <summary>
        /// OpenMap sends FileName as a BSTR; resolving and checking the path happens on the COM
        /// side, and any HRESULT failure arrives in .NET as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MapPoint.Map OpenMap([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// SaveMap takes no arguments and returns nothing; any ordering rule relative to NewMap,
        /// OpenMap and CloseMap is enforced, if at all, by the COM server rather than by this
        /// declaration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern void SaveMap();
        
        /// <summary>
        /// SaveMapAs marshals FileName as a BSTR; like every extern method here it is a synchronous
        /// COM call that returns only after the server finishes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void SaveMapAs([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// CloseMap returns nothing; wrappers for Map objects obtained earlier remain ordinary .NET
        /// references, and whether calls on them still work afterwards is up to the server.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        public virtual extern void CloseMap();
        
        /// <summary>
        /// FileName has a declared default, so C# callers may omit it and the default string is
        /// still marshaled as a BSTR; how the server treats that value is decided on the COM side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void ImportGPX([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");
        
        /// <summary>
        /// ExportGPX mirrors ImportGPX: the same optional BSTR FileName with the same default, on
        /// the following DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern void ExportGPX([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.PageSetup
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("8AA806BB-4F9F-44FF-A139-B766361403BA")]
    public interface PageSetup {
        /// <summary>
        /// PageSetup holds print layout settings for a Map; every property except Application and
        /// Parent has both a getter and a setter, and each setter marks its value [In] so it
        /// travels one way to the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Parent returns the owning Map as a runtime-wrapped interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.Map Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// PaperSize is passed by the integer value of its GeoPaperSize enum; an undefined value
        /// still compiles and is rejected, if at all, by the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671489)]
        MapPoint.GeoPaperSize PaperSize { [System.Runtime.InteropServices.DispIdAttribute(100671489)] get; [System.Runtime.InteropServices.DispIdAttribute(100671489)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// The margins are plain doubles with no unit or range stated here, so read a margin back
        /// from the server before assuming its scale when writing new values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671491)]
        double RightMargin { [System.Runtime.InteropServices.DispIdAttribute(100671491)] get; [System.Runtime.InteropServices.DispIdAttribute(100671491)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// LeftMargin follows the same rules as RightMargin; each margin is a separate property and
        /// a separate COM call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671492)]
        double LeftMargin { [System.Runtime.InteropServices.DispIdAttribute(100671492)] get; [System.Runtime.InteropServices.DispIdAttribute(100671492)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// This interface has no call that applies all margins at once, so setting four margins
        /// costs four round trips to the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671493)]
        double TopMargin { [System.Runtime.InteropServices.DispIdAttribute(100671493)] get; [System.Runtime.InteropServices.DispIdAttribute(100671493)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// Any double compiles for BottomMargin, including negatives and NaN; validation, if any,
        /// happens in the server and shows up as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671494)]
        double BottomMargin { [System.Runtime.InteropServices.DispIdAttribute(100671494)] get; [System.Runtime.InteropServices.DispIdAttribute(100671494)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// IncludeRouteSummary is a bool, which on a COM interface is marshaled by default as
        /// VARIANT_BOOL, so true travels as -1 and false as 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671496)]
        bool IncludeRouteSummary { [System.Runtime.InteropServices.DispIdAttribute(100671496)] get; [System.Runtime.InteropServices.DispIdAttribute(100671496)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// RoutePageBreakFrequency is a GeoPageBreakFrequency enum; RoutePageBreakDistance and
        /// RoutePageBreakTime are separate doubles, and this declaration does not tie either of
        /// them to a chosen frequency.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671497)]
        MapPoint.GeoPageBreakFrequency RoutePageBreakFrequency { [System.Runtime.InteropServices.DispIdAttribute(100671497)] get; [System.Runtime.InteropServices.DispIdAttribute(100671497)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// RoutePageBreakDistance is an unrestricted double with no unit stated in this
        /// declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671498)]
        double RoutePageBreakDistance { [System.Runtime.InteropServices.DispIdAttribute(100671498)] get; [System.Runtime.InteropServices.DispIdAttribute(100671498)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// RoutePageBreakTime is likewise a double with no unit stated here; read it back after
        /// setting to see the value the server stored.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100671499)]
        double RoutePageBreakTime { [System.Runtime.InteropServices.DispIdAttribute(100671499)] get; [System.Runtime.InteropServices.DispIdAttribute(100671499)] [param: System.Runtime.InteropServices.In()] set; }
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.PlaceCategories
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("92749A3A-053D-4C1A-B785-36AB5226AC3C")]
    public interface PlaceCategories : System.Collections.IEnumerable {
        /// <summary>
        /// PlaceCategories has the same collection shape as MapFeatures, owned by a Map with Count,
        /// a COM enumerator and a default indexer, and adds a collection-wide Visible setting at
        /// the end.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Parent returns the owning Map.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.Map Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Count is queried from the COM object on each access.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663321)]
        int Count { [System.Runtime.InteropServices.DispIdAttribute(100663321)] get; }
        
        /// <summary>
        /// As in MapFeatures, DispId -4 yields an IEnumVARIANT that the custom marshaler turns into
        /// an IEnumerator for foreach; each Current is typed object and must be cast.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, 
            MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, "+
                "Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The default indexer (DispId 0) takes its key as a VARIANT by read-only reference and
        /// returns a PlaceCategory wrapper; invalid keys are judged by the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        MapPoint.PlaceCategory this[[System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] in object Index] { [System.Runtime.InteropServices.DispIdAttribute(0)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Visible here is a GeoTriState enum, while PlaceCategory.Visible uses the same DispId but
        /// a bool; the types differ, so code reading one cannot treat it as the other, and
        /// assigning this one sends the enum's integer value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663574)]
        MapPoint.GeoTriState Visible { [System.Runtime.InteropServices.DispIdAttribute(100663574)] get; [System.Runtime.InteropServices.DispIdAttribute(100663574)] [param: System.Runtime.InteropServices.In()] set; }
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.PlaceCategory
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("61CD43DD-8484-4177-A294-AB00B71F7F6E")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface PlaceCategory {
        /// <summary>
        /// PlaceCategory is an item reached through the PlaceCategories indexer and points back to
        /// it through Parent; Visible is its only writable member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.PlaceCategories Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Name has only a getter, so category names cannot be changed through this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-800)]
        string Name { [System.Runtime.InteropServices.DispIdAttribute(-800)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; }
        
        /// <summary>
        /// Visible is a bool marshaled as VARIANT_BOOL, unlike the GeoTriState Visible on
        /// PlaceCategories that shares its DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663574)]
        bool Visible { [System.Runtime.InteropServices.DispIdAttribute(100663574)] get; [System.Runtime.InteropServices.DispIdAttribute(100663574)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// Index uses the same DispId as MapFeature.Index; whether it counts from 0 or 1 is not
        /// stated here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663326)]
        int Index { [System.Runtime.InteropServices.DispIdAttribute(100663326)] get; }
    }
}

namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///MapPoint.Pushpin
    ///</summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("34B0F619-37E1-4C76-A6DA-69BF75A5D3DE")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface Pushpin {
        /// <summary>
        /// Pushpin's Parent is a DataSet rather than a Map, and unlike MapFeature and PlaceCategory
        /// it has a writable Name and methods as well as properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663313)]
        MapPoint.Application Application { [System.Runtime.InteropServices.DispIdAttribute(100663313)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Parent returns the DataSet wrapper for this pushpin.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-803)]
        MapPoint.DataSet Parent { [System.Runtime.InteropServices.DispIdAttribute(-803)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// Name has both accessors; the setter sends the string as a BSTR, and a null string is
        /// marshaled as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-800)]
        string Name { [System.Runtime.InteropServices.DispIdAttribute(-800)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.InteropServices.DispIdAttribute(-800)] [param: System.Runtime.InteropServices.In()] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// Delete returns nothing; the managed wrapper still exists afterwards and whether later
        /// calls on it succeed is decided by the server, so drop the reference once it is deleted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-801)]
        void Delete();
        
        /// <summary>
        /// Location is read and written as a COM interface pointer; a null value is passed as a
        /// null pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663318)]
        MapPoint.Location Location { [System.Runtime.InteropServices.DispIdAttribute(100663318)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; [System.Runtime.InteropServices.DispIdAttribute(100663318)] [param: System.Runtime.InteropServices.In()] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] set; }
        
        /// <summary>
        /// Note is a read-write BSTR string separate from Name, with the same null-to-null-BSTR
        /// marshaling.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665346)]
        string Note { [System.Runtime.InteropServices.DispIdAttribute(100665346)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] get; [System.Runtime.InteropServices.DispIdAttribute(100665346)] [param: System.Runtime.InteropServices.In()] [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// Highlight is a bool carried as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665345)]
        bool Highlight { [System.Runtime.InteropServices.DispIdAttribute(100665345)] get; [System.Runtime.InteropServices.DispIdAttribute(100665345)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// Symbol is a 16-bit short; which values are meaningful is not defined in this
        /// declaration, so any short compiles.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100663330)]
        short Symbol { [System.Runtime.InteropServices.DispIdAttribute(100663330)] get; [System.Runtime.InteropServices.DispIdAttribute(100663330)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// BalloonState is passed by the integer value of its GeoBalloonState enum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665347)]
        MapPoint.GeoBalloonState BalloonState { [System.Runtime.InteropServices.DispIdAttribute(100665347)] get; [System.Runtime.InteropServices.DispIdAttribute(100665347)] [param: System.Runtime.InteropServices.In()] set; }
        
        /// <summary>
        /// FHidden only hides GoTo from type-library browsers; it is still declared and callable
        /// from C#.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(100794392)]
        void GoTo();
        
        /// <summary>
        /// Select takes no arguments and returns nothing; any failure reported by the server
        /// surfaces as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100794399)]
        void Select();
        
        /// <summary>
        /// Copy is declared before Cut although its DispId is one higher; vtable calls follow
        /// declaration order, not DispId, so this order must stay as written.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100794411)]
        void Copy();
        
        /// <summary>
        /// Cut, like Copy and Select, takes no arguments and reports failure only through an
        /// exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100794410)]
        void Cut();
        
        /// <summary>
        /// Hyperlink has only a getter and returns a Hyperlink interface wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100665348)]
        MapPoint.Hyperlink Hyperlink { [System.Runtime.InteropServices.DispIdAttribute(100665348)] [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] get; }
        
        /// <summary>
        /// MoveTo takes the target DataSet as an interface pointer and returns a bool carried as
        /// VARIANT_BOOL; a false result is an ordinary return value, not an exception, so callers
        /// must check it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(100796421)]
        bool MoveTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] MapPoint.DataSet NewDataSet);
    }
}
