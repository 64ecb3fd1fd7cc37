/*
 * Exposes the spreadsheet-grid operations of a hosted ActiveX control as public virtual methods on
 * the AxvaSpread AxHost subclass, so a subclass can override any of them. Each method first checks
 * the shared ocx field, and if it is null it throws AxHost.InvalidActiveXStateException with the
 * method's own name and ActiveXInvokeKind.MethodInvoke. Otherwise the arguments go straight to the
 * ocx member of the same name, and the result comes back unchanged apart from explicit double
 * casts and conversions between System.Drawing.Image and stdole.StdPicture. ref parameters pass
 * the caller's variables through, so values the control writes end up in them.
 */
namespace AxFPSpread {
    using System.Drawing;
    using System.Windows.Forms;
    
    
    public partial class AxvaSpread : AxHost {

        /// <summary>
        /// Same conversion as RowHeightToTwips, but twips is a ref object rather than a ref int, so
        /// the caller gets back whatever object the control stores in it and must cast it. A twip
        /// is 1/1440 inch.
        /// </summary>
        public virtual void ScriptRowHeightToTwips(int row, float height, ref object twips) {
            // Every method in this class starts with this guard. While ocx is null nothing reaches
            // the control, and the exception names this method and MethodInvoke so the failing
            // call can be identified.
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ScriptRowHeightToTwips", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The three arguments are forwarded in their original order. twips is passed by ref,
            // so the control's write goes straight into the caller's variable.
            this.ocx.ScriptRowHeightToTwips(row, height, ref twips);
        }

        /// <summary>
        /// Object-typed form of TwipsToColWidth: colWidth is a ref object here rather than a ref
        /// float.
        /// </summary>
        public virtual void ScriptTwipsToColWidth(int twips, ref object colWidth) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ScriptTwipsToColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ScriptTwipsToColWidth(twips, ref colWidth);
        }

        /// <summary>
        /// dataOnly is forwarded untouched. The bool returned is exactly the control's own result,
        /// and the wrapper does not check it or retry.
        /// </summary>
        public virtual bool SaveToFile(string fileName, bool dataOnly) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SaveToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SaveToFile(fileName, dataOnly);
            return returnValue;
        }

        /// <summary>
        /// Writes the per-cell flag that GetCellDirtyFlag reads for the same col and row, and
        /// returns the control's bool unchanged.
        /// </summary>
        public virtual bool SetCellDirtyFlag(int col, int row, bool dirty) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetCellDirtyFlag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetCellDirtyFlag(col, row, dirty);
            return returnValue;
        }

        /// <summary>
        /// Stores one int against a column index. GetColItemData reads it back with the same col
        /// argument.
        /// </summary>
        public virtual void SetColItemData(int col, int value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetColItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetColItemData(col, value);
        }

        /// <summary>
        /// Counterpart of GetCustomName and QueryCustomName, which take the same name string. Both
        /// strings are passed on as given, including null or empty values.
        /// </summary>
        public virtual bool SetCustomName(string name, string value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetCustomName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetCustomName(name, value);
            return returnValue;
        }

        /// <summary>
        /// var is passed by value here, while GetDataFillData takes it by ref together with a
        /// varType. Data goes in with this call and comes out through the other one.
        /// </summary>
        public virtual bool SetDataFillData(object var) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetDataFillData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetDataFillData(var);
            return returnValue;
        }

        /// <summary>
        /// Unlike SetColItemData and SetRowItemData, this takes no index, so the int is not tied to
        /// any col or row argument. GetItemData likewise takes none.
        /// </summary>
        public virtual void SetItemData(int value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetItemData(value);
        }

        /// <summary>
        /// All three settings go over in one call. GetIteration returns maxIterations and maxChange
        /// through ref parameters, with the control's bool as its return value.
        /// </summary>
        public virtual void SetIteration(bool iteration, short maxIterations, double maxChange) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetIteration", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetIteration(iteration, maxIterations, maxChange);
        }

        /// <summary>
        /// The short is forwarded without any range check. GetRefStyle returns the same short type.
        /// </summary>
        public virtual void SetRefStyle(short refStyle) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetRefStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetRefStyle(refStyle);
        }

        /// <summary>
        /// Row counterpart of SetColItemData. GetRowItemData reads the int back by row.
        /// </summary>
        public virtual void SetRowItemData(int row, int value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetRowItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetRowItemData(row, value);
        }

        /// <summary>
        /// Returns void, so unlike SetFloat and SetInteger the caller gets no bool from the
        /// control. var is handed over as object, whatever its runtime type.
        /// </summary>
        public virtual void SetText(int col, int row, object var) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetText(col, row, var);
        }

        /// <summary>
        /// colWidth is a ref float that the control fills. ColWidthToTwips does the opposite
        /// conversion, with its twips as a ref int.
        /// </summary>
        public virtual void TwipsToColWidth(int twips, ref float colWidth) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TwipsToColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TwipsToColWidth(twips, ref colWidth);
        }

        /// <summary>
        /// Unlike TwipsToColWidth this also takes a row, so the same twips value may convert
        /// differently from row to row. RowHeightToTwips is its inverse.
        /// </summary>
        public virtual void TwipsToRowHeight(int row, int twips, ref float rowHeight) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("TwipsToRowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TwipsToRowHeight(row, twips, ref rowHeight);
        }

        /// <summary>
        /// Reads the key binding for action into three caller variables: the two modifier flags and
        /// the key code. The control's bool is returned unchanged.
        /// </summary>
        public virtual bool GetActionKey(short action, ref bool fShift, ref bool fCtrl, ref short key) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetActionKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetActionKey(action, ref fShift, ref fCtrl, ref key);
            return returnValue;
        }

        /// <summary>
        /// Same argument shape as GetActionKey, but by value, so a binding read there can be
        /// written back here.
        /// </summary>
        public virtual bool SetActionKey(short action, bool fShift, bool fCtrl, short key) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetActionKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetActionKey(action, fShift, fCtrl, key);
            return returnValue;
        }

        /// <summary>
        /// The four colours travel as ints through ref parameters, in the order odd back, odd fore,
        /// even back, even fore. SetOddEvenRowColor takes them by value in the same order.
        /// </summary>
        public virtual bool GetOddEvenRowColor(ref int clrBackOdd, ref int clrForeOdd, ref int clrBackEven, ref int clrForeEven) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetOddEvenRowColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetOddEvenRowColor(ref clrBackOdd, ref clrForeOdd, ref clrBackEven, ref clrForeEven);
            return returnValue;
        }

        /// <summary>
        /// Mirror of GetOddEvenRowColor. The ints go to the control as they are, with no conversion
        /// to or from System.Drawing.Color.
        /// </summary>
        public virtual bool SetOddEvenRowColor(int clrBackOdd, int clrForeOdd, int clrBackEven, int clrForeEven) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetOddEvenRowColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetOddEvenRowColor(clrBackOdd, clrForeOdd, clrBackEven, clrForeEven);
            return returnValue;
        }

        /// <summary>
        /// value is written by the control. The returned bool is the control's and is not checked,
        /// so the caller decides what to do with value when it is false.
        /// </summary>
        public virtual bool GetFloat(int col, int row, ref double value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFloat", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetFloat(col, row, ref value);
            return returnValue;
        }

        /// <summary>
        /// Double counterpart of GetFloat, addressed by the same col and row pair.
        /// </summary>
        public virtual bool SetFloat(int col, int row, double value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetFloat", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetFloat(col, row, value);
            return returnValue;
        }

        /// <summary>
        /// Integer form of GetFloat: the control writes the cell's int into value and returns its
        /// own bool.
        /// </summary>
        public virtual bool GetInteger(int col, int row, ref int value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetInteger", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetInteger(col, row, ref value);
            return returnValue;
        }

        /// <summary>
        /// Writes an int into the cell at col and row and returns the control's bool.
        /// </summary>
        public virtual bool SetInteger(int col, int row, int value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetInteger", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetInteger(col, row, value);
            return returnValue;
        }

        /// <summary>
        /// The six strings are forwarded in this fixed order. Because each is a single string, any
        /// list inside it must already be in whatever form the control expects.
        /// </summary>
        public virtual void SetCalText(string shortDays, string longDays, string shortMonths, string longMonths, string okText, string cancelText) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetCalText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetCalText(shortDays, longDays, shortMonths, longMonths, okText, cancelText);
        }

        /// <summary>
        /// Fills six caller variables in one call. SetTextTipAppearance takes the same six values
        /// by value in the same order, so a read-modify-write round trip is possible.
        /// </summary>
        public virtual bool GetTextTipAppearance(ref string fontName, ref short fontSize, ref bool fontBold, ref bool fontItalic, ref int backColor, ref int foreColor) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetTextTipAppearance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetTextTipAppearance(ref fontName, ref fontSize, ref fontBold, ref fontItalic, ref backColor, ref foreColor);
            return returnValue;
        }

        /// <summary>
        /// Mirror of GetTextTipAppearance. Colours are ints and fontSize is a short, with no
        /// conversion in the wrapper.
        /// </summary>
        public virtual bool SetTextTipAppearance(string fontName, short fontSize, bool fontBold, bool fontItalic, int backColor, int foreColor) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetTextTipAppearance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetTextTipAppearance(fontName, fontSize, fontBold, fontItalic, backColor, foreColor);
            return returnValue;
        }

        /// <summary>
        /// fileName, appendFlag and logFile go through unchanged, and the control's bool is the
        /// result.
        /// </summary>
        public virtual bool ExportToHTML(string fileName, bool appendFlag, string logFile) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ExportToHTML", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.ExportToHTML(fileName, appendFlag, logFile);
            return returnValue;
        }

        /// <summary>
        /// Range form of ExportToHTML. col and row are one corner and col2 and row2 the other,
        /// followed by the same three arguments ExportToHTML takes.
        /// </summary>
        public virtual bool ExportRangeToHTML(int col, int row, int col2, int row2, string fileName, bool appendFlag, string logFile) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ExportRangeToHTML", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.ExportRangeToHTML(col, row, col2, row2, fileName, appendFlag, logFile);
            return returnValue;
        }

        /// <summary>
        /// varArray is not a ref parameter, unlike GetText's var. The wrapper passes the caller's
        /// object once and returns only the control's bool.
        /// </summary>
        public virtual bool GetArray(int colLeft, int rowTop, object varArray) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetArray", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetArray(colLeft, rowTop, varArray);
            return returnValue;
        }

        /// <summary>
        /// Same argument shape as GetArray: colLeft and rowTop give the top-left cell and varArray
        /// is passed by value.
        /// </summary>
        public virtual bool SetArray(int colLeft, int rowTop, object varArray) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetArray", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SetArray(colLeft, rowTop, varArray);
            return returnValue;
        }

        /// <summary>
        /// Returns a short rather than a bool, so the caller must compare the number itself instead
        /// of testing true or false.
        /// </summary>
        public virtual short IsExcelFile(string fileName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("IsExcelFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short returnValue =  this.ocx.IsExcelFile(fileName);
            return returnValue;
        }

        /// <summary>
        /// Mixes by-value and ref arguments. varArray is handed over by value, while listCount and
        /// workbookHandle are caller variables the control writes. The workbookHandle written here
        /// is a short, the same type ImportExcelSheet takes first.
        /// </summary>
        public virtual bool GetExcelSheetList(string fileName, object varArray, ref short listCount, string logFileName, ref short workbookHandle, bool replace) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetExcelSheetList", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetExcelSheetList(fileName, varArray, ref listCount, logFileName, ref workbookHandle, replace);
            return returnValue;
        }

        /// <summary>
        /// workbookHandle is a short and sheet is an untyped object. Both are forwarded without
        /// checks.
        /// </summary>
        public virtual bool ImportExcelSheet(short workbookHandle, object sheet) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ImportExcelSheet", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.ImportExcelSheet(workbookHandle, sheet);
            return returnValue;
        }

        /// <summary>
        /// All three strings are passed through unchanged, and the control's bool is the result.
        /// </summary>
        public virtual bool ExportToExcel(string fileName, string sheetName, string logFileName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ExportToExcel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.ExportToExcel(fileName, sheetName, logFileName);
            return returnValue;
        }

        /// <summary>
        /// funcName is written by the control, and its string type matches prevFuncName, so a
        /// caller can feed one result into the next call. The bool returned is the control's.
        /// </summary>
        public virtual bool EnumCustomFunction(string prevFuncName, ref string funcName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("EnumCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.EnumCustomFunction(prevFuncName, ref funcName);
            return returnValue;
        }

        /// <summary>
        /// Returns a value and also writes paramValue by ref, so the caller receives two doubles
        /// from one call.
        /// </summary>
        public virtual double CFGetDoubleParamExt(short param, ref double paramValue) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetDoubleParamExt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The explicit cast fixes the wrapper's return type as double whatever numeric type
            // the control reports.
            double returnValue =  ((double)(this.ocx.CFGetDoubleParamExt(param, ref paramValue)));
            return returnValue;
        }

        /// <summary>
        /// Reads the parameter at index param as an int. There is no range check on param.
        /// </summary>
        public virtual int CFGetLongParam(short param) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetLongParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.CFGetLongParam(param);
            return returnValue;
        }

        /// <summary>
        /// Writes type and status into the caller's shorts and returns the control's bool.
        /// </summary>
        public virtual bool CFGetParamInfo(short param, ref short type, ref short status) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetParamInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.CFGetParamInfo(param, ref type, ref status);
            return returnValue;
        }

        /// <summary>
        /// Returns void and delivers the range only through four ref ints: col and row, then col2
        /// and row2.
        /// </summary>
        public virtual void CFGetRangeParam(short param, ref int col, ref int row, ref int col2, ref int row2) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetRangeParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CFGetRangeParam(param, ref col, ref row, ref col2, ref row2);
        }

        /// <summary>
        /// String counterpart of CFGetLongParam, indexed by the same short param.
        /// </summary>
        public virtual string CFGetStringParam(short param) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetStringParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue =  this.ocx.CFGetStringParam(param);
            return returnValue;
        }

        /// <summary>
        /// Hands any object to the control as the result. No success value comes back.
        /// </summary>
        public virtual void CFSetResult(object var) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFSetResult", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CFSetResult(var);
        }

        /// <summary>
        /// The int goes over unchanged and the control's string is returned as is.
        /// </summary>
        public virtual string ColNumberToLetter(int headerNumber) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ColNumberToLetter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue =  this.ocx.ColNumberToLetter(headerNumber);
            return returnValue;
        }

        /// <summary>
        /// width is a float in and twips is a ref int out. TwipsToColWidth goes the other way.
        /// </summary>
        public virtual void ColWidthToTwips(float width, ref int twips) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ColWidthToTwips", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ColWidthToTwips(width, ref twips);
        }

        /// <summary>
        /// col and row are outputs only. Whatever the caller puts in them is passed to the control
        /// and may be overwritten.
        /// </summary>
        public virtual void GetBottomRightCell(ref int col, ref int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetBottomRightCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetBottomRightCell(ref col, ref row);
        }

        /// <summary>
        /// Reads the flag SetCellDirtyFlag writes for the same col and row.
        /// </summary>
        public virtual bool GetCellDirtyFlag(int col, int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetCellDirtyFlag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetCellDirtyFlag(col, row);
            return returnValue;
        }

        /// <summary>
        /// The order is unusual: the ref outputs col and row come first, and the inputs x and y
        /// come last.
        /// </summary>
        public virtual void GetCellFromScreenCoord(ref int col, ref int row, int x, int y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetCellFromScreenCoord", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCellFromScreenCoord(ref col, ref row, x, y);
        }

        /// <summary>
        /// Writes four ints describing the cell at col and row into caller variables and returns
        /// the control's bool.
        /// </summary>
        public virtual bool GetCellPos(int col, int row, ref int x, ref int y, ref int width, ref int height) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetCellPos", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetCellPos(col, row, ref x, ref y, ref width, ref height);
            return returnValue;
        }

        /// <summary>
        /// width and height are both outputs written by the control.
        /// </summary>
        public virtual void GetClientArea(ref int width, ref int height) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetClientArea", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetClientArea(ref width, ref height);
        }

        /// <summary>
        /// Returns the int stored by SetColItemData for col.
        /// </summary>
        public virtual int GetColItemData(int col) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetColItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.GetColItemData(col);
            return returnValue;
        }

        /// <summary>
        /// Same signature as GetCustomName, a string in and a string out, but a separate call on
        /// the control.
        /// </summary>
        public virtual string QueryCustomName(string name) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("QueryCustomName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue =  this.ocx.QueryCustomName(name);
            return returnValue;
        }

        /// <summary>
        /// Reads what SetCustomName stored under name.
        /// </summary>
        public virtual string GetCustomName(string name) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetCustomName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue =  this.ocx.GetCustomName(name);
            return returnValue;
        }

        /// <summary>
        /// var is a ref object filled by the control, and varType is a short chosen by the caller.
        /// </summary>
        public virtual bool GetDataFillData(ref object var, short varType) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetDataFillData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetDataFillData(ref var, varType);
            return returnValue;
        }

        /// <summary>
        /// Writes a cell position into col and row. GetLastValidCell has the same shape.
        /// </summary>
        public virtual void GetFirstValidCell(ref int col, ref int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFirstValidCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetFirstValidCell(ref col, ref row);
        }

        /// <summary>
        /// Takes no index, matching SetItemData.
        /// </summary>
        public virtual int GetItemData() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.GetItemData();
            return returnValue;
        }

        /// <summary>
        /// Counterpart of SetIteration. The two limits come back by ref and the bool is the
        /// control's return.
        /// </summary>
        public virtual bool GetIteration(ref short maxIterations, ref double maxChange) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetIteration", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetIteration(ref maxIterations, ref maxChange);
            return returnValue;
        }

        /// <summary>
        /// Same shape as GetFirstValidCell.
        /// </summary>
        public virtual void GetLastValidCell(ref int col, ref int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetLastValidCell", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetLastValidCell(ref col, ref row);
        }

        /// <summary>
        /// Takes an int and returns an int of the same type, so the result can be passed back as
        /// selPrev on the next call.
        /// </summary>
        public virtual int GetMultiSelItem(int selPrev) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetMultiSelItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.GetMultiSelItem(selPrev);
            return returnValue;
        }

        /// <summary>
        /// Reads the short that SetRefStyle writes.
        /// </summary>
        public virtual short GetRefStyle() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetRefStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            short returnValue =  this.ocx.GetRefStyle();
            return returnValue;
        }

        /// <summary>
        /// Returns the int stored by SetRowItemData for row.
        /// </summary>
        public virtual int GetRowItemData(int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetRowItemData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.GetRowItemData(row);
            return returnValue;
        }

        /// <summary>
        /// var is a ref object, so the cell value arrives boxed with whatever runtime type the
        /// control chose. The bool is the control's result.
        /// </summary>
        public virtual bool GetText(int col, int row, ref object var) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.GetText(col, row, ref var);
            return returnValue;
        }

        /// <summary>
        /// Plain query forwarded with col and row.
        /// </summary>
        public virtual bool IsCellSelected(int col, int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("IsCellSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.IsCellSelected(col, row);
            return returnValue;
        }

        /// <summary>
        /// Passes the formula string as is and returns the control's bool.
        /// </summary>
        public virtual bool IsFormulaValid(string formula) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("IsFormulaValid", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.IsFormulaValid(formula);
            return returnValue;
        }

        /// <summary>
        /// partial is forwarded, so the same cell can give different answers depending on that
        /// flag.
        /// </summary>
        public virtual bool IsVisible(int col, int row, bool partial) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("IsVisible", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.IsVisible(col, row, partial);
            return returnValue;
        }

        /// <summary>
        /// The control's bool is the only outcome reported.
        /// </summary>
        public virtual bool LoadFromFile(string fileName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("LoadFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.LoadFromFile(fileName);
            return returnValue;
        }

        /// <summary>
        /// Same shape as LoadFromFile, but a different control call.
        /// </summary>
        public virtual bool LoadTabFile(string fileName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("LoadTabFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.LoadTabFile(fileName);
            return returnValue;
        }

        /// <summary>
        /// Inverse of TwipsToRowHeight. height is a float in, twips is a ref int out, and row is
        /// included as in that method.
        /// </summary>
        public virtual void RowHeightToTwips(int row, float height, ref int twips) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("RowHeightToTwips", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RowHeightToTwips(row, height, ref twips);
        }

        /// <summary>
        /// Same single-string shape as LoadTabFile.
        /// </summary>
        public virtual bool SaveTabFile(string fileName) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SaveTabFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.SaveTabFile(fileName);
            return returnValue;
        }

        /// <summary>
        /// C# has no named properties with parameters, so the column-indexed width is reached
        /// through this get_/set_ pair. lCol selects the column.
        /// </summary>
        public virtual double get_ColWidth(int lCol) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_ColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The explicit cast fixes the return type as double, as in the other get_ accessors
            // here.
            double returnValue =  ((double)(this.ocx.get_ColWidth(lCol)));
            return returnValue;
        }

        /// <summary>
        /// param0 is the new width for column lCol, as a double.
        /// </summary>
        public virtual void set_ColWidth(int lCol, double param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_ColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_ColWidth(lCol, param0);
        }

        /// <summary>
        /// Per-column value read by column index, paired with set_MaxTextColWidth.
        /// </summary>
        public virtual double get_MaxTextColWidth(int lCol) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_MaxTextColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double returnValue =  ((double)(this.ocx.get_MaxTextColWidth(lCol)));
            return returnValue;
        }

        /// <summary>
        /// Writes the per-column double for lCol.
        /// </summary>
        public virtual void set_MaxTextColWidth(int lCol, double param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_MaxTextColWidth", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_MaxTextColWidth(lCol, param0);
        }

        /// <summary>
        /// Row form of get_MaxTextColWidth, indexed by lRow.
        /// </summary>
        public virtual double get_MaxTextRowHeight(int lRow) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_MaxTextRowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double returnValue =  ((double)(this.ocx.get_MaxTextRowHeight(lRow)));
            return returnValue;
        }

        /// <summary>
        /// Writes the per-row double for lRow.
        /// </summary>
        public virtual void set_MaxTextRowHeight(int lRow, double param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_MaxTextRowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_MaxTextRowHeight(lRow, param0);
        }

        /// <summary>
        /// Row counterpart of get_ColWidth.
        /// </summary>
        public virtual double get_RowHeight(int lRow) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_RowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double returnValue =  ((double)(this.ocx.get_RowHeight(lRow)));
            return returnValue;
        }

        /// <summary>
        /// param0 is the new height for row lRow.
        /// </summary>
        public virtual void set_RowHeight(int lRow, double param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_RowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_RowHeight(lRow, param0);
        }

        /// <summary>
        /// nIndex is a short selecting one sort key slot, and the slot holds an int.
        /// </summary>
        public virtual int get_SortKey(short nIndex) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_SortKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int returnValue =  this.ocx.get_SortKey(nIndex);
            return returnValue;
        }

        /// <summary>
        /// Writes the int for slot nIndex. get_SortKeyOrder and set_SortKeyOrder use the same short
        /// index.
        /// </summary>
        public virtual void set_SortKey(short nIndex, int param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_SortKey", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_SortKey(nIndex, param0);
        }

        /// <summary>
        /// Returns the control's enum value of type FPSpread.SortKeyOrderConstants directly, with
        /// no mapping.
        /// </summary>
        public virtual FPSpread.SortKeyOrderConstants get_SortKeyOrder(short nIndex) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_SortKeyOrder", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            FPSpread.SortKeyOrderConstants returnValue =  this.ocx.get_SortKeyOrder(nIndex);
            return returnValue;
        }

        /// <summary>
        /// The enum value goes to the control unchanged.
        /// </summary>
        public virtual void set_SortKeyOrder(short nIndex, FPSpread.SortKeyOrderConstants param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_SortKeyOrder", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.set_SortKeyOrder(nIndex, param0);
        }

        /// <summary>
        /// The control returns a stdole.StdPicture, which is converted to a System.Drawing.Image
        /// before it reaches the caller.
        /// </summary>
        public virtual System.Drawing.Image get_TypeCheckPicture(short index) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_TypeCheckPicture", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            stdole.StdPicture returnValue_cast =  this.ocx.get_TypeCheckPicture(index);
            // AxHost.GetPictureFromIPicture does the conversion from the COM picture, and the cast
            // fixes the return type as Image.
            return (System.Drawing.Image)AxHost.GetPictureFromIPicture(returnValue_cast);
        }

        /// <summary>
        /// Reverse path of get_TypeCheckPicture: the caller's Image must become a COM picture
        /// before the control can take it.
        /// </summary>
        public virtual void set_TypeCheckPicture(short index, System.Drawing.Image param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("set_TypeCheckPicture", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // AxHost.GetIPictureFromPicture converts the Image, and the result is cast to
            // stdole.StdPicture to match the control's parameter type.
            stdole.StdPicture param0_cast =  (stdole.StdPicture)AxHost.GetIPictureFromPicture(param0);
            this.ocx.set_TypeCheckPicture(index, param0_cast);
        }
        
        /// <summary>
        /// Registers a name with a single fixed parameter count. AddCustomFunctionExt takes a
        /// minimum, a maximum and flags instead.
        /// </summary>
        public virtual bool AddCustomFunction(string functionName, short parameterCnt) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.AddCustomFunction(functionName, parameterCnt);
            return returnValue;
        }
        
        /// <summary>
        /// minParamCnt and maxParamCnt are forwarded without checking that min is not above max,
        /// and flags is an int passed as is.
        /// </summary>
        public virtual bool AddCustomFunctionExt(string functionName, short minParamCnt, short maxParamCnt, int flags) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AddCustomFunctionExt", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue =  this.ocx.AddCustomFunctionExt(functionName, minParamCnt, maxParamCnt, flags);
            return returnValue;
        }
        
        /// <summary>
        /// Cell form of CFGetRangeParam. It writes one col and row pair into caller variables and
        /// returns nothing.
        /// </summary>
        public virtual void CFGetCellParam(short param, ref int col, ref int row) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CFGetCellParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CFGetCellParam(param, ref col, ref row);
        }
    }
}
