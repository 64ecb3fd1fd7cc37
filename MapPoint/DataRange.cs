/*
 * Describes one entry of a DataRanges collection through COM interop: its name, low and high
 * bounds, record and value counts, and a symbol number, all read-only. Parent returns the owning
 * DataRanges collection, which a DataMap exposes. The attributes on the accessors appear in
 * varying orders, which has no effect on marshaling or dispatch.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    /// <summary>
    /// The Guid is what the runtime queries for when a COM object is cast to DataRange; a mismatch
    /// makes the cast throw.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("C383611E-1319-4019-895D-F0AE3FCA67FA")]
    public interface DataRange
    {
        [global::System.Runtime.InteropServices.DispId(100663313)]
        Application Application
        {
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663313)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(-803)]
        DataRanges Parent
        {
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            [global::System.Runtime.InteropServices.DispId(-803)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(-800)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            [global::System.Runtime.InteropServices.DispId(-800)]
            get;
        }

        /// <summary>
        /// LowValue and HighValue come back as VARIANTs, so their managed types follow the data.
        /// Check that both bounds have the same runtime type before comparing them, because a boxed
        /// double and a boxed int are different types: object.Equals(1.0, 1) is false.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666881)]
        object LowValue
        {
            [global::System.Runtime.InteropServices.DispId(100666881)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(100666882)]
        object HighValue
        {
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
            [global::System.Runtime.InteropServices.DispId(100666882)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// RecordCount reuses the DispId of DataMap.RecordCount and carries TypeLibFunc flag 64,
        /// which only affects type-library metadata.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663331)]
        int RecordCount
        {
            [global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663331)]
            get;
        }

        /// <summary>
        /// ValueCount is a separate count from RecordCount, with its own DispId; both are read-only
        /// ints.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100666883)]
        int ValueCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100666883)]
            get;
        }

        /// <summary>
        /// Symbol is a 16-bit short rather than an int like the counts, and it has no setter, so it
        /// can only be read through this interface.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663330)]
        short Symbol
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663330)]
            get;
        }
    }
}
