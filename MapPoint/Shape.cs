/*
 * Gives .NET code a view of a COM map-shape object so it can read and change it. Every member has
 * no body and is marked InternalCall, so each property access or method call goes through the
 * runtime's COM wrapper to the object whose interface has this Guid. Strings cross as BSTR,
 * object-typed values as VARIANT, and the other interface types as COM interface pointers. Parent
 * leads back to the Shapes collection that holds the shape, and Line, Fill and Adjustments hand
 * out further COM objects for its formatting.
 */
namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ComImport means managed code never creates this type with new; instances come back from COM
    /// calls such as the Shapes indexer or Shapes.AddShape. The runtime maps declared members, each
    /// get and set accessor included, onto interface slots in declaration order. Inserting,
    /// removing or reordering members here therefore moves every later call onto the wrong COM
    /// member.
    /// </summary>
    [ComImport()]
    [Guid("EF3817E9-A8F6-4EA6-8CFD-3F2D97A35644")]
    [TypeLibType(4288)]
    public interface Shape {
        
        /// <summary>
        /// Returns a COM interface pointer wrapped as Application. Every interface in this
        /// namespace uses this same DispId for its Application property.
        /// </summary>
        [DispId(100663313)]
        Application Application {
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returns the Shapes collection that owns this shape, the reverse of walking Shapes with
        /// its indexer or enumerator.
        /// </summary>
        [DispId(-803)]
        Shapes Parent {
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Both accessors marshal the text as a BSTR. If the COM object rejects a name, the failing
        /// HRESULT is raised as a managed exception, because InternalCall COM members turn failure
        /// codes into thrown exceptions.
        /// </summary>
        [DispId(-800)]
        string Name {
            [DispId(-800)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(-800)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// The removal happens entirely inside the COM object; nothing on this managed interface
        /// records it.
        /// </summary>
        [DispId(-801)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();
        
        /// <summary>
        /// Get and set both pass the Location as a COM interface pointer, so the setter needs a
        /// Location object from the same COM side rather than any managed value.
        /// </summary>
        [DispId(100663318)]
        Location Location {
            [DispId(100663318)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100663318)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Typed as object and marshaled as a VARIANT, so the COM object decides what the getter
        /// returns and what the setter accepts, and callers must inspect or cast the value at run
        /// time. Shapes.AddPolyline takes its locations in the same VARIANT form.
        /// </summary>
        [DispId(100667909)]
        object Vertices {
            [DispId(100667909)]
            [return: MarshalAs(UnmanagedType.Struct)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667909)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }
        
        /// <summary>
        /// Read-only: the returned Adjustments object is fetched fresh from the COM side on each
        /// get, and the property itself can't be replaced.
        /// </summary>
        [DispId(100667910)]
        Adjustments Adjustments {
            [DispId(100667910)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Plain double on both accessors; the same kind of value is given as Height to
        /// Shapes.AddShape and AddTextbox.
        /// </summary>
        [DispId(100663570)]
        double Height {
            [DispId(100663570)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100663570)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Paired with Height; Width comes before Height in the AddShape and AddTextbox parameter
        /// lists.
        /// </summary>
        [DispId(100663572)]
        double Width {
            [DispId(100663572)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100663572)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// The GeoZOrderCmd enum is passed by value as its underlying integer. ZOrderPosition below
        /// reads or sets the position as a number instead.
        /// </summary>
        [DispId(100798977)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ZOrder(
                    [In()] GeoZOrderCmd ZOrderCmd);
        
        /// <summary>
        /// Both accessors carry a plain int; the COM object decides which range of positions it
        /// accepts.
        /// </summary>
        [DispId(100667906)]
        int ZOrderPosition {
            [DispId(100667906)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667906)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Read-only; formatting is changed through the returned LineFormat object, not by
        /// assigning a new one.
        /// </summary>
        [DispId(100667907)]
        LineFormat Line {
            [DispId(100667907)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only like Line; fill settings are changed through the returned FillFormat object.
        /// </summary>
        [DispId(100667908)]
        FillFormat Fill {
            [DispId(100667908)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read-only enum value, so a shape's kind is fixed once the COM object has created it.
        /// </summary>
        [DispId(100665089)]
        GeoShapeType Type {
            [DispId(100665089)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Same enum type that Shapes.AddShape takes as its first argument; no setter exists here.
        /// </summary>
        [DispId(100667911)]
        GeoAutoShapeType AutoShapeType {
            [DispId(100667911)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100667912)]
        bool SizeVisible {
            [DispId(100667912)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667912)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        [DispId(100667914)]
        string Text {
            [DispId(100667914)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667914)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// ComAliasName only records the type-library name GeoRGBType for tools. At run time the
        /// value is a plain int on both get and set.
        /// </summary>
        [DispId(100667913)]
        [ComAliasName("MapPoint.GeoRGBType")]
        int FontColor {
            [DispId(100667913)]
            [return: ComAliasName("MapPoint.GeoRGBType")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667913)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            [param: ComAliasName("MapPoint.GeoRGBType")]
            set;
        }
        
        /// <summary>
        /// Plain bool read and written through the COM object.
        /// </summary>
        [DispId(100667915)]
        bool Avoided {
            [DispId(100667915)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100667915)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Select, Copy and Cut take no arguments and return nothing, so their effect is visible
        /// only through the COM application.
        /// </summary>
        [DispId(100794399)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Select();
        
        [DispId(100794411)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Copy();
        
        [DispId(100794410)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Cut();
    }
}
