/*
 * Declares .NET views of a COM grid control's type library: integer enumerations for the option
 * values it accepts, and two COM interfaces for its data-transfer objects. The enum values are the
 * numbers the control receives, so each member must keep its exact value; renumbering a member
 * changes what gets sent. None of the enums carries FlagsAttribute, even where members are single
 * bits that can be OR-ed together. The interfaces are ComImport declarations with no managed body:
 * each call goes through the runtime's COM wrapper, with arguments marshaled as VARIANT, BSTR or
 * short as the attributes state. No type here holds state.
 */
namespace FPSpread {
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Each value is a separate command code, not a bit, so combining with | gives another command
    /// instead of two; for example 1 | 2 is 3, which is ActionClear. Integers 8–10 and 31 have no
    /// member, so casting them yields an unnamed value that Enum.IsDefined reports as false.
    /// </summary>
    public enum ActionConstants : int {
        
        ActionActiveCell = 0,
        
        ActionGotoCell = 1,
        
        ActionSelectBlock = 2,
        
        ActionClear = 3,
        
        ActionDeleteCol = 4,
        
        ActionDeleteRow = 5,
        
        ActionInsertCol = 6,
        
        ActionInsertRow = 7,
        
        ActionReCalc = 11,
        
        ActionClearText = 12,
        
        ActionPrint = 13,
        
        ActionDeselectBlock = 14,
        
        ActionDSave = 15,
        
        ActionSetCellBorder = 16,
        
        ActionAddMultiSelBlock = 17,
        
        ActionGetMultiSelection = 18,
        
        ActionCopyRange = 19,
        
        ActionMoveRange = 20,
        
        ActionSwapRange = 21,
        
        ActionClipboardCopy = 22,
        
        ActionClipboardCut = 23,
        
        ActionClipboardPaste = 24,
        
        ActionSort = 25,
        
        ActionComboClear = 26,
        
        ActionComboRemove = 27,
        
        ActionReset = 28,
        
        ActionSelModeClear = 29,
        
        ActionVModeRefresh = 30,
        
        ActionSmartPrint = 32,
    }
    
    /// <summary>
    /// Zero, the value an unassigned field of this type holds, selects AppearanceFlat.
    /// </summary>
    public enum AppearanceConstants : int {
        
        AppearanceFlat = 0,
        
        Appearance3D = 1,
        
        Appearance3DWithBorder = 2,
    }
    
    public enum BackColorStyleConstants : int {
        
        BackColorStyleOverGrid = 0,
        
        BackColorStyleUnderGrid = 1,
        
        BackColorStyleOverHorzGridOnly = 2,
        
        BackColorStyleOverVertGridOnly = 3,
    }
    
    public enum BorderStyleConstants : int {
        
        BorderStyleNone = 0,
        
        BorderStyleFixedSingle = 1,
    }
    
    /// <summary>
    /// Two groups, 0–6 and 11–15; each Fine member is its plain counterpart plus 10, e.g. Solid 1
    /// becomes FineSolid 11 and DashDotDot 5 becomes 15. Default and Blank have no Fine twin, and
    /// 7–10 name nothing.
    /// </summary>
    public enum CellBorderStyleConstants : int {
        
        CellBorderStyleDefault = 0,
        
        CellBorderStyleSolid = 1,
        
        CellBorderStyleDash = 2,
        
        CellBorderStyleDot = 3,
        
        CellBorderStyleDashDot = 4,
        
        CellBorderStyleDashDotDot = 5,
        
        CellBorderStyleBlank = 6,
        
        CellBorderStyleFineSolid = 11,
        
        CellBorderStyleFineDash = 12,
        
        CellBorderStyleFineDot = 13,
        
        CellBorderStyleFineDashDot = 14,
        
        CellBorderStyleFineDashDotDot = 15,
    }
    
    /// <summary>
    /// The four values cover two yes/no choices: 0 and 1 show, 2 and 3 don't; 0 and 2 fire the
    /// event, 1 and 3 don't. So value 2 is the hide bit and value 1 the no-event bit, e.g. 2 | 1 =
    /// 3 hides and does not fire.
    /// </summary>
    public enum CellNoteIndicatorConstants : int {
        
        CellNoteIndicatorShowAndFireEvent = 0,
        
        CellNoteIndicatorShowAndDoNotFireEvent = 1,
        
        CellNoteIndicatorDoNotShowAndFireEvent = 2,
        
        CellNoteIndicatorDoNotShowAndDoNotFireEvent = 3,
    }
    
    /// <summary>
    /// Values run contiguously from 0 to 14. CellTypePic (4) and CellTypePicture (9) are distinct
    /// values, so code must not treat them as the same member.
    /// </summary>
    public enum CellTypeConstants : int {
        
        CellTypeDate = 0,
        
        CellTypeEdit = 1,
        
        /// <summary>
        /// Only CellTypeFloat and CellTypeInteger carry TypeLibVarAttribute; it leaves their values
        /// 2 and 3 unchanged, so casts and switch statements treat them like any other member.
        /// </summary>
        [System.Runtime.InteropServices.TypeLibVarAttribute(((short)(64)))]
        CellTypeFloat = 2,
        
        [System.Runtime.InteropServices.TypeLibVarAttribute(((short)(64)))]
        CellTypeInteger = 3,
        
        CellTypePic = 4,
        
        CellTypeStaticText = 5,
        
        CellTypeTime = 6,
        
        CellTypeButton = 7,
        
        CellTypeComboBox = 8,
        
        CellTypePicture = 9,
        
        CellTypeCheckBox = 10,
        
        CellTypeOwnerDrawn = 11,
        
        CellTypeCurrency = 12,
        
        CellTypeNumber = 13,
        
        CellTypePercent = 14,
    }
    
    /// <summary>
    /// Values are not contiguous and fpCFRTF is negative. IfpDataObject takes its format as a
    /// short; if these values are passed there, an explicit (short) cast keeps each intact, since
    /// every one, including -16639, lies within -32768 to 32767.
    /// </summary>
    public enum ClipFormatConstants : int {
        
        fpCFText = 1,
        
        fpCFBitmap = 2,
        
        fpCFMetafile = 3,
        
        fpCFDIB = 8,
        
        fpCFPalette = 9,
        
        fpCFEMetafile = 14,
        
        fpCFFiles = 15,
        
        fpCFRTF = -16639,
    }
    
    public enum ColUserSortIndicatorConstants : int {
        
        ColUserSortIndicatorNone = 0,
        
        ColUserSortIndicatorAscending = 1,
        
        ColUserSortIndicatorDescending = 2,
        
        ColUserSortIndicatorDisabled = 3,
    }
    
    /// <summary>
    /// The only member; at -1000 it lies below zero, so it cannot equal any non-negative integer
    /// passed in the same parameter.
    /// </summary>
    public enum CoordConstants : int {
        
        SpreadHeader = -1000,
    }
    
    /// <summary>
    /// Zero, the default of an unassigned field, is CursorStyleUserDefined rather than
    /// CursorStyleDefault (1).
    /// </summary>
    public enum CursorStyleConstants : int {
        
        CursorStyleUserDefined = 0,
        
        CursorStyleDefault = 1,
        
        CursorStyleArrow = 2,
        
        CursorStyleDefColResize = 3,
        
        CursorStyleDefRowResize = 4,
    }
    
    public enum CursorTypeConstants : int {
        
        CursorTypeDefault = 0,
        
        CursorTypeColResize = 1,
        
        CursorTypeRowResize = 2,
        
        CursorTypeButton = 3,
        
        CursorTypeGrayArea = 4,
        
        CursorTypeLockedCell = 5,
        
        CursorTypeColHeader = 6,
        
        CursorTypeRowHeader = 7,
        
        CursorTypeDragDropArea = 8,
        
        CursorTypeDragDrop = 9,
    }
    
    public enum DAutoSizeColsConstants : int {
        
        DAutoSizeColsNone = 0,
        
        DAutoSizeColsMax = 1,
        
        DAutoSizeColsBest = 2,
    }
    
    /// <summary>
    /// Members are contiguous from 0 to 43, with EventAllEvents at 0. They are indexes, not bits,
    /// so several events cannot be packed into one value with |.
    /// </summary>
    public enum EVENTENABLEDConstants : int {
        
        EventAllEvents = 0,
        
        EventAdvance = 1,
        
        EventAfterUserSort = 2,
        
        EventBeforeUserSort = 3,
        
        EventBlockSelected = 4,
        
        EventButtonClicked = 5,
        
        EventChange = 6,
        
        EventClick = 7,
        
        EventColWidthChange = 8,
        
        EventComboCloseUp = 9,
        
        EventComboDropDown = 10,
        
        EventComboSelChange = 11,
        
        EventCustomFunction = 12,
        
        EventDataColConfig = 13,
        
        EventDataFill = 14,
        
        EventDblClick = 15,
        
        EventDragDropBlock = 16,
        
        EventDrawItem = 17,
        
        EventEditChange = 18,
        
        EventEditError = 19,
        
        EventEditMode = 20,
        
        EventEnterRow = 21,
        
        EventKeyDown = 22,
        
        EventKeyPress = 23,
        
        EventKeyUp = 24,
        
        EventLeaveCell = 25,
        
        EventLeaveRow = 26,
        
        EventOLECompleteDrag = 27,
        
        EventOLEDragDrop = 28,
        
        EventOLEDragOver = 29,
        
        EventOLEGiveFeedback = 30,
        
        EventOLESetData = 31,
        
        EventOLEStartDrag = 32,
        
        EventPrintAbort = 33,
        
        EventPrintMsgBox = 34,
        
        EventQueryAdvance = 35,
        
        EventQueryData = 36,
        
        EventRightClick = 37,
        
        EventRowHeightChange = 38,
        
        EventSelChange = 39,
        
        EventTextTipFetch = 40,
        
        EventTopLeftChange = 41,
        
        EventUserFormulaEntered = 42,
        
        EventVirtualClearData = 43,
    }
    
    /// <summary>
    /// Zero is EditEnterActionNone; values 1–8 are contiguous.
    /// </summary>
    public enum EditEnterActionConstants : int {
        
        EditEnterActionNone = 0,
        
        EditEnterActionUp = 1,
        
        EditEnterActionDown = 2,
        
        EditEnterActionLeft = 3,
        
        EditEnterActionRight = 4,
        
        EditEnterActionNext = 5,
        
        EditEnterActionPrevious = 6,
        
        EditEnterActionSame = 7,
        
        EditEnterActionNextRow = 8,
    }
    
    /// <summary>
    /// Values 1, 2, 4, 8 and 16 are single bits, so one options value can hold several. AllHeaders
    /// is not a new bit: 24 = 8 | 16, ColHeaders plus RowHeaders, so (value &amp; AllHeaders) != 0
    /// is true when either header bit is set; use (value &amp; AllHeaders) == AllHeaders to require
    /// both.
    /// </summary>
    public enum ExportRangeToTextFileConstants : int {
        
        ExportRangeToTextFileCreateNewFile = 1,
        
        ExportRangeToTextFileAppendToExistingFile = 2,
        
        ExportRangeToTextFileUnformattedData = 4,
        
        ExportRangeToTextFileColHeaders = 8,
        
        ExportRangeToTextFileRowHeaders = 16,
        
        ExportRangeToTextFileAllHeaders = 24,
    }
    
    /// <summary>
    /// Same bit values as ExportRangeToTextFileConstants but with no combined member. With no
    /// FlagsAttribute, ToString on a combination such as 12 (4 | 8) returns "12" rather than member
    /// names.
    /// </summary>
    public enum ExportToTextFileConstants : int {
        
        ExportToTextFileCreateNewFile = 1,
        
        ExportToTextFileAppendToExistingFile = 2,
        
        ExportToTextFileUnformattedData = 4,
        
        ExportToTextFileColHeaders = 8,
        
        ExportToTextFileRowHeaders = 16,
    }
    
    /// <summary>
    /// Formatted is 0, so an unassigned field of this type selects formatted data.
    /// </summary>
    public enum ExportToXMLConstants : int {
        
        ExportToXMLFormattedData = 0,
        
        ExportToXMLUnFormattedData = 1,
    }
    
    public enum GetCellSpanConstants : int {
        
        GetCellSpanNo = 0,
        
        GetCellSpanYes = 1,
        
        GetCellSpanAnchor = 2,
    }
    
    public enum HeaderDisplayConstants : int {
        
        DispBlank = 0,
        
        DispNumbers = 1,
        
        DispLetters = 2,
    }
    
    /// <summary>
    /// ComImport interface with no managed implementation; the GUID must match an interface the COM
    /// object exposes, or casting the object to it throws InvalidCastException. With no
    /// InterfaceTypeAttribute the runtime treats it as dual and calls through the vtable, so member
    /// order must match the COM interface, while the DispIds serve late-bound IDispatch callers.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("69310C27-4993-11D1-8905-0020AF131A57")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface IfpDataObject {
        
        /// <summary>
        /// InternalCall means the runtime supplies the call through the COM wrapper; since
        /// PreserveSig is not set, a failing HRESULT is thrown as an exception instead of returned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clear();
        
        /// <summary>
        /// The result arrives as a VARIANT and is unwrapped to whatever .NET type it holds, so
        /// callers must check its runtime type. nFormat is a 16-bit short, so an int format value
        /// needs a cast.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetData([System.Runtime.InteropServices.In()] short nFormat);
        
        /// <summary>
        /// Takes the same short nFormat as GetData; the bool result is marshaled from the COM
        /// return value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetFormat([System.Runtime.InteropServices.In()] short nFormat);
        
        /// <summary>
        /// Both VARIANT parameters carry OptionalAttribute, so a C# caller may omit either; an
        /// omitted argument is passed as Type.Missing.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetData([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vValue, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vFormat);
    }
    
    /// <summary>
    /// Extends IEnumerable, so foreach works over the collection through the GetEnumerator declared
    /// below.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("69310C25-4993-11D1-8905-0020AF131A57")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface IfpDataObjectFiles : System.Collections.IEnumerable {
        
        /// <summary>
        /// bstrFilename is marshaled as a BSTR; vIndex is an optional VARIANT, passed as
        /// Type.Missing when omitted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrFilename, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clear();
        
        /// <summary>
        /// Unlike Add, vIndex is required here; which index values are accepted is decided by the
        /// COM object, and one it rejects surfaces as a thrown exception.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vIndex);
        
        /// <summary>
        /// DispId -4 is the standard COM dispatch ID for a collection's enumerator. The custom
        /// marshaler wraps the returned COM enumerator in a .NET IEnumerator, and new hides
        /// IEnumerable.GetEnumerator so calls on this interface bind here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(65)))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshale" +
            "r, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11" +
            "d50a3a")]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// NoHeaders is 0 and the others are single bits 1, 2 and 4, so ColHeaders | RowHeaders = 3
    /// asks for both. Because 0 holds no bit, (value &amp; LoadTextFileNoHeaders) is always zero;
    /// test for it with == instead.
    /// </summary>
    public enum LoadTextFileConstants : int {
        
        LoadTextFileNoHeaders = 0,
        
        LoadTextFileColHeaders = 1,
        
        LoadTextFileRowHeaders = 2,
        
        LoadTextFileClearDataOnly = 4,
    }
    
    public enum MergeConstants : int {
        
        MergeNone = 0,
        
        MergeAlways = 1,
        
        MergeRestricted = 2,
    }
    
    /// <summary>
    /// Values 0–15 are contiguous and Custom jumps to 99; integers 16–98 have no member.
    /// </summary>
    public enum MousePointerConstants : int {
        
        Default = 0,
        
        Arrow = 1,
        
        Cross = 2,
        
        IBeam = 3,
        
        Icon = 4,
        
        Sizing = 5,
        
        SizeNESW = 6,
        
        SizeNS = 7,
        
        SizeNWSE = 8,
        
        SizeWE = 9,
        
        UpArrow = 10,
        
        Hourglass = 11,
        
        NoDrop = 12,
        
        ArrowHourglass = 13,
        
        ArrowQuestion = 14,
        
        SizeAll = 15,
        
        Custom = 99,
    }
    
    public enum OLEDragOverConstants : int {
        
        fpEnter = 0,
        
        fpLeave = 1,
        
        fpOver = 2,
    }
    
    public enum OLEDropModeConstants : int {
        
        fpOLEDropNone = 0,
        
        fpOLEDropManual = 1,
    }
    
    /// <summary>
    /// fpOLEDropEffectScroll is -2147483648, which is int.MinValue: only the top bit is set. It
    /// shares no bit with Copy (1) or Move (2), so Copy | Scroll = -2147483647 still lets each be
    /// tested with &amp;. Math.Abs on this value throws OverflowException.
    /// </summary>
    public enum OLEDropModeEffectConstants : int {
        
        fpOLEDropEffectNone = 0,
        
        fpOLEDropEffectCopy = 1,
        
        fpOLEDropEffectMove = 2,
        
        fpOLEDropEffectScroll = -2147483648,
    }
    
    /// <summary>
    /// Contiguous 0–5; OperationModeNormal is 0, the value an unassigned field holds.
    /// </summary>
    public enum OperationModeConstants : int {
        
        OperationModeNormal = 0,
        
        OperationModeRead = 1,
        
        OperationModeRow = 2,
        
        OperationModeSingle = 3,
        
        OperationModeMulti = 4,
        
        OperationModeExtended = 5,
    }
    
    public enum PVGrayAreaMarginTypeConstants : int {
        
        GrayAreaMarginTypeScaled = 0,
        
        GrayAreaMarginTypeActual = 1,
    }
    
    public enum PVPageViewTypeConstants : int {
        
        PageViewTypeWholePage = 0,
        
        PageViewTypeNormalSize = 1,
        
        PageViewTypePercentage = 2,
        
        PageViewTypePageWidth = 3,
        
        PageViewTypePageHeight = 4,
        
        PageViewTypeMultiplePages = 5,
    }
    
    /// <summary>
    /// ScrollBarShow is 0, so an unassigned field of this type selects it, not Auto.
    /// </summary>
    public enum PVScrollBarConstants : int {
        
        ScrollBarShow = 0,
        
        ScrollBarAuto = 1,
        
        ScrollBarHide = 2,
    }
    
    public enum PVZoomStateConstants : int {
        
        ZoomStateIndeterminate = 0,
        
        ZoomStateIn = 1,
        
        ZoomStateOut = 2,
        
        ZoomStateSwitch = 3,
    }
    
    /// <summary>
    /// Nine positions laid out row by row in a 3×3 grid: value = 3 × row + column, with rows upper,
    /// center, bottom and columns left, center, right each numbered 0–2. For example CenterRight =
    /// 3 × 1 + 2 = 5 and BottomLeft = 3 × 2 + 0 = 6.
    /// </summary>
    public enum PositionConstants : int {
        
        PositionUpperLeft = 0,
        
        PositionUpperCenter = 1,
        
        PositionUpperRight = 2,
        
        PositionCenterLeft = 3,
        
        PositionCenter = 4,
        
        PositionCenterRight = 5,
        
        PositionBottomLeft = 6,
        
        PositionBottomCenter = 7,
        
        PositionBottomRight = 8,
    }
    
    /// <summary>
    /// ShowCommonDialog is the only bit defined; 0 means no flags.
    /// </summary>
    public enum PrintFlagsConstants : int {
        
        PrintFlagsNone = 0,
        
        PrintFlagsShowCommonDialog = 1,
    }
    
    /// <summary>
    /// Zero is PrintOrientationDefault; Portrait and Landscape are 1 and 2.
    /// </summary>
    public enum PrintOrientationConstants : int {
        
        PrintOrientationDefault = 0,
        
        PrintOrientationPortrait = 1,
        
        PrintOrientationLandscape = 2,
    }
    
    public enum PrintPageOrderConstants : int {
        
        PageOrderAuto = 0,
        
        PageOrderDownThenOver = 1,
        
        PageOrderOverThenDown = 2,
    }
    
    public enum PrintTypeConstants : int {
        
        PrintTypeAll = 0,
        
        PrintTypeCellRange = 1,
        
        PrintTypeCurrentPage = 2,
        
        PrintTypePageRange = 3,
    }
    
    /// <summary>
    /// Both is 3 = Vertical | Horizontal (1 | 2), so (value &amp; ScrollBarTrackVertical) != 0
    /// holds for Vertical and for Both.
    /// </summary>
    public enum ScrollBarTrackConstants : int {
        
        ScrollBarTrackOff = 0,
        
        ScrollBarTrackVertical = 1,
        
        ScrollBarTrackHorizontal = 2,
        
        ScrollBarTrackBoth = 3,
    }
    
    /// <summary>
    /// Direction bits differ from ScrollBarTrackConstants: Horizontal is 1 here but 2 there, and
    /// Vertical 2 here but 1 there. Casting a value from one enum to the other swaps directions;
    /// only 0 and 3 mean the same in both.
    /// </summary>
    public enum ScrollBarsConstants : int {
        
        ScrollBarsNone = 0,
        
        ScrollBarsHorizontal = 1,
        
        ScrollBarsVertical = 2,
        
        ScrollBarsBoth = 3,
    }

	/// <summary>
	/// Each non-zero value is a single bit from 1 to 32, so flags combine with |; for example
	/// PartialMatch | CaseSensitive = 2 | 8 = 10. SortedAscending (16) and SortedDescending (32)
	/// are separate bits, so one value can hold both.
	/// </summary>
	public enum SearchFlagsConstants : int
	{
		SearchFlagsNone = 0,
		SearchFlagsGreaterOrEqual = 1,
		SearchFlagsPartialMatch = 2,
		SearchFlagsValue = 4,
		SearchFlagsCaseSensitive = 8,
		SearchFlagsSortedAscending = 16,
		SearchFlagsSortedDescending = 32,
	}

    /// <summary>
    /// Bit order matches ScrollBarTrackConstants (Vertical 1, Horizontal 2), not
    /// ScrollBarsConstants; Both is 3 = 1 | 2.
    /// </summary>
    public enum ShowScrollTipsConstants : int {
        
        ShowScrollTipsOff = 0,
        
        ShowScrollTipsVertical = 1,
        
        ShowScrollTipsHorizontal = 2,
        
        ShowScrollTipsBoth = 3,
    }
    
    public enum SortByConstants : int {
        
        SortByRow = 0,
        
        SortByCol = 1,
    }
    
    /// <summary>
    /// SortKeyOrderNone is 0, the value an unassigned field holds.
    /// </summary>
    public enum SortKeyOrderConstants : int {
        
        SortKeyOrderNone = 0,
        
        SortKeyOrderAscending = 1,
        
        SortKeyOrderDescending = 2,
    }
    
    /// <summary>
    /// Each FocusOnly value is its plain counterpart plus 2 (Fixed 1 to 3, Floating 2 to 4), not an
    /// OR of bits; 1 | 2 = 3 happens to equal FixedFocusOnly, which does not mean Fixed plus
    /// Floating.
    /// </summary>
    public enum TextTipConstants : int {
        
        TextTipOff = 0,
        
        TextTipFixed = 1,
        
        TextTipFloating = 2,
        
        TextTipFixedFocusOnly = 3,
        
        TextTipFloatingFocusOnly = 4,
    }
    
    /// <summary>
    /// Bottom is 0, so an unassigned field selects bottom alignment.
    /// </summary>
    public enum TypeButtonAlignConstants : int {
        
        TypeButtonAlignBottom = 0,
        
        TypeButtonAlignTop = 1,
        
        TypeButtonAlignLeft = 2,
        
        TypeButtonAlignRight = 3,
    }
    
    public enum TypeButtonTypeConstants : int {
        
        TypeButtonTypeNormal = 0,
        
        TypeButtonTypeTwoState = 1,
    }
    
    public enum TypeCheckTextAlignConstants : int {
        
        TypeCheckTextAlignLeft = 0,
        
        TypeCheckTextAlignRight = 1,
    }
    
    public enum TypeCheckTypeConstants : int {
        
        TypeCheckTypeNormal = 0,
        
        TypeCheckTypeThreeState = 1,
    }
    
    public enum TypeComboAutoSearchConstants : int {
        
        TypeComboBoxAutoSearchNone = 0,
        
        TypeComboBoxAutoSearchSingleChar = 1,
        
        TypeComboBoxAutoSearchMultipleChar = 2,
        
        TypeComboBoxAutoSearchSingleCharGreater = 3,
    }
    
    /// <summary>
    /// Intl is 0, and every numbered member's number equals its value, so an int n from 1 to 16
    /// casts directly to TypeCurrencyNegStyle followed by n.
    /// </summary>
    public enum TypeCurrencyNegStyleConstants : int {
        
        TypeCurrencyNegStyleIntl = 0,
        
        TypeCurrencyNegStyle1 = 1,
        
        TypeCurrencyNegStyle2 = 2,
        
        TypeCurrencyNegStyle3 = 3,
        
        TypeCurrencyNegStyle4 = 4,
        
        TypeCurrencyNegStyle5 = 5,
        
        TypeCurrencyNegStyle6 = 6,
        
        TypeCurrencyNegStyle7 = 7,
        
        TypeCurrencyNegStyle8 = 8,
        
        TypeCurrencyNegStyle9 = 9,
        
        TypeCurrencyNegStyle10 = 10,
        
        TypeCurrencyNegStyle11 = 11,
        
        TypeCurrencyNegStyle12 = 12,
        
        TypeCurrencyNegStyle13 = 13,
        
        TypeCurrencyNegStyle14 = 14,
        
        TypeCurrencyNegStyle15 = 15,
        
        TypeCurrencyNegStyle16 = 16,
    }
    
    /// <summary>
    /// Same pattern as the negative styles: Intl 0, numbered members 1–4 equal to their values.
    /// </summary>
    public enum TypeCurrencyPosStyleConstants : int {
        
        TypeCurrencyPosStyleIntl = 0,
        
        TypeCurrencyPosStyle1 = 1,
        
        TypeCurrencyPosStyle2 = 2,
        
        TypeCurrencyPosStyle3 = 3,
        
        TypeCurrencyPosStyle4 = 4,
    }
    
    /// <summary>
    /// TypeDateFormatDefault is 99, not 0; an unassigned field holds 0, which is
    /// TypeDateFormatDDMONYY.
    /// </summary>
    public enum TypeDateFormatConstants : int {
        
        TypeDateFormatDDMONYY = 0,
        
        TypeDateFormatDDMMYY = 1,
        
        TypeDateFormatMMDDYY = 2,
        
        TypeDateFormatYYMMDD = 3,
        
        TypeDateFormatDefault = 99,
    }
    
    /// <summary>
    /// SetLower is 0 and SetNone is 1, so an unassigned field of this type is SetLower, not
    /// SetNone; assign SetNone explicitly where that is wanted.
    /// </summary>
    public enum TypeEditCharCaseConstants : int {
        
        TypeEditCharCaseSetLower = 0,
        
        TypeEditCharCaseSetNone = 1,
        
        TypeEditCharCaseSetUpper = 2,
    }
    
    public enum TypeEditCharSetConstants : int {
        
        TypeEditCharSetASCII = 0,
        
        TypeEditCharSetAlpha = 1,
        
        TypeEditCharSetAlphanumeric = 2,
        
        TypeEditCharSetNumeric = 3,
    }
    
    /// <summary>
    /// Right is 1 and Center 2, an order unlike PositionConstants' left, center, right columns.
    /// </summary>
    public enum TypeHAlignConstants : int {
        
        TypeHAlignLeft = 0,
        
        TypeHAlignRight = 1,
        
        TypeHAlignCenter = 2,
    }
    
    public enum TypeLeadingZeroConstants : int {
        
        TypeLeadingZeroIntl = 0,
        
        TypeLeadingZeroNo = 1,
        
        TypeLeadingZeroYes = 2,
    }
    
    /// <summary>
    /// Intl is 0, with numbered styles 1–5 equal to their values.
    /// </summary>
    public enum TypeNumberNegStyleConstants : int {
        
        TypeNumberNegStyleIntl = 0,
        
        TypeNumberNegStyle1 = 1,
        
        TypeNumberNegStyle2 = 2,
        
        TypeNumberNegStyle3 = 3,
        
        TypeNumberNegStyle4 = 4,
        
        TypeNumberNegStyle5 = 5,
    }
    
    /// <summary>
    /// Intl is 0, with numbered styles 1–8 equal to their values.
    /// </summary>
    public enum TypePercentNegStyleConstants : int {
        
        TypePercentNegStyleIntl = 0,
        
        TypePercentNegStyle1 = 1,
        
        TypePercentNegStyle2 = 2,
        
        TypePercentNegStyle3 = 3,
        
        TypePercentNegStyle4 = 4,
        
        TypePercentNegStyle5 = 5,
        
        TypePercentNegStyle6 = 6,
        
        TypePercentNegStyle7 = 7,
        
        TypePercentNegStyle8 = 8,
    }
    
    /// <summary>
    /// Order differs from TypeVAlignConstants: here Bottom 0, Center 1, Top 2; there Top 0, Bottom
    /// 1, Center 2. Casting a value between the two changes the alignment, e.g. 0 is Bottom here
    /// but Top there.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(16)))]
    public enum TypeTextAlignVertConstants : int {
        
        TypeTextAlignVertBottom = 0,
        
        TypeTextAlignVertCenter = 1,
        
        TypeTextAlignVertTop = 2,
    }
    
    public enum TypeTextOrientConstants : int {
        
        TypeTextOrientHorizontal = 0,
        
        TypeTextOrientVerticalLTR = 1,
        
        TypeTextOrientDown = 2,
        
        TypeTextOrientUp = 3,
        
        TypeTextOrientInvert = 4,
        
        TypeTextOrientVerticalRTL = 5,
    }
    
    /// <summary>
    /// TypeTime24HourDefault is 2; 0, the value an unassigned field holds, selects the 12-hour
    /// clock.
    /// </summary>
    public enum TypeTime24HourConstants : int {
        
        TypeTime24Hour12HourClock = 0,
        
        TypeTime24Hour24HourClock = 1,
        
        TypeTime24HourDefault = 2,
    }
    
    /// <summary>
    /// See TypeTextAlignVertConstants: the same three names carry different numbers there.
    /// </summary>
    public enum TypeVAlignConstants : int {
        
        TypeVAlignTop = 0,
        
        TypeVAlignBottom = 1,
        
        TypeVAlignCenter = 2,
    }
    
    /// <summary>
    /// UnitTypeNormal is 0; values 1 and 2 are the other two unit choices.
    /// </summary>
    public enum UnitTypeConstants : int {
        
        UnitTypeNormal = 0,
        
        UnitTypeVGABase = 1,
        
        UnitTypeTwips = 2,
    }

	public enum UserColActionConstants : int
	{

		UserColActionDefault = 0,
		UserColActionSort = 1,
		UserColActionSortNoIndicator = 2,
	}

	/// <summary>
	/// UserResizeBoth is 3 = Columns | Rows (1 | 2), so either bit can be tested with &amp;.
	/// </summary>
	public enum UserResizeConstants : int
	{
		UserResizeNone = 0,
		UserResizeColumns = 1,
		UserResizeRows = 2,
		UserResizeBoth = 3,
	}

	/// <summary>
	/// Unlike UserResizeConstants these are three exclusive states, not bits: On | Off = 3 names
	/// nothing here. The same integer means different things in the two enums, e.g. 1 is Columns
	/// there but On here.
	/// </summary>
	public enum UserResizeConstants2 : int
	{
		UserResizeDefault = 0,
		UserResizeOn = 1,
		UserResizeOff = 2,
	}
}
