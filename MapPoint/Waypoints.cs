/*
 * Exposes a route's list of stops. It counts them, fetches one by index, enumerates them, adds a
 * stop built from an anchor object, and reports or starts optimization. Parent returns the Route,
 * and each Waypoint it yields returns this collection from its own Parent.
 */
namespace MapPoint
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This interface is dual, so the declaration order below fixes the vtable layout and must not
    /// change.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("31851F93-AFE6-11D2-A3C9-00C04F72F340")]
    public interface Waypoints : IEnumerable
    {
        [DispId(0x6000011)]
        Application Application { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000011)] get; }
        [DispId(-803)]
        Route Parent { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-803)] get; }
        [DispId(0x6000019)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000019)] get; }
        /// <summary>
        /// The index is passed as a VARIANT, so the caller's boxed value reaches the server
        /// unchanged in type.
        /// </summary>
        [DispId(0)]
        Waypoint this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        /// <summary>
        /// Name is optional, and the C# compiler inserts its default at each call site. Anchor
        /// travels as IDispatch, which matches the type that Waypoint.Anchor accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6020024)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Waypoint Add([In, MarshalAs(UnmanagedType.IDispatch)] object Anchor, [In, MarshalAs(UnmanagedType.BStr)] string Name = "");

        /// <summary>
        /// IsOptimized has only a getter, and Optimize is the only optimization action declared
        /// here.
        /// </summary>
        [DispId(0x6020b01)]
        bool IsOptimized { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6020b01)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6020b02)]
        void Optimize();
    }
}
