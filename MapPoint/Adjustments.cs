/*
 * Exposes an indexed list of double values owned by a Shape through COM interop. Values are read
 * and written by position through the default indexer, and Count gives how many there are. The
 * interface uses the same dual, vtable-ordered layout as the other interfaces here, so members
 * must keep their declared order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("E23B1D46-B358-4F18-A396-153CE0E3F26E")]
    public interface Adjustments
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
        Shape Parent
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(-803)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(100663321)]
        int Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663321)]
            get;
        }

        /// <summary>
        /// Both accessors share DispId 0 and take Index as a VARIANT. Writing adjustments[1] = 0.5
        /// boxes 1 into an integer VARIANT and passes 0.5 as a plain double to the setter, while
        /// reading returns a double with no VARIANT to unwrap. The declaration sets no index range;
        /// the server decides which indexes are valid.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0)]
        double this[[global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(0)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(0)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
    }
}
