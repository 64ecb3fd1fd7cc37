/*
 * Gives .NET code a view of a COM collection of Symbol objects on a map. Entries can be read
 * through Count, the default indexer, foreach via GetEnumerator, or ItemByID. Add asks the COM
 * object to create a new symbol from a file name and returns it. Parent returns the owning Map.
 */
namespace MapPoint {
    using System.Collections;
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("BA556839-86AF-4995-A52D-D1CCE8009E20")]
    [TypeLibType(4288)]
    public interface Symbols : System.Collections.IEnumerable {
        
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
        /// Same pattern as Shapes.GetEnumerator. The custom marshaler wraps the COM enumerator as a
        /// managed IEnumerator so foreach works, and new re-declares the inherited method to give
        /// it this slot.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(((short)(64)))]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, Cu" +
            "stomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3" +
            "a")]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The index travels as a VARIANT, so the COM object decides which kinds of index it
        /// accepts. ItemByID is the typed alternative when only the short ID is known.
        /// </summary>
        [DispId(0)]
        Symbol this[[In()] [MarshalAs(UnmanagedType.Struct)] object Index] {
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// The path is sent as a BSTR, and the COM object opens the file; an unreadable or refused
        /// file surfaces as an exception.
        /// </summary>
        [DispId(100794404)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Symbol Add([In()] [MarshalAs(UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Takes the same short type as Symbol.ID.
        /// </summary>
        [DispId(100804353)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        Symbol ItemByID([In()] short ID);
    }
}
