/*
 * Declares the top-level automation object of the COM server. From it, managed code reaches the
 * active map, opens or creates maps, and sets the main window's position, size, state and
 * visibility. It also registers commands on callback objects, reaches the add-ins and toolbars,
 * and imports or exports GPX files. Every member is an InternalCall stub resolved on the COM
 * object, and a failing HRESULT surfaces as a managed exception because no member uses
 * PreserveSig. Member order, including getter-before-setter order, fixes the vtable slots, so
 * inserting, removing or reordering members misdirects calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    /// <summary>
    /// DispId 100663313 for the Application property recurs on every interface in these files. Both
    /// Application and Parent here return this same interface type, so navigation from any object
    /// can end back at this one.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("D6D389CE-1781-47A0-8984-4349687F65D6")]
    public interface Application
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
        Application Parent
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(-803)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Name is read-only and returned as a BSTR, which the runtime copies into a managed string
        /// and then frees.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-800)]
        string Name
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(-800)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// MarshalAs Interface hands the caller a typed Map wrapper directly, unlike the bare
        /// IDispatch objects returned by AddIns. There is no setter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663553)]
        Map ActiveMap
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663553)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// AddToRecentFiles has a C# default of false. A call such as OpenMap(path) is compiled to
        /// pass false explicitly, so changing the default only affects callers once they are
        /// recompiled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794627)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        Map OpenMap([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [global::System.Runtime.InteropServices.In] bool AddToRecentFiles = false);

        /// <summary>
        /// Template defaults to an empty string, and the default is compiled into the caller the
        /// same way. NewMap() therefore sends an empty BSTR rather than leaving the argument out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794628)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
        Map NewMap([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Template = "");

        /// <summary>
        /// Caption is read-write. The getter returns a BSTR, and the setter's value parameter is
        /// marshaled In as a BSTR.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663558)]
        string Caption
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663558)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663558)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// Path, DefaultFilePath, FullName, Version and Build are all read-only BSTR strings with
        /// no setters.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663317)]
        string Path
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663317)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(100663559)]
        string DefaultFilePath
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663559)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// FHidden hides FullName in type-library browsers but does not block calls made through
        /// this interface.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663316)]
        string FullName
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.TypeLibFunc(TypeLibFuncFlags.FHidden)]
            [global::System.Runtime.InteropServices.DispId(100663316)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Version and Build arrive as strings, not numbers. Comparing them as strings goes
        /// character by character, so "10" sorts before "9".
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663560)]
        string Version
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663560)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        [global::System.Runtime.InteropServices.DispId(100663561)]
        string Build
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663561)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// Activate takes no arguments and returns nothing; the only result a caller can observe is
        /// an exception if the server reports failure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794649)]
        void Activate();

        /// <summary>
        /// Height, Left, Width and Top are plain ints, each with a getter followed by a setter.
        /// Moving the window by setting Left and then Top makes two separate COM calls, not one.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663570)]
        int Height
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663570)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663570)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663571)]
        int Left
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663571)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663571)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663572)]
        int Width
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663572)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663572)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663573)]
        int Top
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663573)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663573)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// A bool on a COM interface method is marshaled as a VARIANT_BOOL by default, so true
        /// crosses as -1 and false as 0.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663574)]
        bool Visible
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663574)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663574)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Enum-typed properties such as WindowState, Units, PaneState and MousePointer cross as
        /// their underlying integer. Assigning a cast integer that the enum does not define is not
        /// rejected on the managed side.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663575)]
        GeoWindowState WindowState
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663575)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663575)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// DisplayName and MethodName are sent as BSTRs, and Target as an IDispatch pointer. The
        /// method is named by a plain string rather than a delegate, and nothing on the managed
        /// side checks that Target has a member with that name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794656)]
        void AddCommand([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string DisplayName, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string MethodName, [global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Target);

        /// <summary>
        /// RemoveCommands takes only a target, marshaled as IDispatch like AddCommand's Target, and
        /// no command name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794657)]
        void RemoveCommands([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)] object Target);

        [global::System.Runtime.InteropServices.DispId(100663554)]
        GeoUnits Units
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663554)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663554)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663576)]
        GeoPaneState PaneState
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663576)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663576)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Region is read-only, unlike the other enum-typed properties around it, which all have
        /// setters.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663569)]
        GeoMapRegion Region
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663569)]
            get;
        }

        /// <summary>
        /// Quit returns nothing, and the managed wrapper for this interface stays referenced
        /// afterwards. Any later call on it still goes to the server that was told to quit.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794629)]
        void Quit();

        /// <summary>
        /// UserControl and ItineraryVisible are read-write bools, marshaled as VARIANT_BOOL like
        /// Visible.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663562)]
        bool UserControl
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663562)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663562)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663563)]
        bool ItineraryVisible
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663563)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663563)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Toolbars returns a typed interface rather than IDispatch.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663564)]
        Toolbars Toolbars
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663564)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// ActivePrinter is a read-write BSTR. The getter and setter are declared separately with
        /// their own attributes but share one DispId.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663565)]
        string ActivePrinter
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663565)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663565)]
            [param: global::System.Runtime.InteropServices.In]
            [param: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }

        [global::System.Runtime.InteropServices.DispId(100663852)]
        GeoPointer MousePointer
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663852)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663852)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }

        /// <summary>
        /// Returns the AddIns collection declared in this namespace, whose Parent property leads
        /// back to this interface.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663566)]
        AddIns AddIns
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663566)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// ImportGPX and ExportGPX each take one optional file name that defaults to an empty
        /// string compiled into the caller, so ImportGPX() still sends an explicit empty BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794639)]
        void ImportGPX([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");

        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100794650)]
        void ExportGPX([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName = "");

        /// <summary>
        /// ShowNavigation is the last slot declared. Any new members belong after it so that
        /// earlier vtable slots keep their positions.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(100663579)]
        bool ShowNavigation
        {
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663579)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100663579)]
            [param: global::System.Runtime.InteropServices.In]
            set;
        }
    }
}
