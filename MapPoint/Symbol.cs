/*
 * Gives .NET code a view of one COM map symbol, owned by the Symbols collection that Parent
 * returns. ID is both the DefaultMember and DispId 0. Its short type matches the argument of
 * Symbols.ItemByID, so a value read here can be passed there without conversion. Name and
 * UseTransparency can be written; ID and IsCustom are read-only.
 */
namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("28C5D50F-6A13-4931-B25B-C4A84AD59C70")]
    [TypeLibType(4288)]
    [System.Reflection.DefaultMember("ID")]
    public interface Symbol {
        
        [DispId(100663313)]
        Application Application {
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(-803)]
        Symbols Parent {
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Read and written as a BSTR. A name the COM object refuses raises an exception rather
        /// than returning a flag.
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
        /// A short, so IDs are limited to the Int16 range on the managed side.
        /// </summary>
        [DispId(0)]
        short ID {
            [DispId(0)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Shares its DispId with Shape.Delete.
        /// </summary>
        [DispId(-801)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Delete();
        
        /// <summary>
        /// Read-only bool decided by the COM object.
        /// </summary>
        [DispId(100673538)]
        bool IsCustom {
            [DispId(100673538)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(100673539)]
        bool UseTransparency {
            [DispId(100673539)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100673539)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
    }
}
