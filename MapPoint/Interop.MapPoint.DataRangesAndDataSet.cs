/*
 * Declares managed views of two COM dual interfaces, identified by their Guid attributes, through
 * which .NET code reads the ranges of a data map and works with an imported data set. No member
 * has a managed body. Each one is marked InternalCall, and the runtime forwards the call to the
 * COM object behind the runtime callable wrapper. DataRanges is a read-only collection that hands
 * out DataRange items by index or through foreach. DataSet exposes record counts, spatial queries
 * that return Recordset objects, and calls that draw a DataMap.
 */
namespace MapPoint {
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// A read-only collection of DataRange objects whose Parent is a DataMap. It implements
    /// IEnumerable so foreach works, with enumeration routed through the COM enumerator returned by
    /// GetEnumerator below.
    /// </summary>
    [ComImport]
    [Guid("31851F99-AFE6-11D2-A3C9-00C04F72F340")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface DataRanges : IEnumerable {
        /// <summary>
        /// Early-bound calls on a ComImport interface use vtable slots in declaration order, while
        /// DispId values serve late binding through IDispatch. Adding, removing or moving any
        /// member here shifts every later slot and breaks calls.
        /// </summary>
        [DispId(100663313)]
        Application Application {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// -803 is the standard parent DISPID. Here the parent is typed as the DataMap that owns
        /// the ranges.
        /// </summary>
        [DispId(-803)]
        DataMap Parent {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(100663321)]
        int Count {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663321)]
            get;
        }

        /// <summary>
        /// DispId 0 makes this the default member, so late-bound callers can index the collection
        /// directly. The index travels as a VARIANT passed by reference, so C# callers must hold it
        /// in an object variable. The server decides which index kinds and bounds it accepts, and a
        /// failing HRESULT surfaces as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataRange get_Item([In] [MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// -4 is the standard new-enumerator DISPID. The custom marshaler wraps the IEnumVARIANT
        /// the server returns in a managed IEnumerator, and that wrapper is what lets foreach walk
        /// the ranges. FHidden keeps the member out of type browsers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// DataRangeType, DataRangeOrder and ColorScheme are read-only here. They use the same
        /// types as the like-named parameters of DataSet.DisplayDataMap.
        /// </summary>
        [DispId(100667137)]
        GeoDataRangeType DataRangeType {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100667137)]
            get;
        }

        [DispId(100667138)]
        GeoDataRangeOrder DataRangeOrder {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100667138)]
            get;
        }

        [DispId(100667139)]
        int ColorScheme {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100667139)]
            get;
        }

        [DispId(100667140)]
        bool IsCustomized {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100667140)]
            get;
        }
    }

    /// <summary>
    /// A set of records placed on a map. Its Parent is a DataSets collection and its Fields
    /// property exposes a Fields object. The query methods return Recordset objects, the display
    /// methods return a DataMap, and the DataMap property reads one back.
    /// </summary>
    [ComImport]
    [Guid("9A3776C3-6F62-4DDA-81BB-4C92DA35A169")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    public interface DataSet {
        [DispId(100663313)]
        Application Application {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [DispId(-803)]
        DataSets Parent {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// -800 is the standard name DISPID. The string crosses as a BSTR in both directions, so
        /// the marshaler allocates and frees the native copy on each call.
        /// </summary>
        [DispId(-800)]
        string Name {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-800)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(-800)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// -801 is the standard delete DISPID. The call takes no arguments and reports failure only
        /// through its HRESULT, which the runtime turns into an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-801)]
        void Delete();

        [DispId(100664321)]
        bool IsLinked {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664321)]
            get;
        }

        [DispId(100664322)]
        string SourceFullName {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664322)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// A 16-bit value both read and written through the same DispId. The server defines the
        /// accepted values.
        /// </summary>
        [DispId(100663330)]
        short Symbol {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663330)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663330)]
            [param: In]
            set;
        }

        /// <summary>
        /// RecordCount, MatchedRecordCount, UnmatchedRecordCount and SkippedRecordCount are
        /// independent read-only getters. Each one is a separate round trip to the server.
        /// </summary>
        [DispId(100663331)]
        int RecordCount {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663331)]
            get;
        }

        [DispId(100664323)]
        int MatchedRecordCount {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664323)]
            get;
        }

        [DispId(100664324)]
        int UnmatchedRecordCount {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664324)]
            get;
        }

        [DispId(100664325)]
        int SkippedRecordCount {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664325)]
            get;
        }

        [DispId(100663329)]
        Fields Fields {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663329)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Each query returns a Recordset interface pointer. QueryAllRecords needs no input, while
        /// the others narrow the records by a polygon, a circle or a Shape.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795400)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset QueryAllRecords();

        /// <summary>
        /// Hidden counterpart of QueryPolygon that takes a typed SAFEARRAY of dispatch pointers.
        /// The Array passed by reference must hold Location objects. QueryPolygon takes any VARIANT
        /// instead and leaves the check to the server.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(100795401)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset QueryPolygon80([In] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_DISPATCH, SafeArrayUserDefinedSubType = typeof(Location))] ref Array ArrayOfLocations);

        /// <summary>
        /// Center is passed as a Location interface pointer and Radius as a double.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795408)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset QueryCircle([In] [MarshalAs(UnmanagedType.Interface)] Location Center, [In] double Radius);

        [DispId(100664326)]
        GeoDataMapType DataMapType {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664326)]
            get;
        }

        /// <summary>
        /// Hidden counterpart of DisplayDataMap with a narrower signature. DataField must be a
        /// Field pointer or null, and the label and pushpin-symbol arrays are absent. Every
        /// parameter is optional: the enum parameters default to each enum's Default member,
        /// ColorScheme to -1 and DataRangeCount to 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(100795411)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataMap DisplayDataMap80(
            [In] [Optional] [DefaultParameterValue(GeoDataMapType.geoDataMapTypeDefault)] GeoDataMapType DataMapType,
            [In] [Optional] [DefaultParameterValue(null)] [MarshalAs(UnmanagedType.Interface)] Field DataField,
            [In] [Optional] [DefaultParameterValue(GeoShowDataBy.geoShowByDefault)] GeoShowDataBy ShowDataBy,
            [In] [Optional] [DefaultParameterValue(GeoCombineDataBy.geoCombineByDefault)] GeoCombineDataBy CombineDataBy,
            [In] [Optional] [DefaultParameterValue(GeoDataRangeType.geoRangeTypeDefault)] GeoDataRangeType DataRangeType,
            [In] [Optional] [DefaultParameterValue(GeoDataRangeOrder.geoRangeOrderDefault)] GeoDataRangeOrder DataRangeOrder,
            [In] [Optional] [DefaultParameterValue(-1)] int ColorScheme,
            [In] [Optional] [DefaultParameterValue(0)] int DataRangeCount,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfCustomValues,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfCustomNames,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object DivideByField);

        /// <summary>
        /// Takes no arguments, unlike DisplayDataMap, and returns nothing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795412)]
        void DisplayPushpinMap();

        [DispId(100664341)]
        DataMap DataMap {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664341)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795409)]
        void UpdateLink();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795410)]
        void ZoomTo();

        /// <summary>
        /// The whole argument is one VARIANT, so any array must be boxed into an object. The server
        /// checks the element types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795472)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset QueryPolygon([In] [MarshalAs(UnmanagedType.Struct)] object ArrayOfLocations);

        /// <summary>
        /// The Shape is passed as an interface pointer and the result is a Recordset, as with the
        /// other queries.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795473)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Recordset QueryShape([In] [MarshalAs(UnmanagedType.Interface)] Shape Shape);

        /// <summary>
        /// DataField is a VARIANT here rather than a Field pointer, so the server decides which
        /// forms it accepts. Callers using C# named or optional arguments may leave out any
        /// parameter. An omitted object parameter without a DefaultParameterValue is sent as
        /// Missing, which COM receives as a not-supplied argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795474)]
        [return: MarshalAs(UnmanagedType.Interface)]
        DataMap DisplayDataMap(
            [In] [Optional] [DefaultParameterValue(GeoDataMapType.geoDataMapTypeDefault)] GeoDataMapType DataMapType,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object DataField,
            [In] [Optional] [DefaultParameterValue(GeoShowDataBy.geoShowByDefault)] GeoShowDataBy ShowDataBy,
            [In] [Optional] [DefaultParameterValue(GeoCombineDataBy.geoCombineByDefault)] GeoCombineDataBy CombineDataBy,
            [In] [Optional] [DefaultParameterValue(GeoDataRangeType.geoRangeTypeDefault)] GeoDataRangeType DataRangeType,
            [In] [Optional] [DefaultParameterValue(GeoDataRangeOrder.geoRangeOrderDefault)] GeoDataRangeOrder DataRangeOrder,
            [In] [Optional] [DefaultParameterValue(-1)] int ColorScheme,
            [In] [Optional] [DefaultParameterValue(0)] int DataRangeCount,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfCustomValues,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfCustomNames,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object DivideByField,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfDataFieldLabels,
            [In] [Optional] [MarshalAs(UnmanagedType.Struct)] object ArrayOfPushpinSymbols);

        /// <summary>
        /// Select, Copy and Cut act on the data set as a whole and take no arguments. Paste below
        /// returns a bool instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100794399)]
        void Select();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100794411)]
        void Copy();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100794410)]
        void Cut();

        /// <summary>
        /// HyperlinkType, HyperlinkCalculated and HyperlinkField are separate read-write properties
        /// with their own DispIds. Setting one does not go through the others in this interface.
        /// </summary>
        [DispId(100664403)]
        GeoDataSetHyperlinkType HyperlinkType {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664403)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664403)]
            [param: In]
            set;
        }

        [DispId(100664404)]
        string HyperlinkCalculated {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664404)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664404)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// The setter passes a Field interface pointer. The getter returns one wrapped in a runtime
        /// callable wrapper.
        /// </summary>
        [DispId(100664405)]
        Field HyperlinkField {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664405)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664405)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        /// <summary>
        /// A read-write bool that is set as a whole. Per-field visibility goes through
        /// SetFieldsVisibleInBalloon instead.
        /// </summary>
        [DispId(100664406)]
        bool FieldNamesVisibleInBalloon {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664406)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664406)]
            [param: In]
            set;
        }

        /// <summary>
        /// The fields arrive as a single VARIANT, so an array of them must be boxed into an object.
        /// The server validates the contents.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100795479)]
        void SetFieldsVisibleInBalloon([In] [MarshalAs(UnmanagedType.Struct)] object ArrayOfFields);

        /// <summary>
        /// HowCreated, MatchingMethod and Country are read-only enum getters with no setters on
        /// this interface.
        /// </summary>
        [DispId(100664408)]
        GeoDataSetHowCreated HowCreated {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664408)]
            get;
        }

        [DispId(100663341)]
        GeoMatchingMethod MatchingMethod {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100663341)]
            get;
        }

        [DispId(100664409)]
        GeoCountry Country {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664409)]
            get;
        }

        /// <summary>
        /// bool on a COM interface marshals as VARIANT_BOOL by default, so the server's result
        /// arrives as a managed true or false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(100794412)]
        bool Paste();

        /// <summary>
        /// A read-write bool, with the get and set accessors sharing one DispId.
        /// </summary>
        [DispId(100664416)]
        bool PushpinsVisible {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664416)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(100664416)]
            [param: In]
            set;
        }
    }
}
