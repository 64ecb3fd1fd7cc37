#pragma warning disable 1591

namespace FPSpread
{
    using System;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Dispatch interface for SpreadSheet Control
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4096)))]
    [System.Runtime.InteropServices.GuidAttribute("41F841C3-AE16-11D5-8817-0050DA6EF5E5")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public partial interface _DSpreadSheet
    {
        
        /// <summary>
        /// Reads a per-column double for column lCol under DispId 218. lCol is a 32-bit signed
        /// index, so any column number the caller uses must fit in int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        double get_MaxTextColWidth(int lCol);
        
        /// <summary>
        /// Writes p1 as the value for column lCol; p1 is the new value, and the setter returns
        /// nothing, so read it back through get_MaxTextColWidth to see what the control stored.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        void set_MaxTextColWidth(int lCol, double p1);
        
        /// <summary>
        /// Row counterpart of get_MaxTextColWidth under DispId 219, indexed by lRow instead of a
        /// column.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        double get_MaxTextRowHeight(int lRow);
        
        /// <summary>
        /// Writes p1 for row lRow through the same DispId 219 as its getter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        void set_MaxTextRowHeight(int lRow, double p1);
        
        /// <summary>
        /// Reads the double stored for row lRow under DispId 220; to express such a height in
        /// twips, pass it with its row to RowHeightToTwips.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        double get_RowHeight(int lRow);
        
        /// <summary>
        /// Writes p1 as row lRow's value for DispId 220. The getter returns double but
        /// RowHeightToTwips takes a float, so a value passed from one to the other is narrowed:
        /// 12.345678901 becomes about 12.345679.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        void set_RowHeight(int lRow, double p1);

        /// <summary>
        /// Reads the int stored at position nIndex under DispId 221; nIndex is a 16-bit short, so
        /// positions above 32767 cannot be addressed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        int get_SortKey(short nIndex);
        
        /// <summary>
        /// Writes p1 at position nIndex; the ordering for the same position is held separately by
        /// the DispId 222 pair below.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        void set_SortKey(short nIndex, int p1);

        /// <summary>
        /// Returns a SortKeyOrderConstants value for position nIndex. Over IDispatch the enum
        /// travels as its underlying integer, and a C# enum cast does not validate, so a number the
        /// enum does not name still arrives as that raw value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        FPSpread.SortKeyOrderConstants get_SortKeyOrder(short nIndex);
        
        /// <summary>
        /// Writes the order p1 for position nIndex; the enum is sent as its integer with no range
        /// check on the .NET side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        void set_SortKeyOrder(short nIndex, FPSpread.SortKeyOrderConstants p1);

        /// <summary>
        /// Returns a stdole.StdPicture interface pointer for Index, wrapped in a runtime callable
        /// wrapper; a null pointer from the control becomes null here. Call
        /// Marshal.ReleaseComObject when the picture must be released at a known point.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        stdole.StdPicture get_TypeCheckPicture(short Index);
        
        /// <summary>
        /// Passes p1 as a COM interface pointer for Index; passing null sends a null pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        void set_TypeCheckPicture(short Index, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] stdole.StdPicture p1);

        /// <summary>
        /// Registers FunctionName, sent as a BSTR, with a 16-bit ParameterCnt. The bool result is
        /// the control's VARIANT_BOOL converted by the marshaler, zero to false and nonzero to
        /// true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        bool AddCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FunctionName, short ParameterCnt);

        /// <summary>
        /// Extended registration with separate bounds and a 32-bit Flags word; a function taking
        /// one to three arguments would pass MinParamCnt 1 and MaxParamCnt 3.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        bool AddCustomFunctionExt([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FunctionName, short MinParamCnt, short MaxParamCnt, int Flags);

        /// <summary>
        /// Hands back the column and row for parameter Param through Col and Row. Because they are
        /// ref, C# requires both to be assigned before the call, and whatever the control leaves in
        /// them is copied back afterward.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        void CFGetCellParam(short Param, ref int Col, ref int Row);

        /// <summary>
        /// Returns parameter Param as a double directly; CFGetDoubleParamExt also hands back a
        /// second double through a ref argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        double CFGetDoubleParam(short Param);

        /// <summary>
        /// Takes ParamValue by reference as well as returning a double, so one call yields two
        /// doubles; initialize ParamValue first because C# requires ref arguments to be definitely
        /// assigned.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        double CFGetDoubleParamExt(short Param, ref double ParamValue);

        /// <summary>
        /// Returns parameter Param as a 32-bit int, with no ref outputs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        int CFGetLongParam(short Param);

        /// <summary>
        /// Fills Type and Status for parameter Param through 16-bit ref arguments and returns a
        /// bool; ScriptCFGetParamInfo returns the same two outputs as VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        bool CFGetParamInfo(short Param, ref short Type, ref short Status);

        /// <summary>
        /// Hands back a rectangular range for parameter Param as two corners, (Col, Row) and (Col2,
        /// Row2), all through ref ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        void CFGetRangeParam(short Param, ref int Col, ref int Row, ref int Col2, ref int Row2);

        /// <summary>
        /// Returns a BSTR that the marshaler copies into a .NET string and then frees; a null BSTR
        /// becomes a null string, not an empty one, so check for null before using the result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CFGetStringParam(short Param);

        /// <summary>
        /// Sends Var as a VARIANT chosen by its runtime type: a boxed int becomes VT_I4, a double
        /// VT_R8, a string VT_BSTR, a bool VT_BOOL and null VT_EMPTY. Passing 3.5 sends VT_R8,
        /// while 3.5f sends VT_R4, so the literal's type matters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        void CFSetResult([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Var);

        /// <summary>
        /// Returns a BSTR for HeaderNumber, copied into a managed string and freed by the
        /// marshaler.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(234)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ColNumberToLetter(int HeaderNumber);

        /// <summary>
        /// Width goes in as a float and the result comes back through ref Twips as an int. A twip
        /// is 1/1440 inch, or 1/20 point, so a result of 720 means half an inch and 1440 one inch.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(235)]
        void ColWidthToTwips(float Width, ref int Twips);

        /// <summary>
        /// Reports a cell through ref Col and Row; any values the control writes replace the ones
        /// the caller passed in.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(236)]
        void GetBottomRightCell(ref int Col, ref int Row);

        /// <summary>
        /// Reads the flag for one cell by value; SetCellDirtyFlag under DispId 261 writes it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(237)]
        bool GetCellDirtyFlag(int Col, int Row);

        /// <summary>
        /// Maps a point to a cell: x and y go in by value, Col and Row come back by reference. The
        /// outputs come first and the inputs last, the reverse of GetCellPos.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(238)]
        void GetCellFromScreenCoord(ref int Col, ref int Row, int x, int y);

        /// <summary>
        /// Col and Row go in by value, while x, y, Width and Height all come back by reference, so
        /// all four must be assigned before the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(239)]
        bool GetCellPos(int Col, int Row, ref int x, ref int y, ref int Width, ref int Height);

        /// <summary>
        /// Both outputs are by-reference ints; ScriptGetClientArea under DispId 443 returns them as
        /// VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(240)]
        void GetClientArea(ref int Width, ref int Height);

        /// <summary>
        /// Reads a 32-bit value tied to column Col; SetColItemData under DispId 262 stores it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        int GetColItemData(int Col);

        /// <summary>
        /// Same BSTR-in, BSTR-out signature as GetCustomName, but DispId 242 instead of 243, so the
        /// two invoke different members of the control even though their shapes match.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(242)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string QueryCustomName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);

        /// <summary>
        /// Returns the string for Name; SetCustomName under DispId 263 takes a Name and Value pair
        /// of the same BSTR kind.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(243)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCustomName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);

        /// <summary>
        /// Var is an in/out VARIANT: its current value goes in, and whatever VARIANT the control
        /// returns replaces it, so its boxed type can differ after the call. VarType is a 16-bit
        /// value passed alongside.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(244)]
        bool GetDataFillData([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Var, short VarType);

        /// <summary>
        /// Returns a cell through ref Col and Row; ScriptGetFirstValidCell under DispId 444 is the
        /// VARIANT counterpart.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(245)]
        void GetFirstValidCell(ref int Col, ref int Row);

        /// <summary>
        /// Takes no cell argument and returns one int; SetItemData under DispId 265 writes the
        /// matching value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(246)]
        int GetItemData();

        /// <summary>
        /// Returns a bool and fills MaxIterations as a short and MaxChange as a double by
        /// reference; SetIteration takes the same pair plus a bool, all by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(247)]
        bool GetIteration(ref short MaxIterations, ref double MaxChange);

        /// <summary>
        /// Same ref Col and Row shape as GetFirstValidCell, under its own DispId 248.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(248)]
        void GetLastValidCell(ref int Col, ref int Row);

        /// <summary>
        /// Takes one int by value and returns one; both are 32-bit, the same width as the row and
        /// column indices used throughout.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(249)]
        int GetMultiSelItem(int SelPrev);

        /// <summary>
        /// Returns a 16-bit value; SetRefStyle takes the same short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(250)]
        short GetRefStyle();

        /// <summary>
        /// Row counterpart of GetColItemData; SetRowItemData under DispId 268 writes it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(251)]
        int GetRowItemData(int Row);

        /// <summary>
        /// Var is an in/out VARIANT for the cell at Col, Row. After the call test its runtime type,
        /// for example with is string or is double, before casting, because the VARIANT type is
        /// chosen by the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(252)]
        bool GetText(int Col, int Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Var);

        /// <summary>
        /// Takes a single cell and returns the control's VARIANT_BOOL as a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(253)]
        bool IsCellSelected(int Col, int Row);

        /// <summary>
        /// Formula crosses as a BSTR; a null string goes as a null BSTR rather than an empty one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(254)]
        bool IsFormulaValid([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Formula);

        /// <summary>
        /// Partial is a third input alongside the cell; bools here without a MarshalAs cross as
        /// VARIANT_BOOL, so true is sent as -1 and false as 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(255)]
        bool IsVisible(int Col, int Row, bool Partial);

        /// <summary>
        /// FileName crosses as a BSTR, so any Unicode path string can be passed; the bool is the
        /// control's result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(256)]
        bool LoadFromFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// Same BSTR file argument as LoadFromFile but a separate DispId, 257.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(257)]
        bool LoadTabFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// Row and Height go in and Twips comes out by reference. At 1440 twips per inch, a Twips
        /// result of 288 is 0.2 inch.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(258)]
        void RowHeightToTwips(int Row, float Height, ref int Twips);

        /// <summary>
        /// Takes only the file name; SaveTabFileU under DispId 505 has the identical signature and
        /// is a distinct member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(259)]
        bool SaveTabFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// DataOnly is a VARIANT_BOOL second argument after the same BSTR file name form as
        /// LoadFromFile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(260)]
        bool SaveToFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, bool DataOnly);

        /// <summary>
        /// Writes the flag for Col, Row; Dirty is sent as VARIANT_BOOL, -1 for true and 0 for
        /// false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(261)]
        bool SetCellDirtyFlag(int Col, int Row, bool Dirty);

        /// <summary>
        /// Stores a 32-bit Value for column Col; GetColItemData reads it back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(262)]
        void SetColItemData(int Col, int Value);

        /// <summary>
        /// Both Name and Value cross as BSTRs; GetCustomName and QueryCustomName take the same kind
        /// of Name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(263)]
        bool SetCustomName([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);

        /// <summary>
        /// Var goes in as a by-value VARIANT; unlike GetDataFillData it is not passed by reference,
        /// so the marshaler copies nothing back into the caller's object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(264)]
        bool SetDataFillData([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Var);

        /// <summary>
        /// One 32-bit value with no cell argument; GetItemData reads it back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(265)]
        void SetItemData(int Value);

        /// <summary>
        /// MaxIterations is a short, so a larger int needs a checked conversion in C# to avoid
        /// wraparound: unchecked((short)40000) is -25536.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(266)]
        void SetIteration(bool Iteration, short MaxIterations, double MaxChange);

        /// <summary>
        /// Takes the same 16-bit value that GetRefStyle returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(267)]
        void SetRefStyle(short RefStyle);

        /// <summary>
        /// Row counterpart of SetColItemData, storing a 32-bit Value for row Row.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(268)]
        void SetRowItemData(int Row, int Value);

        /// <summary>
        /// Var goes in as a by-value VARIANT. A boxed double 2.5 is sent as VT_R8 and the string
        /// "2.5" as VT_BSTR, so the control receives different VARIANT types for what looks like
        /// the same value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(269)]
        void SetText(int Col, int Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Var);

        /// <summary>
        /// Reverse shape of ColWidthToTwips: an int Twips goes in, and a float ColWidth comes out
        /// by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(270)]
        void TwipsToColWidth(int Twips, ref float ColWidth);

        /// <summary>
        /// Reverse shape of RowHeightToTwips, again with the row passed first and the float result
        /// by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(271)]
        void TwipsToRowHeight(int Row, int Twips, ref float RowHeight);

        /// <summary>
        /// Action selects the entry; fShift, fCtrl and Key come back by reference, with Key a
        /// 16-bit code and both flags bools.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(292)]
        bool GetActionKey(short Action, ref bool fShift, ref bool fCtrl, ref short Key);

        /// <summary>
        /// Sends the same four values GetActionKey returns, now by value, with the two flags as
        /// VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(293)]
        bool SetActionKey(short Action, bool fShift, bool fCtrl, short Key);

        /// <summary>
        /// The four colors come back as ints by reference. An OLE color packs red in the low byte,
        /// so pure red is 0x000000FF = 255 and pure blue 0x00FF0000 = 16711680.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(294)]
        bool GetOddEvenRowColor(ref int clrBackOdd, ref int clrForeOdd, ref int clrBackEven, ref int clrForeEven);

        /// <summary>
        /// Takes the four colors as ints; System.Drawing.ColorTranslator.ToOle yields this int
        /// form, for example 255 for Color.Red.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(295)]
        bool SetOddEvenRowColor(int clrBackOdd, int clrForeOdd, int clrBackEven, int clrForeEven);

        /// <summary>
        /// Value comes back by reference as a double for the cell at Col, Row, alongside the bool
        /// result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(296)]
        bool GetFloat(int Col, int Row, ref double Value);

        /// <summary>
        /// Writes a double to one cell; SetText sends other VARIANT types.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(297)]
        bool SetFloat(int Col, int Row, double Value);

        /// <summary>
        /// Value comes back by reference as a 32-bit int for the cell at Col, Row.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(298)]
        bool GetInteger(int Col, int Row, ref int Value);

        /// <summary>
        /// Writes a 32-bit int to the cell at Col, Row.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(299)]
        bool SetInteger(int Col, int Row, int Value);

        /// <summary>
        /// Six BSTRs in a fixed order: ShortDays, LongDays, ShortMonths, LongMonths, OkText,
        /// CancelText. Arguments are positional over IDispatch, so swapping two of them still
        /// compiles and sends each string to the other slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(300)]
        void SetCalText([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ShortDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LongDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ShortMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LongMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OkText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CancelText);

        /// <summary>
        /// FontName is an in/out BSTR and the other five outputs are typed refs; all six must be
        /// assigned before the call, and FontName is replaced by the returned string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        bool GetTextTipAppearance([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FontName, ref short FontSize, ref bool FontBold, ref bool FontItalic, ref int BackColor, ref int ForeColor);

        /// <summary>
        /// Takes the same six values GetTextTipAppearance returns, by value, with the two colors as
        /// ints in OLE color form.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(302)]
        bool SetTextTipAppearance([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FontName, short FontSize, bool FontBold, bool FontItalic, int BackColor, int ForeColor);

        /// <summary>
        /// FileName and LogFile are separate BSTR paths, and AppendFlag is a VARIANT_BOOL between
        /// them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(303)]
        bool ExportToHTML([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, bool AppendFlag, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Same arguments as ExportToHTML, preceded by the range corners (Col, Row) and (Col2,
        /// Row2).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(304)]
        bool ExportRangeToHTML(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, bool AppendFlag, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// ColLeft and RowTop give the top-left cell, followed by VarArray as a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(305)]
        bool GetArray(int ColLeft, int RowTop, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object VarArray);

        /// <summary>
        /// Sends VarArray as a VARIANT; a C# object[,] becomes a two-dimensional SAFEARRAY of
        /// VARIANTs, placed from the top-left cell ColLeft, RowTop.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(306)]
        bool SetArray(int ColLeft, int RowTop, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object VarArray);

        /// <summary>
        /// Returns a 16-bit code for FileName rather than a bool, so callers compare the number
        /// instead of testing it as true or false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(307)]
        short IsExcelFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// ListCount and WorkbookHandle come back by reference as shorts; the WorkbookHandle
        /// obtained here is the value ImportExcelSheet takes as its first argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(308)]
        bool GetExcelSheetList([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object VarArray, ref short ListCount, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFileName, ref short WorkbookHandle, bool Replace);

        /// <summary>
        /// WorkbookHandle is the short from GetExcelSheetList; Sheet is a by-value VARIANT, so a
        /// string name goes as VT_BSTR and an int index as VT_I4.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(309)]
        bool ImportExcelSheet(short WorkbookHandle, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object Sheet);

        /// <summary>
        /// Three BSTRs in order: the file name, the sheet name and the log file name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(310)]
        bool ExportToExcel([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SheetName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFileName);

        /// <summary>
        /// FuncName is an in/out BSTR: its current value is sent and replaced by the returned
        /// string, while PrevFuncName is an input only.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(311)]
        bool EnumCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PrevFuncName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FuncName);

        /// <summary>
        /// MinArgs, MaxArgs and Flags mirror the AddCustomFunctionExt inputs and come back by
        /// reference, two shorts and an int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(312)]
        bool GetCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FuncName, ref short MinArgs, ref short MaxArgs, ref int Flags);

        /// <summary>
        /// Takes only the function name, as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(313)]
        bool RemoveCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FuncName);

        /// <summary>
        /// Single-cell call with a bool result; ReCalc under DispId 478 takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(314)]
        bool ReCalcCell(int Col, int Row);

        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(316)]
        void OLEDrag();

        /// <summary>
        /// Column-indexed enum property under DispId 322; as with the other enums here, integer
        /// values the enum does not name still arrive unchecked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(322)]
        FPSpread.ColUserSortIndicatorConstants get_ColUserSortIndicator(int lCol);
        
        /// <summary>
        /// Writes p1 for column lCol through the same DispId 322.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(322)]
        void set_ColUserSortIndicator(int lCol, FPSpread.ColUserSortIndicatorConstants p1);

        /// <summary>
        /// Parameterless query returning a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(323)]
        bool IsFetchCellNote();

        /// <summary>
        /// Root and Collection are strings sent alongside FileName and LogFile, and Flags goes as
        /// its enum's integer value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(324)]
        bool ExportToXML([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Range form of ExportToXML, with the two corner cells first and the rest of the arguments
        /// unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(325)]
        bool ExportRangeToXML(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Buff is an in/out BSTR that the marshaler replaces with the returned string; unlike
        /// ExportToXML, no file name is taken.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(326)]
        bool ExportToXMLBuffer([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Buff, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Range form of ExportToXMLBuffer with the same in/out Buff.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(327)]
        bool ExportRangeToXMLBuffer(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string Buff, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// hDC is a handle carried as a 32-bit int under the stdole OLE_HANDLE alias; Left, Top,
        /// Right and Bottom form a rectangle, and Page is a 16-bit number.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(328)]
        bool OwnerPrintDraw([System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")] int hDC, int Left, int Top, int Right, int Bottom, short Page);
        
        /// <summary>
        /// Same device and rectangle arguments as OwnerPrintDraw, with PageCount returned by
        /// reference as a short, the same width as OwnerPrintDraw's Page.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(329)]
        bool OwnerPrintPageCount([System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")] int hDC, int Left, int Top, int Right, int Bottom, ref short PageCount);

        /// <summary>
        /// Range export taking three delimiter strings, CellDelim, ColDelim and RowDelim, each sent
        /// as a BSTR, plus an ExportRangeToTextFileConstants flags value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(331)]
        bool ExportRangeToTextFile(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CellDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RowDelim, FPSpread.ExportRangeToTextFileConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Whole-sheet form of ExportRangeToTextFile; its Flags use ExportToTextFileConstants, a
        /// different enum type from the range form, so a value of one needs an explicit cast to be
        /// passed as the other.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(332)]
        bool ExportToTextFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CellDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RowDelim, FPSpread.ExportToTextFileConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Takes the same three delimiter strings as the text exports, with its own
        /// LoadTextFileConstants flags.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(333)]
        bool LoadTextFile([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CellDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RowDelim, FPSpread.LoadTextFileConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Same six BSTRs in the same order as SetCalText, but DispId 334 instead of 300.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(334)]
        void SetCalTextOverride([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ShortDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LongDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ShortMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LongMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string OkText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CancelText);

        /// <summary>
        /// Six in/out BSTRs, each followed by a ref short; all twelve must be assigned before the
        /// call, and each string is replaced by the returned BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(335)]
        void GetCalTextOverride([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string ShortDays, ref short LenShortDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string LongDays, ref short LenLongDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string ShortMonths, ref short LenShortMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string LongMonths, ref short LenLongMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string OkText, ref short LenOkText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string CancelText, ref short LenCancelText);

        /// <summary>
        /// VARIANT form of CFGetCellParam: Col and Row are ref object, so the caller can pass any
        /// object (null sends VT_EMPTY) and reads the boxed value left afterward, whose type the
        /// control chooses.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(435)]
        void ScriptCFGetCellParam(short Param, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row);

        /// <summary>
        /// ParamValue is a ref VARIANT here instead of a ref double; the return value is still a
        /// plain double.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(436)]
        double ScriptCFGetDoubleParamExt(short Param, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ParamValue);

        /// <summary>
        /// Type and Status arrive as boxed values in ref objects instead of ref shorts. Use
        /// Convert.ToInt16 rather than a direct (short) cast, because unboxing throws if the boxed
        /// type is not exactly short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(437)]
        bool ScriptCFGetParamInfo(short Param, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Type, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Status);

        /// <summary>
        /// Four ref VARIANTs for the two range corners, in place of CFGetRangeParam's ref ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(438)]
        void ScriptCFGetRangeParam(short Param, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row2);

        /// <summary>
        /// Twips comes back in a VARIANT; convert it with Convert.ToInt32 for the same unboxing
        /// reason as in ScriptCFGetParamInfo.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(439)]
        void ScriptColWidthToTwips(float Width, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Twips);

        /// <summary>
        /// VARIANT counterpart of GetBottomRightCell, with Col and Row as ref objects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(440)]
        void ScriptGetBottomRightCell([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row);

        /// <summary>
        /// VARIANT counterpart of GetCellFromScreenCoord; x and y stay plain ints by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(441)]
        void ScriptGetCellFromScreenCoord([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row, int x, int y);

        /// <summary>
        /// Four ref VARIANT outputs for the cell's position and size, while Col and Row stay typed
        /// inputs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(442)]
        bool ScriptGetCellPos(int Col, int Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object x, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object y, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Width, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Height);

        /// <summary>
        /// Width and Height come back as ref VARIANTs instead of ref ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(443)]
        void ScriptGetClientArea([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Width, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Height);

        /// <summary>
        /// VARIANT counterpart of GetFirstValidCell.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(444)]
        void ScriptGetFirstValidCell([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row);

        /// <summary>
        /// MaxIterations and MaxChange come back in VARIANTs instead of a short and a double.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(445)]
        bool ScriptGetIteration([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object MaxIterations, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object MaxChange);

        /// <summary>
        /// VARIANT counterpart of GetLastValidCell.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(446)]
        void ScriptGetLastValidCell([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Col, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Row);

        /// <summary>
        /// Twips comes back in a VARIANT; Row and Height are still typed inputs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(447)]
        void ScriptRowHeightToTwips(int Row, float Height, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Twips);

        /// <summary>
        /// ColWidth comes back in a VARIANT rather than a ref float.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(448)]
        void ScriptTwipsToColWidth(int Twips, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ColWidth);

        /// <summary>
        /// RowHeight comes back in a VARIANT, with Row and Twips still typed inputs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(449)]
        void ScriptTwipsToRowHeight(int Row, int Twips, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object RowHeight);

        /// <summary>
        /// fShift, fCtrl and Key come back as VARIANTs; a VT_BOOL result unboxes to a .NET bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(450)]
        bool ScriptGetActionKey(short Action, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object fShift, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object fCtrl, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Key);
        
        /// <summary>
        /// The four colors come back in VARIANTs instead of ref ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(451)]
        bool ScriptGetOddEvenRowColor([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object clrBackOdd, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object clrForeOdd, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object clrBackEven, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object clrForeEven);

        /// <summary>
        /// Value comes back in a VARIANT instead of a ref double.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(452)]
        bool ScriptGetFloat(int Col, int Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);

        /// <summary>
        /// Value comes back in a VARIANT instead of a ref int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(453)]
        bool ScriptGetInteger(int Col, int Row, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Value);

        /// <summary>
        /// All six text-tip values come back as ref VARIANTs, including FontName, which here is a
        /// ref object rather than an in/out BSTR and so is read as a boxed value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(454)]
        bool ScriptGetTextTipAppearance([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object FontName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object FontSize, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object FontBold, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object FontItalic, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object BackColor, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ForeColor);

        /// <summary>
        /// Only ListCount and WorkbookHandle become VARIANTs; FileName, LogFileName, VarArray and
        /// Replace keep their shapes from GetExcelSheetList.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(455)]
        bool ScriptGetExcelSheetList([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object VarArray, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ListCount, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object WorkbookHandle, bool Replace);

        /// <summary>
        /// FuncName moves to a ref VARIANT, while PrevFuncName stays a BSTR input.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(456)]
        bool ScriptEnumCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string PrevFuncName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object FuncName);

        /// <summary>
        /// MinArgs, MaxArgs and Flags come back as ref VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(457)]
        bool ScriptGetCustomFunction([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FuncName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object MinArgs, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object MaxArgs, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Flags);

        /// <summary>
        /// Buff is a ref VARIANT here instead of a ref BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(458)]
        bool ScriptExportToXMLBuffer([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Buff, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Range form with Buff as a ref VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(459)]
        bool ScriptExportRangeToXMLBuffer(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Root, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Collection, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Buff, FPSpread.ExportToXMLConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);

        /// <summary>
        /// Returns int where OwnerPrintPageCount returns bool, and PageCount is a ref VARIANT, so
        /// code moved from OwnerPrintPageCount must not test the result as a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(460)]
        int ScriptOwnerPrintPageCount([System.Runtime.InteropServices.ComAliasName("stdole.OLE_HANDLE")] int hDC, int Left, int Top, int Right, int Bottom, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object PageCount);

        /// <summary>
        /// All twelve GetCalTextOverride outputs as ref VARIANTs, in the same interleaved
        /// string-then-length order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(461)]
        void ScriptGetCalTextOverride([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ShortDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenShortDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LongDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenLongDays, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object ShortMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenShortMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LongMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenLongMonths, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object OkText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenOkText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object CancelText, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object LenCancelText);


        /// <summary>
        /// Flags is an optional ref VARIANT. From C# it may be omitted, and the runtime then passes
        /// Type.Missing, which goes over IDispatch as the VT_ERROR "parameter not found" value, so
        /// the control sees no argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(462)]
        void PrintSheet([System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Flags);

        /// <summary>
        /// Four corner ints, all by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(463)]
        void AddSelection(int lCol, int lRow, int lCol2, int lRow2);

        /// <summary>
        /// bDataOnly is a VARIANT_BOOL after the four range corners.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(464)]
        void ClearRange(int lCol, int lRow, int lCol2, int lRow2, bool bDataOnly);

        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(465)]
        void ClearSelection();

        /// <summary>
        /// ClipboardCopy, ClipboardCut and ClipboardPaste take no arguments and return nothing, so
        /// success cannot be read from the call itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(466)]
        void ClipboardCopy();

        /// <summary>
        /// Parameterless like ClipboardCopy, under DispId 467.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(467)]
        void ClipboardCut();

        /// <summary>
        /// Parameterless like ClipboardCopy, under DispId 468.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(468)]
        void ClipboardPaste();

        /// <summary>
        /// Source range as two corners, then a destination cell as lColDest and lRowDest.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(469)]
        void CopyRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest);

        /// <summary>
        /// A starting column followed by a count; deleting columns 5 through 7 is DeleteCols(5, 3).
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(470)]
        void DeleteCols(int lCol, int lNumCols);

        /// <summary>
        /// Same start-and-count form as DeleteCols.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(471)]
        void DeleteRows(int lRow, int lNumRows);

        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(472)]
        void DataSave();

        /// <summary>
        /// nIndex is a short selector; the color and style come back by reference as VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(473)]
        void GetCellBorder(int lCol, int lRow, short nIndex, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pcrColor, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pnStyle);

        /// <summary>
        /// lIndex picks one selection and its corners come back in four ref VARIANTs; AddSelection
        /// and SetSelection take the same four values as plain ints.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(474)]
        void GetSelection(int lIndex, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object plCol, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object plRow, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object plCol2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object plRow2);

        /// <summary>
        /// Start column and count, as in DeleteCols.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(475)]
        void InsertCols(int lCol, int lNumCols);

        /// <summary>
        /// Start row and count, as in DeleteRows.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(476)]
        void InsertRows(int lRow, int lNumRows);

        /// <summary>
        /// Same argument layout as CopyRange and SwapRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(477)]
        void MoveRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest);
        
        /// <summary>
        /// Parameterless counterpart of ReCalcCell.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(478)]
        void ReCalc();

        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(479)]
        void Reset();

        /// <summary>
        /// One cell, column first and then row.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(480)]
        void SetActiveCell(int lCol, int lRow);

        /// <summary>
        /// crColor is a uint under the OLE_COLOR alias, while other colors here are ints, so reuse
        /// an int color with unchecked((uint)value). Pure green in this packing is 0x0000FF00 =
        /// 65280.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(481)]
        void SetCellBorder(int lCol, int lRow, int lCol2, int lRow2, short nIndex, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_COLOR")] uint crColor, FPSpread.CellBorderStyleConstants nStyle);

        /// <summary>
        /// Same four ints as AddSelection, but DispId 482.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(482)]
        void SetSelection(int lCol, int lRow, int lCol2, int lRow2);

        /// <summary>
        /// nPosition is a PositionConstants enum sent as its integer value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(483)]
        void ShowCell(int lCol, int lRow, FPSpread.PositionConstants nPosition);

        /// <summary>
        /// SortKeys and SortKeyOrders are optional ref VARIANTs, and omitted ones arrive as the
        /// "parameter not found" VARIANT. When given, an int[] goes as a SAFEARRAY of VT_I4
        /// elements.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(484)]
        bool Sort(int lCol, int lRow, int lCol2, int lRow2, FPSpread.SortByConstants nSortBy, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object SortKeys, [System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object SortKeyOrders);

        /// <summary>
        /// Same argument layout as CopyRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(485)]
        void SwapRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest);

        /// <summary>
        /// One cell by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(486)]
        void TypeComboBoxClear(int lCol, int lRow);

        /// <summary>
        /// nIndex is a 16-bit position after the cell.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(487)]
        void TypeComboBoxRemoveItem(int lCol, int lRow, short nIndex);

        /// <summary>
        /// No arguments and no result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(488)]
        void VirtualRefresh();
        /// <summary>
        /// Anchor cell, then a column count and a row count, with a bool result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(490)]
        bool AddCellSpan(int lCol, int lRow, int lNumCols, int lNumRows);

        /// <summary>
        /// Returns a GetCellSpanConstants value and fills the anchor and size through four ref
        /// VARIANTs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(491)]
        FPSpread.GetCellSpanConstants GetCellSpan(int lCol, int lRow, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pvColAnchor, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pvRowAnchor, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pvNumCols, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pvNumRows);

        /// <summary>
        /// One cell by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(492)]
        void RemoveCellSpan(int lCol, int lRow);

        /// <summary>
        /// ColID goes as a BSTR, and an int column comes back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(493)]
        int GetColFromID([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColID);

        /// <summary>
        /// Three ints: first and last column, then the destination column; unlike CopyRange, no
        /// rows are given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(494)]
        void CopyColRange(int lCol, int lCol2, int lColDest);

        /// <summary>
        /// Row form of CopyColRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(495)]
        void CopyRowRange(int lRow, int lRow2, int lRowDest);

        /// <summary>
        /// Same three-int column layout as CopyColRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(496)]
        void MoveColRange(int lCol, int lCol2, int lColDest);

        /// <summary>
        /// Row form of MoveColRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(497)]
        void MoveRowRange(int lRow, int lRow2, int lRowDest);

        /// <summary>
        /// Same three-int column layout as CopyColRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(498)]
        void SwapColRange(int lCol, int lCol2, int lColDest);

        /// <summary>
        /// Row form of SwapColRange.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(499)]
        void SwapRowRange(int lRow, int lRow2, int lRowDest);

        /// <summary>
        /// Row bounds come first, then Text as a BSTR and a SearchFlagsConstants value; the int
        /// result is returned directly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(500)]
        int SearchCol(int lCol, int lRowStart, int lRowEnd, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text, FPSpread.SearchFlagsConstants SearchFlags);

        /// <summary>
        /// Row counterpart of SearchCol, with column bounds instead of row bounds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(501)]
        int SearchRow(int lRow, int lColStart, int lColEnd, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text, FPSpread.SearchFlagsConstants SearchFlags);
        
        /// <summary>
        /// Reads a bool for one EVENTENABLEDConstants value under DispId 502.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(502)]
        bool get_EventEnabled(FPSpread.EVENTENABLEDConstants Event);
        
        /// <summary>
        /// Writes p1 for Event through the same DispId 502.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(502)]
        void set_EventEnabled(FPSpread.EVENTENABLEDConstants Event, bool p1);
        
        /// <summary>
        /// Signature identical to ExportRangeToTextFile, but DispId 503.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(503)]
        bool ExportRangeToTextFileU(int Col, int Row, int Col2, int Row2, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CellDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RowDelim, FPSpread.ExportRangeToTextFileConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);
        
        /// <summary>
        /// Identical to ExportToTextFile except for DispId 504.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(504)]
        bool ExportToTextFileU([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string CellDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string ColDelim, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string RowDelim, FPSpread.ExportToTextFileConstants Flags, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string LogFile);
        
        /// <summary>
        /// Identical to SaveTabFile except for DispId 505.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(505)]
        bool SaveTabFileU([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// -550 is the standard DISPID_REFRESH reserved for a control's Refresh member, so this
        /// uses the stock dispatch ID and not one from the control's own numbering.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-550)]
        void Refresh();
        
        /// <summary>
        /// -552 is the standard DISPID_ABOUTBOX reserved for a control's AboutBox member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        void AboutBox();
    }
}
