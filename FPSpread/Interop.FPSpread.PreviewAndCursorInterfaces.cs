/*
 * Declares the COM interop types through which managed code drives a print-preview control and
 * receives its events. fpDataObject and fpDataObjectFiles add no members of their own; each binds
 * its base interface's IID to a creatable class through CoClass. Calls go out through
 * _DSpreadPreview, where each member's DispId selects it on IDispatch, and events come back
 * through _DSpreadPreviewEvents to the sinks the event provider advises, one per handler. The drag
 * events hand over the data object as fpDataObject, and each Script event repeats a drag event
 * with every argument boxed as a VARIANT. The (short)4096 on _DSpreadPreview equals
 * TypeLibTypeFlags.FDispatchable, the flag the event interface names.
 */
namespace FPSpread
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface for the drag-and-drop data object. It carries the IID of the default
    /// interface IfpDataObject, and CoClass lets "new fpDataObject()" create an fpDataObjectClass.
    /// </summary>
    [ComImport, Guid("69310C27-4993-11D1-8905-0020AF131A57"), CoClass(typeof(fpDataObjectClass))]
    public interface fpDataObject : IfpDataObject
    {
    }

    /// <summary>
    /// Coclass interface; the Guid is the IID of the default interface IfpDataObjectFiles.
    /// </summary>
    [ComImport, Guid("69310C25-4993-11D1-8905-0020AF131A57"), CoClass(typeof(fpDataObjectFilesClass))]
    public interface fpDataObjectFiles : IfpDataObjectFiles
    {
    }

    /// <summary>
    /// Event interface of the print-preview control. The Guid is the IID that
    /// _DSpreadPreviewEvents_EventProvider.Init passes to FindConnectionPoint. Only the stock
    /// events (Click, DblClick, Key*, Mouse*) carry a DispId here: the standard OLE numbers. The
    /// DispIds of the other events are not given by any file of this folder and must be taken from
    /// the control's type library before those events can be routed.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("41F841CB-AE16-11D5-8817-0050DA6EF5E5")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _DSpreadPreviewEvents
    {
        /// <summary>
        /// Page arrives by value, so unlike the drag events nothing a handler does to it goes back
        /// to the control; it is an int, the same type as the PageCurrent property.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PageChange(int Page);
        
        /// <summary>
        /// The only non-stock event with no arguments, so any state a handler needs has to be read
        /// from the control itself.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Zoom();
        
        /// <summary>
        /// In and Out on the ref argument make Effect copy into the handler and back out on return,
        /// so a value the handler assigns reaches the caller; ScriptOLECompleteDrag carries the
        /// same value boxed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLECompleteDrag([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref int Effect);
        
        /// <summary>
        /// Data marshals as a COM interface pointer typed fpDataObject, so a handler works through
        /// the IfpDataObject members it inherits. x and y are floats, unlike the int pixel
        /// coordinates of the Mouse events, and all six arguments are in-out refs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEDragDrop([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref FPSpread.fpDataObject Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref int Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Button, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Shift, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref float x, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref float y);
        
        /// <summary>
        /// The first six arguments match OLEDragDrop in type and order, followed by State; as with
        /// every in-out argument of this interface, a changed Effect is copied back on return.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEDragOver([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref FPSpread.fpDataObject Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref int Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Button, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Shift, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref float x, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref float y, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short State);
        
        /// <summary>
        /// DefaultCursors is a ref bool with no MarshalAs, so on a COM interface it marshals as the
        /// two-byte VARIANT_BOOL rather than a four-byte Win32 BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEGiveFeedback([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref int Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref bool DefaultCursors);
        
        /// <summary>
        /// Both the data object and the short DataFormat are in-out refs, so a replaced interface
        /// pointer or a changed format is copied back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLESetData([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref FPSpread.fpDataObject Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short DataFormat);
        
        /// <summary>
        /// AllowedEffects is an int passed in and out, so a value the handler assigns goes back to
        /// the control when the handler returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEStartDrag([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref FPSpread.fpDataObject Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref int AllowedEffects);
        
        /// <summary>
        /// MarshalAs Struct makes each object a VARIANT, so Effect arrives boxed. If the variant
        /// holds a short, for example 1, then (int)Effect throws InvalidCastException while
        /// Convert.ToInt32(Effect) gives 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScriptOLECompleteDrag([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Effect);
        
        /// <summary>
        /// Carries the six arguments of OLEDragDrop in the same order, each as a VARIANT; Data is a
        /// plain object here, not fpDataObject, so a handler must cast it before use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScriptOLEDragDrop([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Button, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Shift, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object x, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object y);
        
        /// <summary>
        /// Mirrors OLEDragOver argument for argument, State included, with every value boxed in a
        /// VARIANT and copied back after the handler returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScriptOLEDragOver([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Button, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Shift, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object x, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object y, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object State);
        
        /// <summary>
        /// DefaultCursors arrives as a boxed value rather than a bool ref; assigning a new boxed
        /// value to the ref is what carries a change back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScriptOLEGiveFeedback([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Effect, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object DefaultCursors);
        
        /// <summary>
        /// The variant form of OLEStartDrag: Data and AllowedEffects both come in and go back as
        /// VARIANTs, so AllowedEffects needs the same unboxing care as Effect above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ScriptOLEStartDrag([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Data, [System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object AllowedEffects);
        
        /// <summary>
        /// Connection-point callers fire dispatch events through IDispatch::Invoke by number, so
        /// this -600, not the method name, is what selects Click.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-600)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Click();
        
        /// <summary>
        /// Selected by -601 alone, so a handler attached to Click is never reached through this
        /// number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-601)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DblClick();
        
        /// <summary>
        /// KeyCode is by ref and Shift by value, so only a KeyCode the handler assigns travels back
        /// to the caller; Shift is a copy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-602)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyDown(ref short KeyCode, short Shift);
        
        /// <summary>
        /// KeyAscii is the only argument and is by ref, so a value the handler assigns is copied
        /// back to the caller on return.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-603)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyPress(ref short KeyAscii);
        
        /// <summary>
        /// Same shape as KeyDown, with KeyCode by ref and Shift by value, under its own number
        /// -604.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-604)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyUp(ref short KeyCode, short Shift);
        
        /// <summary>
        /// x and y are ints aliased to OLE_XPOS_PIXELS and OLE_YPOS_PIXELS, so they count pixels,
        /// unlike the float x and y of the drag events; all four arguments are by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-605)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// Same four by-value arguments as MouseDown, so nothing a handler assigns to them reaches
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-606)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// Same arguments as MouseDown under -607; Button and Shift are plain shorts here, while
        /// the drag events pass them as in-out refs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-607)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_YPOS_PIXELS")] int y);
    }

    /// <summary>
    /// Dispatch interface of the print-preview control, with the members AxvaSpreadPreview calls.
    /// DispIds are the ones the wrapper's properties carry. Its IID is not given by any file of
    /// this repository, so it is declared without one.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DSpreadPreview
    {
        /// <summary>
        /// Each property is a get and set pair sharing one DispId; IDispatch tells the two apart by
        /// the property-get or property-put flag, not by number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        bool AllowUserZoom { get; set; }
        
        /// <summary>
        /// OLE_COLOR packs a color into 32 bits, red in the low byte, green next and blue above it,
        /// so pure red is 0x000000FF, or 255, and pure blue is 0x00FF0000.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint GrayAreaColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        int GrayAreaMarginH { get; set; }
        
        /// <summary>
        /// Typed by an enum, so the value crosses the interface as its underlying integer; any
        /// integer cast to the enum type is accepted by this declaration, declared member or not.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        FPSpread.PVGrayAreaMarginTypeConstants GrayAreaMarginType { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        int GrayAreaMarginV { get; set; }
        
        /// <summary>
        /// A window handle carried as a 32-bit int, so a handle held as an IntPtr, such as a
        /// managed control's Handle, has to be narrowed before it can be assigned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        int hWndSpread { get; set; }
        
        /// <summary>
        /// Same OLE_COLOR packing as GrayAreaColor; 0x00FFFFFF, all three bytes full, is white.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint PageBorderColor { get; set; }
        
        /// <summary>
        /// A short, so the largest width this property can carry is 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        short PageBorderWidth { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint PageShadowColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        short PageShadowWidth { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        short PageViewPercentage { get; set; }
        
        /// <summary>
        /// Enum-typed like GrayAreaMarginType, so the same rule holds: the declaration passes on
        /// whatever integer the enum value holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        FPSpread.PVPageViewTypeConstants PageViewType { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        FPSpread.PVScrollBarConstants ScrollBarH { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        FPSpread.PVScrollBarConstants ScrollBarV { get; set; }
        
        /// <summary>
        /// An int, unlike the short page widths and counts, and separate from ScrollIncV, so
        /// setting one increment leaves the other's value untouched by this call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        int ScrollIncH { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        int ScrollIncV { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        short PageMultiCntH { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        short PageMultiCntV { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        int PageGutterH { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        int PageGutterV { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(21)]
        FPSpread.PVZoomStateConstants ZoomState { get; set; }
        
        /// <summary>
        /// The same int type as the Page argument of PageChange, so the two can be compared without
        /// conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(22)]
        int PageCurrent { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(23)]
        short PagesPerScreen { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        short PagePercentageActual { get; set; }
        
        /// <summary>
        /// This member and the next three take DispIds from 50 upward, apart from the run of 1 to
        /// 24 used by the properties above.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        FPSpread.MousePointerConstants MousePointer { get; set; }
        
        /// <summary>
        /// Typed as the stdole StdPicture class, so a picture assigned from managed code must be an
        /// object of that COM type, not a System.Drawing image.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.StdPicture")]
        stdole.StdPicture MouseIcon { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        FPSpread.OLEDropModeConstants OLEDropMode { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        bool ScriptEnhanced { get; set; }
        
        /// <summary>
        /// -514 is the standard DISPID_ENABLED stock property number, under which containers read
        /// and set Enabled on any control that has it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        bool Enabled { get; set; }
        
        /// <summary>
        /// -504 is the standard DISPID_BORDERSTYLE stock property number; the value crosses as the
        /// underlying integer of BorderStyleConstants.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-504)]
        FPSpread.BorderStyleConstants BorderStyle { get; set; }

        /// <summary>
        /// The only member of this interface without a DispIdAttribute, so its dispatch number is
        /// not fixed by this declaration.
        /// </summary>
        void OLEDrag();

        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX number; the method takes no arguments and returns
        /// nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        void AboutBox();
    }

    /// <summary>
    /// Type of the grid's DataSource property. No member is called on it, and its IID is not
    /// given by any file of this repository.
    /// </summary>
    public interface _DSpreadCursor
    {
    }
}
