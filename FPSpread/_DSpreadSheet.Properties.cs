/*
 * Declares the property surface of a COM dispatch interface for a spreadsheet control. Each
 * property pairs a getter and a setter under a DispId, and a late-bound call through IDispatch
 * reaches the server property by that number, not by its name. The members hold no logic: values
 * pass straight through COM marshaling, where strings travel as BSTRs, bools as VARIANT_BOOLs and
 * enums as their integer values. The negative ids are the standard OLE stock property ids, while
 * the positive ids belong to the control and jump from 111 to 148, from 185 to 355 and from 380 to
 * 489. Column width is the one indexed value, exposed as a get/set method pair keyed by column.
 */
namespace FPSpread
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Properties of the SpreadSheet dispatch interface that AxvaSpread reads and writes through
    /// ocx. Each DispId is the one on the matching AxvaSpread property. Colours travel as OLE_COLOR
    /// (uint), the font as StdFont and the picture as StdPicture, as the wrapper converts them.
    /// </summary>
    public partial interface _DSpreadSheet
    {
        
        /// <summary>
        /// The DispId is what IDispatch::Invoke receives, so editing the number here silently
        /// routes every read and write of this property to whichever server property owns the new
        /// number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(34)]
        int DataRowCnt { get; set; }
        
        /// <summary>
        /// Typed as another dispatch interface of this namespace rather than a plain value, so
        /// assigning it passes a COM interface pointer to the server instead of copying data.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(35)]
        FPSpread._DSpreadCursor DataSource { get; set; }
        
        /// <summary>
        /// A C# bool on a COM interface marshals by default as VARIANT_BOOL, so true crosses as -1
        /// and false as 0; this holds for every bool property here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(36)]
        bool DAutoCellTypes { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(37)]
        bool DAutoFill { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        bool DAutoHeadings { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(39)]
        bool DAutoSave { get; set; }
        
        /// <summary>
        /// Enum-typed properties cross COM as their underlying integer. C# lets any integer be cast
        /// to the enum, so an undefined value such as (DAutoSizeColsConstants)99 is still sent
        /// unchanged; no range check happens on this side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        FPSpread.DAutoSizeColsConstants DAutoSizeCols { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        int DestCol { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        int DestRow { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(43)]
        bool DInformActiveRowChange { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(44)]
        bool DisplayColHeaders { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(45)]
        bool DisplayRowHeaders { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(46)]
        FPSpread.EditEnterActionConstants EditEnterAction { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(47)]
        bool EditMode { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(48)]
        bool EditModePermanent { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(49)]
        bool EditModeReplace { get; set; }
        
        /// <summary>
        /// A 16-bit short, so values outside -32768 to 32767 cannot be assigned without an explicit
        /// narrowing cast in the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(50)]
        short FileNum { get; set; }
        
        /// <summary>
        /// Though named as characters, this and the next two properties are typed as short. A C#
        /// char therefore needs an explicit cast before assignment: for example, (short)',' gives
        /// 44.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(51)]
        short FloatDefCurrencyChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(52)]
        short FloatDefDecimalChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(53)]
        short FloatDefSepChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(54)]
        string Formula { get; set; }
        
        /// <summary>
        /// OLE_COLOR packs a colour as 0x00BBGGRR, so pure red is 0x000000FF and pure blue is
        /// 0x00FF0000. When the high byte is 0x80, the low bits instead hold a system colour index.
        /// System.Drawing.ColorTranslator.ToOle produces this format from a Color.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(55)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint GrayAreaBackColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(56)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint GridColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(57)]
        bool GridShowHoriz { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(58)]
        bool GridShowVert { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(59)]
        bool GridSolid { get; set; }
        
        /// <summary>
        /// Carried as a 32-bit int, so an IntPtr handle needs an explicit conversion, such as
        /// ToInt32, before assignment.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(60)]
        int hDCPrinter { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(61)]
        short InterfaceDesigner { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(62)]
        bool IsBlockSelected { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(63)]
        int LeftCol { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(64)]
        bool Lock { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(65)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint LockBackColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(66)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint LockForeColor { get; set; }
        
        /// <summary>
        /// This property and MaxRows are plain 32-bit ints, with no unsigned type or bound declared
        /// here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(67)]
        int MaxCols { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(68)]
        int MaxRows { get; set; }
        
        /// <summary>
        /// The maximum text cell sizes travel as doubles, unlike the int row and column counts
        /// above.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(69)]
        double MaxTextCellHeight { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(70)]
        double MaxTextCellWidth { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(71)]
        bool MoveActiveOnFocus { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(72)]
        int MultiSelCount { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(73)]
        int MultiSelIndex { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(74)]
        bool NoBeep { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(75)]
        bool NoBorder { get; set; }
        
        /// <summary>
        /// This property takes one member of OperationModeConstants, marshaled as its integer
        /// value, as with the other enum properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(76)]
        FPSpread.OperationModeConstants OperationMode { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(77)]
        FPSpread.PositionConstants Position { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(78)]
        string PrintAbortMsg { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(79)]
        bool PrintBorder { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(80)]
        bool PrintColHeaders { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(81)]
        bool PrintColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(82)]
        string PrintFooter { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(83)]
        bool PrintGrid { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(84)]
        string PrintHeader { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(85)]
        string PrintJobName { get; set; }
        
        /// <summary>
        /// All four print margins travel as 32-bit ints, while the print page bounds below are
        /// shorts.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(86)]
        int PrintMarginBottom { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(87)]
        int PrintMarginLeft { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(88)]
        int PrintMarginRight { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(89)]
        int PrintMarginTop { get; set; }
        
        /// <summary>
        /// PrintPageEnd and PrintPageStart are shorts, so a page number above 32767 cannot be
        /// expressed through them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(90)]
        short PrintPageEnd { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(91)]
        short PrintPageStart { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(92)]
        bool PrintRowHeaders { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(93)]
        bool PrintShadows { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(94)]
        FPSpread.PrintTypeConstants PrintType { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(95)]
        bool PrintUseDataMax { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(96)]
        bool ProcessTab { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(97)]
        bool Protect { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(98)]
        bool ReDraw { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(99)]
        bool RestrictCols { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(100)]
        bool RestrictRows { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(101)]
        bool RetainSelBlock { get; set; }
        
        /// <summary>
        /// Row and Row2 are declared as an independent pair of ints. Nothing in this interface ties
        /// one to the other, so any ordering between them is left to the server.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(102)]
        int Row { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(103)]
        int Row2 { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(104)]
        FPSpread.HeaderDisplayConstants RowHeaderDisplay { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(105)]
        bool RowHidden { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(106)]
        bool RowPageBreak { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(107)]
        int RowsFrozen { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(108)]
        bool ScrollBarExtMode { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(109)]
        bool ScrollBarMaxAlign { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(110)]
        FPSpread.ScrollBarsConstants ScrollBars { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(111)]
        bool ScrollBarShowMax { get; set; }
        
        /// <summary>
        /// The DispIds jump here from 111 to 148. A new member therefore cannot take the next free
        /// number by counting; its id has to match the server's type library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(148)]
        string TypeComboBoxList { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(149)]
        string TypeComboBoxString { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(150)]
        bool TypeDateCentury { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(151)]
        FPSpread.TypeDateFormatConstants TypeDateFormat { get; set; }
        
        /// <summary>
        /// Date limits travel as strings, whereas the float and integer limits further down use
        /// double and int. Each min/max pair thus needs a conversion matching its own type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(152)]
        string TypeDateMax { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(153)]
        string TypeDateMin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(154)]
        short TypeDateSeparator { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(155)]
        FPSpread.TypeEditCharCaseConstants TypeEditCharCase { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(156)]
        FPSpread.TypeEditCharSetConstants TypeEditCharSet { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(157)]
        int TypeEditLen { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(158)]
        bool TypeEditMultiLine { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(159)]
        bool TypeEditPassword { get; set; }
        
        /// <summary>
        /// Like the FloatDef characters above, this property and TypeFloatDecimalChar and
        /// TypeFloatSepChar are shorts. Assign them through a cast from char, for example
        /// (short)'.' gives 46.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(160)]
        short TypeFloatCurrencyChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(161)]
        short TypeFloatDecimalChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(162)]
        short TypeFloatDecimalPlaces { get; set; }
        
        /// <summary>
        /// TypeFloatMax and TypeFloatMin are separate doubles. This interface does nothing to keep
        /// min at or below max.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(163)]
        double TypeFloatMax { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(164)]
        double TypeFloatMin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(165)]
        bool TypeFloatMoney { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(166)]
        bool TypeFloatSeparator { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(167)]
        short TypeFloatSepChar { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(168)]
        FPSpread.TypeHAlignConstants TypeHAlign { get; set; }
        
        /// <summary>
        /// The integer limits and the spin increment are 32-bit ints, so they cover -2147483648 to
        /// 2147483647.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(169)]
        int TypeIntegerMax { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(170)]
        int TypeIntegerMin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(171)]
        int TypeIntegerSpinInc { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(172)]
        bool TypeIntegerSpinWrap { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(173)]
        int TypeOwnerDrawStyle { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(174)]
        string TypePicDefaultText { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(175)]
        string TypePicMask { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(176)]
        bool TypePictCenter { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(177)]
        bool TypePictMaintainScale { get; set; }
        
        /// <summary>
        /// Takes a stdole.StdPicture COM object. Assigning passes a reference to that object across
        /// the interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(178)]
        stdole.StdPicture TypePictPicture { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(179)]
        bool TypePictStretch { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(180)]
        bool TypeSpin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(181)]
        FPSpread.TypeTextAlignVertConstants TypeTextAlignVert { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(182)]
        bool TypeTextPrefix { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(183)]
        bool TypeTextShadow { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(184)]
        bool TypeTextShadowIn { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(185)]
        bool TypeTextWordWrap { get; set; }
        
        /// <summary>
        /// The ids jump again here, from 185 to 355, for the currency, number and percent settings.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(355)]
        short TypeCurrencyDecPlaces { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(356)]
        FPSpread.TypeCurrencyNegStyleConstants TypeCurrencyNegStyle { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(357)]
        FPSpread.TypeCurrencyPosStyleConstants TypeCurrencyPosStyle { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(358)]
        bool TypeCurrencyShowSep { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(359)]
        bool TypeCurrencyShowSymbol { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(360)]
        double TypeNumberMin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(361)]
        double TypeNumberMax { get; set; }
        
        /// <summary>
        /// TypeNumberDecimal and TypeNumberSeparator are strings, whereas the float decimal and
        /// separator settings above are shorts. Code moving a value between the two groups has to
        /// convert between string and numeric code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(362)]
        string TypeNumberDecimal { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(363)]
        string TypeNumberSeparator { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(364)]
        FPSpread.TypeLeadingZeroConstants TypeNumberLeadingZero { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(365)]
        short TypeNumberDecPlaces { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(366)]
        FPSpread.TypeNumberNegStyleConstants TypeNumberNegStyle { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(367)]
        bool TypeNumberShowSep { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(368)]
        double TypePercentMin { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(369)]
        double TypePercentMax { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(370)]
        string TypePercentDecimal { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(371)]
        short TypePercentDecPlaces { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(372)]
        FPSpread.TypePercentNegStyleConstants TypePercentNegStyle { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(373)]
        FPSpread.TypeTextOrientConstants TypeTextOrient { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(374)]
        string CellTag { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(375)]
        bool AllowEditOverflow { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(376)]
        FPSpread.HeaderDisplayConstants ColHeadersAutoText { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(377)]
        bool ColHeadersShow { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(378)]
        FPSpread.HeaderDisplayConstants RowHeadersAutoText { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(379)]
        bool RowHeadersShow { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(380)]
        FPSpread.TypeLeadingZeroConstants TypePercentLeadingZero { get; set; }
        
        /// <summary>
        /// The id jumps from 380 to 489, a gap that rules out deriving it from its neighbours.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(489)]
        int SelectionCount { get; set; }
        
        /// <summary>
        /// The negative ids from here on are the standard OLE stock property ids: -501 is
        /// BackColor, -504 BorderStyle, -512 Font, -513 ForeColor, -514 Enabled, -515 hWnd and -517
        /// Text. Containers that know the stock ids reach these properties by number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint BackColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(-504)]
        FPSpread.BorderStyleConstants BorderStyle { get; set; }
        
        /// <summary>
        /// A stdole.StdFont COM object, passed by reference, as with the picture property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        stdole.StdFont Font { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(-513)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_COLOR")]
        uint ForeColor { get; set; }
        
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        bool Enabled { get; set; }
        
        /// <summary>
        /// The window handle is carried as a 32-bit int, like hDCPrinter above.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-515)]
        int hWnd { get; set; }
        
        /// <summary>
        /// Uses the stock Text id -517 and marshals as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-517)]
        string Text { get; set; }
        
        /// <summary>
        /// Indexed column width, read and written by column. The wrapper's get_ColWidth and
        /// set_ColWidth give no DispId, so none is set here; take it from the type library.
        /// </summary>
        double get_ColWidth(int lCol);
        
        /// <summary>
        /// C# cannot declare a named property that takes an argument, so the column-width property
        /// is written as this getter/setter pair. lCol selects the column, and p1 is the new width
        /// as a double, matching the value get_ColWidth returns.
        /// </summary>
        void set_ColWidth(int lCol, double p1);
    }
}
