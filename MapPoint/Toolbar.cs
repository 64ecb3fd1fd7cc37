/*
 * Gives .NET code a view of one COM toolbar, reached from its Toolbars parent. Name and Index can
 * only be read, while Visible can be read and set, so showing or hiding the toolbar is the only
 * change possible through this interface.
 */
namespace MapPoint {
    using System.Runtime.InteropServices;
    
    
    [ComImport()]
    [Guid("B870697B-4295-46FB-B97C-C9E3FA5DF55A")]
    [TypeLibType(4288)]
    public interface Toolbar {
        
        [DispId(100663313)]
        Application Application {
            [DispId(100663313)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(-803)]
        Toolbars Parent {
            [DispId(-803)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [DispId(-800)]
        string Name {
            [DispId(-800)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Plain bool. Setting it goes straight to the COM object with no managed state kept.
        /// </summary>
        [DispId(100663574)]
        bool Visible {
            [DispId(100663574)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [DispId(100663574)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Read-only int. The COM object decides whether it counts from zero or one.
        /// </summary>
        [DispId(100663326)]
        int Index {
            [DispId(100663326)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
}
