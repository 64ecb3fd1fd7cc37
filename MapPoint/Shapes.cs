/*
 * Gives .NET code a view of a COM collection of Shape objects. Count and the indexer read from it,
 * and GetEnumerator lets foreach walk it. The five Add methods ask the COM object to create a
 * shape from locations and sizes and hand it back as a Shape interface pointer. Parent returns the
 * owning Map, and every call goes through the runtime's COM wrapper, so a failing call surfaces as
 * an exception.
 */
namespace MapPoint {
    using System.Collections;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("FD1FC959-8A2F-43A6-9F5A-FE68B9E78F4D")]
    [TypeLibType(4288)]
    public interface Shapes : System.Collections.IEnumerable {
        
        [DispId(100663313)]
        Application Application {
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(-803)]
        Map Parent {
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100663321)]
        int Count {
            [DispId(100663321)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// DispId -4 is the standard COM enumerator id. The custom marshaler turns the enumerator
        /// object the COM side returns into a managed IEnumerator, which is what lets foreach run
        /// over the shapes. new re-declares the IEnumerable method so that it carries this COM slot
        /// and marshaling.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3" +
            "a")]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// DispId 0 makes this the collection's default member. The index is boxed into a VARIANT,
        /// so the COM object decides which kinds and ranges of index it accepts, and an invalid one
        /// comes back as an exception.
        /// </summary>
        [DispId(0)]
        Shape this[[In()] [MarshalAs(UnmanagedType.Struct)] object Index] {
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100798721)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Shape AddLine(
                [In()] [MarshalAs(UnmanagedType.Interface)] Location BeginLocation, 
                [In()] [MarshalAs(UnmanagedType.Interface)] Location EndLocation);
        
        /// <summary>
        /// The array goes across as a single VARIANT, the same form Shape.Vertices uses.
        /// </summary>
        [DispId(100798722)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Shape AddPolyline(
                [In()] [MarshalAs(UnmanagedType.Struct)] object ArrayOfLocations);
        
        /// <summary>
        /// Width and Height are both double, so swapping them still compiles but gives a different
        /// shape.
        /// </summary>
        [DispId(100798723)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Shape AddShape(
                [In()] GeoAutoShapeType Type, 
                [In()] [MarshalAs(UnmanagedType.Interface)] Location Center, 
                [In()] double Width, 
                [In()] double Height);
        
        /// <summary>
        /// Time is a plain double with no unit stated on this interface; the COM object interprets
        /// it.
        /// </summary>
        [DispId(100798724)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Shape AddDrivetimeZone(
                [In()] [MarshalAs(UnmanagedType.Interface)] Location Center, 
                [In()] double Time);
        
        [DispId(100798725)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Shape AddTextbox(
                        [In()] [MarshalAs(UnmanagedType.Interface)] Location Center, 
                        [In()] double Width, 
                        [In()] double Height);
    }
}
