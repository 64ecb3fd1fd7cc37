/*
 * Defines the callbacks the application raises when a map is created or opened, before a save or
 * close, and on quit. A sink implements these methods, and the server calls them by DispId through
 * IDispatch.
 */
namespace MapPoint
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("91848759-5033-4956-8E9C-B840F11C6045"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _ApplicationEvents
    {
        /// <summary>
        /// PreserveSig keeps each signature exactly as written, so the runtime does not translate
        /// HRESULTs for these callbacks.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0x6041501)]
        void New();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0x6041502)]
        void Open();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0x6041503)]
        void Quit();
        /// <summary>
        /// Cancel is an out parameter, so every implementation must assign it before returning, and
        /// its value flows back to the server. SaveAsUI is input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0x6041504)]
        void BeforeSave([In] bool SaveAsUI, out bool Cancel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispIdAttribute(0x6041505)]
        void BeforeClose(out bool Cancel);
    }
}
