/*
 * Describes a data map built on a DataSet through COM interop. It reports the record count, legend
 * title, data field or fields and their labels, the divide-by field, the show and combine
 * settings, and the DataRanges collection. Every member is read-only except LegendTitle, and each
 * is an InternalCall stub resolved on the COM object. Parent leads up to the DataSet and
 * DataRanges leads down to the collection, whose entries' Parent returns that same collection.
 * Member order fixes the vtable slots, as in the other interfaces here.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    /// <summary>
    /// The Guid identifies this interface to the COM object; casting an object that does not
    /// support it throws an InvalidCastException.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("3F469C6D-AC65-4864-9BDE-CB38CD44362C")]
    public interface DataMap
    {
        [global::System.Runtime.InteropServices.DispId(100663313)]
        Application Application
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663313)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(-803)]
        DataSet Parent
        {
            [global::System.Runtime.InteropServices.DispId(-803)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// RecordCount shares DispId 100663331 with DataRange.RecordCount, so a late-bound caller
        /// can use the same id on either object.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663331)]
        int RecordCount
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663331)]
            get;
        }

        /// <summary>
        /// LegendTitle is the only settable member here. Its setter takes a BSTR passed In.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666625)]
        string LegendTitle
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100666625)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100666625)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// DataField returns a single typed Field, whereas DataFields below returns a VARIANT.
        /// TypeLibFunc flag 64, also used on DataRange.RecordCount, is type-library metadata and
        /// does not change how this call is dispatched.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666626)]
        Field DataField
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100666626)]
            [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// ShowDataBy and CombineDataBy are read-only enums that cross as their underlying integer
        /// values.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666627)]
        GeoShowDataBy ShowDataBy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666627)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(100666628)]
        GeoCombineDataBy CombineDataBy
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666628)]
            get;
        }

        /// <summary>
        /// DataRanges returns a typed collection interface, and each DataRange in it points back
        /// here through its Parent.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666629)]
        DataRanges DataRanges
        {
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666629)]
            get;
        }

        /// <summary>
        /// DivideByField returns a typed Field interface in the same way as DataField.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666630)]
        Field DivideByField
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666630)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// IsGeographyForEveryZoomLevel is a read-only bool marshaled as VARIANT_BOOL.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666631)]
        bool IsGeographyForEveryZoomLevel
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666631)]
            get;
        }

        /// <summary>
        /// Struct marshaling means the value arrives as a VARIANT, so its managed runtime type
        /// depends on what the server puts in it. A VARIANT holding a SAFEARRAY becomes a managed
        /// array, and an empty VARIANT becomes null, so callers should check before casting.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666632)]
        object DataFields
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100666632)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
            get;
        }

        /// <summary>
        /// DataFieldLabels is marshaled exactly like DataFields, as a VARIANT whose managed runtime
        /// type must be checked before use.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666633)]
        object DataFieldLabels
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100666633)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
            get;
        }
    }
}
