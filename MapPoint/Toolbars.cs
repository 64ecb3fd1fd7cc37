/*
 * Declares the toolbar collection of the COM application as a managed interface, so .NET code can
 * count toolbars, fetch one by index, enumerate them with foreach, and read or set the
 * large-button option. Every member is supplied by the runtime through a runtime-callable wrapper
 * and has no managed body.
 */
namespace MapPoint
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// No InterfaceType attribute is given, so this imported interface is treated as dual and
    /// early-bound calls use vtable slots in declaration order; reordering or inserting members
    /// shifts every later slot.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("95621048-6F1C-46CB-AE15-16991D4869BE")]
    public interface Toolbars : IEnumerable
    {
        [DispId(0x6000011)]
        Application Application { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000011)] get; }

        [DispId(-803)]
        Application Parent { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-803)] get; }

        [DispId(0x6000019)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6000019)] get; }

        /// <summary>
        /// DispId -4 is the standard new-enumerator id, and flag 0x40 hides the member from
        /// type-library browsers; the custom marshaler wraps the returned IEnumVARIANT as an
        /// IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// The index is marshaled as a VARIANT, so any value the server accepts as a key can be
        /// passed.
        /// </summary>
        [DispId(0)]
        Toolbar this[[In, MarshalAs(UnmanagedType.Struct)] object Index] { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] get; }

        [DispId(0x6001d01)]
        bool LargeToolbarButtons { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6001d01)] get; [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6001d01)] set; }
    }
}
