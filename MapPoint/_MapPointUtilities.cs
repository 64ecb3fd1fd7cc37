/*
 * Declares a dual COM interface of two helpers that each take any COM object: one returns a
 * picture as an IDispatch object, the other a ProgID string.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("33A1C7CE-9E37-4A11-8213-0413A20C66BA"), TypeLibType((short) 0x10c0)]
    public interface _MapPointUtilities
    {
        /// <summary>
        /// Without PreserveSig, a failing HRESULT is thrown as an exception; Width and Height
        /// default to 0 when omitted.
        /// </summary>
        [DispId(0x6022301), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetPictureFromObject([In, MarshalAs(UnmanagedType.IUnknown)] object Source, [In] int Width = 0, [In] int Height = 0);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6022302)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProgIDFromObject([In, MarshalAs(UnmanagedType.IUnknown)] object Source);
    }
}
