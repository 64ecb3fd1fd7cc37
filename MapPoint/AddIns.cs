/*
 * Declares a COM-imported dual interface for a collection of add-ins. Through it, managed code can
 * count the add-ins, walk them with foreach, fetch one by index, and connect or disconnect one.
 * Every member is an InternalCall stub, so the runtime forwards each call to the underlying COM
 * object and there is no managed body to edit. The interface has no InterfaceType attribute, so as
 * a ComImport type it is treated as dual and called through its vtable. The declaration order of
 * members, and of getters before setters, must therefore match the server's layout.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapPoint
{
    /// <summary>
    /// The Guid is the identity the runtime asks the COM object for when an object is cast to this
    /// interface; if it does not match, the cast fails with an InvalidCastException.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDual | global::System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("0A9247B4-02BD-4F12-B79E-681D6405A848")]
    public interface AddIns : global::System.Collections.IEnumerable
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

        [global::System.Runtime.InteropServices.DispId(100663321)]
        int Count
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(100663321)]
            get;
        }

        /// <summary>
        /// DispId -4 marks the standard enumerator member. The custom marshaler wraps the
        /// enumerator the server returns as an IEnumerator. Because the new keyword hides
        /// IEnumerable.GetEnumerator, foreach over this interface goes through this marshaled call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(-4), global::System.Runtime.InteropServices.TypeLibFunc((short)64)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new global::System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// DispId 0 makes this the default member. Index travels as a VARIANT, so collection[2]
        /// boxes the int and sends a four-byte integer VARIANT. The item comes back as a bare
        /// IDispatch object, so callers must cast it or bind late.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(0)]
        object this[[global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [global::System.Runtime.InteropServices.DispId(0)]
            [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get;
        }

        /// <summary>
        /// ProgId is sent as a BSTR. The result is returned as an untyped IDispatch object rather
        /// than a typed interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100804865)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object Connect([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ProgId);

        /// <summary>
        /// ObjectOrProgId is a VARIANT, so either a string or a COM object reference can be passed
        /// unchanged; the managed side does not check which one it is.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), global::System.Runtime.InteropServices.DispId(100804866)]
        void Disconnect([global::System.Runtime.InteropServices.In] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ObjectOrProgId);
    }
}
