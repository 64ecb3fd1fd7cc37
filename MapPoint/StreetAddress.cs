/*
 * Gives .NET code a read-only view of a COM street address tied to a map. Each property has only a
 * getter: the text parts come back as BSTR strings and Country as a GeoCountry enum value.
 * DefaultMember names Value, which also has DispId 0, so late-bound callers that ask for the
 * object's default value get the same string as Value.
 */
namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("0D2E1D77-574E-4723-9AB8-E00917168187")]
    [TypeLibType(4288)]
    [System.Reflection.DefaultMember("Value")]
    public interface StreetAddress {
        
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
        
        /// <summary>
        /// No address part has a setter, so an address can't be edited through this interface.
        /// </summary>
        [DispId(100673025)]
        string Street {
            [DispId(100673025)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100673026)]
        string City {
            [DispId(100673026)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100673027)]
        string OtherCity {
            [DispId(100673027)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100673028)]
        string Region {
            [DispId(100673028)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100673029)]
        string PostalCode {
            [DispId(100673029)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Returned as an enum value, not text, so compare it against GeoCountry members rather
        /// than against a string.
        /// </summary>
        [DispId(100664409)]
        GeoCountry Country {
            [DispId(100664409)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// DispId 0 together with the DefaultMember attribute makes this the value used when the
        /// object itself is read late-bound.
        /// </summary>
        [DispId(0)]
        string Value {
            [DispId(0)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
}
