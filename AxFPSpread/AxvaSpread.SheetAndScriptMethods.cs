/*
 * Forwards sheet, range, selection, clipboard, export, print and script-helper calls from a
 * Windows Forms AxHost wrapper to the spreadsheet object held in the ocx field. Every public
 * method is virtual and first throws InvalidActiveXStateException, naming itself and MethodInvoke,
 * when ocx is null. Otherwise it passes its arguments to the ocx member of the same name and
 * returns that member's result, if any. No method keeps state of its own, so the only ordering
 * rule is that ocx must be set before any call. Values a caller receives through ref parameters
 * are whatever the ocx call writes into them. The parameterless PrintSheet is the single method
 * that does not call ocx directly: it looks the member up by reflection and passes Missing.Value.
 */
using System;
using System.Windows.Forms;
using FPSpread;

namespace AxFPSpread
{
    /// <summary>
    /// This class contains only the Adapter implementation for the vaSpread Control.
    /// </summary>
    public partial class AxvaSpread : AxHost
    {
        /// <summary>
        /// Passes lRow, lRow2 and lRowDest through as given. There is no ordering of lRow against
        /// lRow2 and no bounds check at this level, so any validation rests with ocx.
        /// </summary>
        public virtual void SwapRowRange(int lRow, int lRow2, int lRowDest)
        {
            // This guard is repeated in every method. Its first argument is the calling method's
            // own name, so the exception says which call was made while ocx was null, and in that
            // case nothing reaches ocx.
            if (ocx == null)
                throw new InvalidActiveXStateException("SwapRowRange", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.SwapRowRange(lRow, lRow2, lRowDest);
        }

        /// <summary>
        /// Returns the ocx result unchanged as an int. The wrapper does not interpret it, so
        /// whatever value ocx uses for a search without a match reaches the caller as is.
        /// </summary>
        public virtual int SearchCol(int lCol, int lRowStart, int lRowEnd, string text, SearchFlagsConstants searchFlags)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("SearchCol", AxHost.ActiveXInvokeKind.MethodInvoke);

            // The local exists only to be returned; no conversion or check happens between the
            // call and the return.
            int _retVal = ocx.SearchCol(lCol, lRowStart, lRowEnd, text, searchFlags);
            return _retVal;
        }

        /// <summary>
        /// Same shape as SearchCol with rows and columns exchanged: lColStart and lColEnd take the
        /// places of lRowStart and lRowEnd, and the int result is again returned untouched.
        /// </summary>
        public virtual int SearchRow(int lRow, int lColStart, int lColEnd, string text, SearchFlagsConstants searchFlags)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("SearchRow", AxHost.ActiveXInvokeKind.MethodInvoke);

            int _retVal = ocx.SearchRow(lRow, lColStart, lColEnd, text, searchFlags);
            return _retVal;
        }

        /// <summary>
        /// The @ prefix lets the C# keyword event serve as a parameter name. Because C# cannot
        /// declare a named property with an index argument, the read side is exposed as this get_
        /// method, keyed by an EVENTENABLEDConstants value.
        /// </summary>
        public virtual bool get_EventEnabled(EVENTENABLEDConstants @event)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("get_EventEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.get_EventEnabled(@event);
            return _retVal;
        }

        public virtual void set_EventEnabled(EVENTENABLEDConstants @event, bool param0)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("set_EventEnabled", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.set_EventEnabled(@event, param0);
        }

        /// <summary>
        /// Takes exactly the same arguments as ExportRangeToTextFile, but forwards to
        /// ocx.ExportRangeToTextFileU instead. Callers choose between the two only by method name,
        /// and the bool from ocx is returned unchanged.
        /// </summary>
        public virtual bool ExportRangeToTextFileU(int col, int row, int col2, int row2, string fileName, string cellDelim, string colDelim, string rowDelim, ExportRangeToTextFileConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportRangeToTextFileU", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportRangeToTextFileU(col, row, col2, row2, fileName, cellDelim, colDelim, rowDelim, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Whole-sheet counterpart of ExportRangeToTextFileU without the four corner coordinates.
        /// It pairs with ExportToTextFile in the same way, with identical arguments but a different
        /// ocx member.
        /// </summary>
        public virtual bool ExportToTextFileU(string fileName, string cellDelim, string colDelim, string rowDelim, ExportToTextFileConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportToTextFileU", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportToTextFileU(fileName, cellDelim, colDelim, rowDelim, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Takes only a file name; the bool from ocx is passed back as the outcome, and no file
        /// handling happens in this wrapper.
        /// </summary>
        public virtual bool SaveTabFileU(string fileName)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("SaveTabFileU", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.SaveTabFileU(fileName);
            return _retVal;
        }

        /// <summary>
        /// Declared virtual without override, so it hides Control.Refresh instead of overriding it.
        /// A call through a Control reference runs the base Windows Forms method, while a call
        /// through an AxvaSpread reference reaches ocx.Refresh.
        /// </summary>
        public virtual void Refresh()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.Refresh();
        }

        /// <summary>
        /// Parameterless pass-through; like the other void methods, it reports nothing back beyond
        /// any exception.
        /// </summary>
        public virtual void AboutBox()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.AboutBox();
        }

        /// <summary>
        /// rowHeight is a ref object, so the converted value comes back boxed, and the caller must
        /// check or convert its runtime type before using it as a number.
        /// </summary>
        public virtual void ScriptTwipsToRowHeight(int row, int twips, ref object rowHeight)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptTwipsToRowHeight", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptTwipsToRowHeight(row, twips, ref rowHeight);
        }

        /// <summary>
        /// action is input only. The bool return plus fShift, fCtrl and key make four outputs, the
        /// last three written into the caller's variables by the ocx call.
        /// </summary>
        public virtual bool ScriptGetActionKey(short action, ref object fShift, ref object fCtrl, ref object key)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetActionKey", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetActionKey(action, ref fShift, ref fCtrl, ref key);
            return _retVal;
        }

        /// <summary>
        /// All four arguments are outputs passed by ref. After the call, the caller reads the
        /// odd-row and even-row back and fore colors from them, each typed only as object.
        /// </summary>
        public virtual bool ScriptGetOddEvenRowColor(ref object clrBackOdd, ref object clrForeOdd, ref object clrBackEven, ref object clrForeEven)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetOddEvenRowColor", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetOddEvenRowColor(ref clrBackOdd, ref clrForeOdd, ref clrBackEven, ref clrForeEven);
            return _retVal;
        }

        /// <summary>
        /// col and row pick the cell. value receives what ocx writes for it as an object, and the
        /// bool return is forwarded unchanged.
        /// </summary>
        public virtual bool ScriptGetFloat(int col, int row, ref object value)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetFloat", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetFloat(col, row, ref value);
            return _retVal;
        }

        /// <summary>
        /// Same argument shape as ScriptGetFloat; only the ocx member called differs, so the boxed
        /// value in value must likewise be converted by the caller.
        /// </summary>
        public virtual bool ScriptGetInteger(int col, int row, ref object value)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetInteger", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetInteger(col, row, ref value);
            return _retVal;
        }

        /// <summary>
        /// Six outputs, all ref object, cover font name, size, bold, italic and the two colors.
        /// Nothing is read from them on the way in at this level.
        /// </summary>
        public virtual bool ScriptGetTextTipAppearance(ref object fontName, ref object fontSize, ref object fontBold, ref object fontItalic, ref object backColor, ref object foreColor)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetTextTipAppearance", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetTextTipAppearance(ref fontName, ref fontSize, ref fontBold, ref fontItalic, ref backColor, ref foreColor);
            return _retVal;
        }

        /// <summary>
        /// listCount and workbookHandle are ref and so receive values written by ocx. varArray,
        /// fileName, logFileName and replace are plain arguments, so reassigning them inside the
        /// call does not change the caller's variables.
        /// </summary>
        public virtual bool ScriptGetExcelSheetList(string fileName, object varArray, ref object listCount, string logFileName, ref object workbookHandle, bool replace)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetExcelSheetList", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetExcelSheetList(fileName, varArray, ref listCount, logFileName, ref workbookHandle, replace);
            return _retVal;
        }

        /// <summary>
        /// prevFuncName is input only, and the name ocx produces comes back through funcName as an
        /// object. The bool result is forwarded unchanged.
        /// </summary>
        public virtual bool ScriptEnumCustomFunction(string prevFuncName, ref object funcName)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptEnumCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptEnumCustomFunction(prevFuncName, ref funcName);
            return _retVal;
        }

        /// <summary>
        /// Object-typed twin of GetCustomFunction. Here minArgs, maxArgs and flags are ref object
        /// instead of ref short, short and int, so the caller receives boxed values.
        /// </summary>
        public virtual bool ScriptGetCustomFunction(string funcName, ref object minArgs, ref object maxArgs, ref object flags)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetCustomFunction(funcName, ref minArgs, ref maxArgs, ref flags);
            return _retVal;
        }

        /// <summary>
        /// Object-typed twin of ExportToXMLBuffer: buff is ref object here, not ref string, so the
        /// exported text arrives boxed and needs a cast.
        /// </summary>
        public virtual bool ScriptExportToXMLBuffer(string root, string collection, ref object buff, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptExportToXMLBuffer", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptExportToXMLBuffer(root, collection, ref buff, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Range form of ScriptExportToXMLBuffer. The four corner coordinates are placed ahead of
        /// the same root, collection, buff, flags and logFile arguments.
        /// </summary>
        public virtual bool ScriptExportRangeToXMLBuffer(int col, int row, int col2, int row2, string root, string collection, ref object buff, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptExportRangeToXMLBuffer", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptExportRangeToXMLBuffer(col, row, col2, row2, root, collection, ref buff, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Differs from OwnerPrintPageCount in two ways: it returns an int rather than a bool, and
        /// pageCount is ref object rather than ref short. The hDC and rectangle values pass through
        /// unchanged.
        /// </summary>
        public virtual int ScriptOwnerPrintPageCount(int hDC, int left, int top, int right, int bottom, ref object pageCount)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptOwnerPrintPageCount", AxHost.ActiveXInvokeKind.MethodInvoke);

            int _retVal = ocx.ScriptOwnerPrintPageCount(hDC, left, top, right, bottom, ref pageCount);
            return _retVal;
        }

        /// <summary>
        /// Twelve ref object outputs in text-and-length pairs, in the same order as
        /// GetCalTextOverride, which types them as string and short. SetCalTextOverride sets the
        /// same six texts without lengths.
        /// </summary>
        public virtual void ScriptGetCalTextOverride(ref object shortDays, ref object lenShortDays, ref object longDays, ref object lenLongDays, ref object shortMonths, ref object lenShortMonths, ref object longMonths, ref object lenLongMonths, ref object okText, ref object lenOkText, ref object cancelText, ref object lenCancelText)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetCalTextOverride", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetCalTextOverride(ref shortDays, ref lenShortDays, ref longDays, ref lenLongDays, ref shortMonths, ref lenShortMonths, ref longMonths, ref lenLongMonths, ref okText, ref lenOkText, ref cancelText, ref lenCancelText);
        }

        /// <summary>
        /// Parameterless overload of PrintSheet(ref object). Since C# needs a variable for a ref
        /// argument, this overload calls the member by reflection so that no flags value has to be
        /// supplied.
        /// </summary>
        public virtual void PrintSheet()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("PrintSheet", AxHost.ActiveXInvokeKind.MethodInvoke);

            // The reflection path needs its arguments as an object array; holding one element
            // matches the single flags parameter of the ref overload.
            object[] paramsArray;
            System.Type sheetInterface = typeof(_DSpreadSheet);
            System.Reflection.MethodInfo printSheet;

            // Missing.Value is the interop marker for an omitted optional argument, so the control
            // applies its own default for flags.
            paramsArray = new object[] { System.Reflection.Missing.Value };

            // The lookup is by name on the _DSpreadSheet interface type, not on the runtime type
            // of ocx.
            printSheet = sheetInterface.GetMethod("PrintSheet");


            // Invoke runs the looked-up method against ocx. Any exception thrown inside it reaches
            // the caller wrapped in TargetInvocationException, unlike the direct calls everywhere
            // else in this class.
            printSheet.Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// flags is passed by ref, so the caller must supply a variable. Any value ocx writes into
        /// it replaces the caller's value after the call.
        /// </summary>
        public virtual void PrintSheet(ref object flags)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("PrintSheet", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.PrintSheet(ref flags);
        }

        /// <summary>
        /// The two corners are passed as given with no ordering or range check. The resulting
        /// selections can be read back one at a time through GetSelection.
        /// </summary>
        public virtual void AddSelection(int lCol, int lRow, int lCol2, int lRow2)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("AddSelection", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.AddSelection(lCol, lRow, lCol2, lRow2);
        }

        /// <summary>
        /// bDataOnly is forwarded as is; which parts of the range it keeps is decided by ocx, not
        /// here.
        /// </summary>
        public virtual void ClearRange(int lCol, int lRow, int lCol2, int lRow2, bool bDataOnly)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ClearRange", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ClearRange(lCol, lRow, lCol2, lRow2, bDataOnly);
        }

        /// <summary>
        /// Takes no arguments and returns nothing, so success is visible to the caller only as the
        /// absence of an exception.
        /// </summary>
        public virtual void ClearSelection()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ClearSelection", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ClearSelection();
        }

        /// <summary>
        /// Like ClipboardCut and ClipboardPaste, a parameterless call that involves no clipboard
        /// object on the .NET side.
        /// </summary>
        public virtual void ClipboardCopy()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ClipboardCopy", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ClipboardCopy();
        }

        /// <summary>
        /// Parameterless pass-through; any change to the sheet is made by ocx.
        /// </summary>
        public virtual void ClipboardCut()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ClipboardCut", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ClipboardCut();
        }

        /// <summary>
        /// Parameterless pass-through; any change to the sheet is made by ocx.
        /// </summary>
        public virtual void ClipboardPaste()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ClipboardPaste", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ClipboardPaste();
        }

        /// <summary>
        /// Shares its six-argument shape with MoveRange. Source corners come first, then the
        /// destination's top-left column and row, and no overlap handling is done at this level.
        /// </summary>
        public virtual void CopyRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("CopyRange", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.CopyRange(lCol, lRow, lCol2, lRow2, lColDest, lRowDest);
        }

        /// <summary>
        /// lCol and lNumCols are passed unchanged. A zero or negative count is not rejected here,
        /// so its effect depends on ocx.
        /// </summary>
        public virtual void DeleteCols(int lCol, int lNumCols)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("DeleteCols", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.DeleteCols(lCol, lNumCols);
        }

        /// <summary>
        /// Row counterpart of DeleteCols with the same lack of checks on lRow and lNumRows.
        /// </summary>
        public virtual void DeleteRows(int lRow, int lNumRows)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("DeleteRows", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.DeleteRows(lRow, lNumRows);
        }
        /// <summary>
        /// Parameterless pass-through; any result is observable only through the sheet or an
        /// exception.
        /// </summary>
        public virtual void DataSave()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("DataSave", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.DataSave();
        }

        /// <summary>
        /// lCol, lRow and nIndex are inputs. The border's color and style come back through
        /// pcrColor and pnStyle as boxed objects.
        /// </summary>
        public virtual void GetCellBorder(int lCol, int lRow, short nIndex, ref object pcrColor, ref object pnStyle)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("GetCellBorder", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.GetCellBorder(lCol, lRow, nIndex, ref pcrColor, ref pnStyle);
        }

        /// <summary>
        /// lIndex picks which selection to read. Its two corners are written into the four ref
        /// object arguments in the same order that AddSelection takes them.
        /// </summary>
        public virtual void GetSelection(int lIndex, ref object plCol, ref object plRow, ref object plCol2, ref object plRow2)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("GetSelection", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.GetSelection(lIndex, ref plCol, ref plRow, ref plCol2, ref plRow2);
        }

        /// <summary>
        /// Mirror of DeleteCols: start column and count are forwarded without any check.
        /// </summary>
        public virtual void InsertCols(int lCol, int lNumCols)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("InsertCols", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.InsertCols(lCol, lNumCols);
        }

        /// <summary>
        /// Mirror of DeleteRows: start row and count are forwarded without any check.
        /// </summary>
        public virtual void InsertRows(int lRow, int lNumRows)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("InsertRows", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.InsertRows(lRow, lNumRows);
        }

        /// <summary>
        /// Same argument order as CopyRange; only the ocx member differs.
        /// </summary>
        public virtual void MoveRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("MoveRange", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.MoveRange(lCol, lRow, lCol2, lRow2, lColDest, lRowDest);
        }
        /// <summary>
        /// Whole-sheet form with no arguments, whereas ReCalcCell takes one cell and returns a
        /// bool.
        /// </summary>
        public virtual void ReCalc()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ReCalc", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ReCalc();
        }
        /// <summary>
        /// Parameterless pass-through. Unlike Refresh, this name does not hide a Control member.
        /// </summary>
        public virtual void Reset()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("Reset", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.Reset();
        }

        /// <summary>
        /// Column comes before row, matching the order used throughout this class.
        /// </summary>
        public virtual void SetActiveCell(int lCol, int lRow)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("SetActiveCell", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.SetActiveCell(lCol, lRow);
        }

        /// <summary>
        /// Typed twin of ScriptGetCustomFunction. minArgs and maxArgs are ref short and flags is
        /// ref int, so no unboxing is needed.
        /// </summary>
        public virtual bool GetCustomFunction(string funcName, ref short minArgs, ref short maxArgs, ref int flags)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("GetCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.GetCustomFunction(funcName, ref minArgs, ref maxArgs, ref flags);
            return _retVal;
        }

        /// <summary>
        /// Returns the ocx bool unchanged, so whatever ocx reports for a name it does not hold
        /// reaches the caller as is.
        /// </summary>
        public virtual bool RemoveCustomFunction(string funcName)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("RemoveCustomFunction", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.RemoveCustomFunction(funcName);
            return _retVal;
        }

        /// <summary>
        /// Single-cell form of ReCalc; the bool result from ocx is passed straight back.
        /// </summary>
        public virtual bool ReCalcCell(int col, int row)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ReCalcCell", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ReCalcCell(col, row);
            return _retVal;
        }

        /// <summary>
        /// Parameterless pass-through; all drag handling happens on the control side.
        /// </summary>
        public virtual void OLEDrag()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.OLEDrag();
        }

        /// <summary>
        /// Read side of an indexed value keyed by column, exposed as a get_ method for the same
        /// reason as get_EventEnabled.
        /// </summary>
        public virtual ColUserSortIndicatorConstants get_ColUserSortIndicator(int lCol)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("get_ColUserSortIndicator", AxHost.ActiveXInvokeKind.MethodInvoke);

            ColUserSortIndicatorConstants _retVal = ocx.get_ColUserSortIndicator(lCol);
            return _retVal;
        }

        /// <summary>
        /// param0 is the indicator to store for lCol. A later get_ColUserSortIndicator with the
        /// same lCol returns what ocx then reports.
        /// </summary>
        public virtual void set_ColUserSortIndicator(int lCol, ColUserSortIndicatorConstants param0)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("set_ColUserSortIndicator", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.set_ColUserSortIndicator(lCol, param0);
        }

        /// <summary>
        /// Takes no arguments and returns the ocx bool unchanged.
        /// </summary>
        public virtual bool IsFetchCellNote()
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("IsFetchCellNote", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.IsFetchCellNote();
            return _retVal;
        }

        /// <summary>
        /// Whole-sheet XML export to a file. ExportRangeToXML adds four corner coordinates in front
        /// of the same arguments.
        /// </summary>
        public virtual bool ExportToXML(string fileName, string root, string collection, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportToXML", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportToXML(fileName, root, collection, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Range form of ExportToXML; the corners come first, then the same five arguments.
        /// </summary>
        public virtual bool ExportRangeToXML(int col, int row, int col2, int row2, string fileName, string root, string collection, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportRangeToXML", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportRangeToXML(col, row, col2, row2, fileName, root, collection, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// buff is ref string, so the exported text replaces the caller's string directly.
        /// ScriptExportToXMLBuffer is the object-typed twin.
        /// </summary>
        public virtual bool ExportToXMLBuffer(string root, string collection, ref string buff, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportToXMLBuffer", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportToXMLBuffer(root, collection, ref buff, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Range form of ExportToXMLBuffer, with the same ref string buffer and corners in the
        /// usual column-row order.
        /// </summary>
        public virtual bool ExportRangeToXMLBuffer(int col, int row, int col2, int row2, string root, string collection, ref string buff, ExportToXMLConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportRangeToXMLBuffer", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportRangeToXMLBuffer(col, row, col2, row2, root, collection, ref buff, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// hDC and the rectangle are plain ints and page is a short, all passed unchanged. No
        /// device context is created or released here.
        /// </summary>
        public virtual bool OwnerPrintDraw(int hDC, int left, int top, int right, int bottom, short page)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("OwnerPrintDraw", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.OwnerPrintDraw(hDC, left, top, right, bottom, page);
            return _retVal;
        }

        /// <summary>
        /// pageCount is ref short, so a caller that prints page by page can take the count from it
        /// and pass values in that range as page to OwnerPrintDraw.
        /// </summary>
        public virtual bool OwnerPrintPageCount(int hDC, int left, int top, int right, int bottom, ref short pageCount)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("OwnerPrintPageCount", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.OwnerPrintPageCount(hDC, left, top, right, bottom, ref pageCount);
            return _retVal;
        }

        /// <summary>
        /// Non-U counterpart of ExportRangeToTextFileU, with identical arguments.
        /// </summary>
        public virtual bool ExportRangeToTextFile(int col, int row, int col2, int row2, string fileName, string cellDelim, string colDelim, string rowDelim, ExportRangeToTextFileConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportRangeToTextFile", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportRangeToTextFile(col, row, col2, row2, fileName, cellDelim, colDelim, rowDelim, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Non-U counterpart of ExportToTextFileU, with identical arguments.
        /// </summary>
        public virtual bool ExportToTextFile(string fileName, string cellDelim, string colDelim, string rowDelim, ExportToTextFileConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ExportToTextFile", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ExportToTextFile(fileName, cellDelim, colDelim, rowDelim, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Takes the same delimiter triple as the text exports, with LoadTextFileConstants in place
        /// of an export flag type. The bool from ocx is returned.
        /// </summary>
        public virtual bool LoadTextFile(string fileName, string cellDelim, string colDelim, string rowDelim, LoadTextFileConstants flags, string logFile)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("LoadTextFile", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.LoadTextFile(fileName, cellDelim, colDelim, rowDelim, flags, logFile);
            return _retVal;
        }

        /// <summary>
        /// Six strings in, no lengths. Reading them back goes through GetCalTextOverride or
        /// ScriptGetCalTextOverride, which both also return a length for each text.
        /// </summary>
        public virtual void SetCalTextOverride(string shortDays, string longDays, string shortMonths, string longMonths, string okText, string cancelText)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("SetCalTextOverride", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.SetCalTextOverride(shortDays, longDays, shortMonths, longMonths, okText, cancelText);
        }

        /// <summary>
        /// Each ref string is followed by a ref short for its length. All twelve are written by the
        /// ocx call into the caller's variables.
        /// </summary>
        public virtual void GetCalTextOverride(ref string shortDays, ref short lenShortDays, ref string longDays, ref short lenLongDays, ref string shortMonths, ref short lenShortMonths, ref string longMonths, ref short lenLongMonths, ref string okText, ref short lenOkText, ref string cancelText, ref short lenCancelText)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("GetCalTextOverride", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.GetCalTextOverride(ref shortDays, ref lenShortDays, ref longDays, ref lenLongDays, ref shortMonths, ref lenShortMonths, ref longMonths, ref lenLongMonths, ref okText, ref lenOkText, ref cancelText, ref lenCancelText);
        }

        /// <summary>
        /// param picks the argument. The cell it refers to comes back through col and row as boxed
        /// values.
        /// </summary>
        public virtual void ScriptCFGetCellParam(short param, ref object col, ref object row)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptCFGetCellParam", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptCFGetCellParam(param, ref col, ref row);
        }

        /// <summary>
        /// paramValue is a ref object filled by ocx, and the return value is the double itself.
        /// </summary>
        public virtual double ScriptCFGetDoubleParamExt(short param, ref object paramValue)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptCFGetDoubleParamExt", AxHost.ActiveXInvokeKind.MethodInvoke);

            // The explicit cast fixes the value returned by this wrapper as a double.
            double _retVal = (double)ocx.ScriptCFGetDoubleParamExt(param, ref paramValue);
            return _retVal;
        }

        /// <summary>
        /// param is input only; type and status come back boxed, and the bool result is forwarded
        /// unchanged.
        /// </summary>
        public virtual bool ScriptCFGetParamInfo(short param, ref object type, ref object status)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptCFGetParamInfo", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptCFGetParamInfo(param, ref type, ref status);
            return _retVal;
        }

        /// <summary>
        /// Range counterpart of ScriptCFGetCellParam: four ref objects receive the two corners in
        /// column-row order.
        /// </summary>
        public virtual void ScriptCFGetRangeParam(short param, ref object col, ref object row, ref object col2, ref object row2)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptCFGetRangeParam", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptCFGetRangeParam(param, ref col, ref row, ref col2, ref row2);
        }

        /// <summary>
        /// width goes in as a float, and the twips value comes back boxed through twips.
        /// </summary>
        public virtual void ScriptColWidthToTwips(float width, ref object twips)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptColWidthToTwips", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptColWidthToTwips(width, ref twips);
        }

        /// <summary>
        /// Both coordinates are outputs only; the values passed in are not read at this level.
        /// </summary>
        public virtual void ScriptGetBottomRightCell(ref object col, ref object row)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetBottomRightCell", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetBottomRightCell(ref col, ref row);
        }

        /// <summary>
        /// x and y are inputs placed after the two ref outputs col and row, the reverse of the
        /// input-first order in most other methods here.
        /// </summary>
        public virtual void ScriptGetCellFromScreenCoord(ref object col, ref object row, int x, int y)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetCellFromScreenCoord", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetCellFromScreenCoord(ref col, ref row, x, y);
        }

        /// <summary>
        /// col and row are inputs. x, y, width and height receive the cell's position as boxed
        /// values, and the bool from ocx is returned.
        /// </summary>
        public virtual bool ScriptGetCellPos(int col, int row, ref object x, ref object y, ref object width, ref object height)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetCellPos", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetCellPos(col, row, ref x, ref y, ref width, ref height);
            return _retVal;
        }

        /// <summary>
        /// Both arguments are outputs written by ocx.
        /// </summary>
        public virtual void ScriptGetClientArea(ref object width, ref object height)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetClientArea", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetClientArea(ref width, ref height);
        }

        /// <summary>
        /// Pairs with ScriptGetLastValidCell, with the same two ref outputs.
        /// </summary>
        public virtual void ScriptGetFirstValidCell(ref object col, ref object row)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetFirstValidCell", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetFirstValidCell(ref col, ref row);
        }

        /// <summary>
        /// Two ref outputs plus a bool result, all taken unchanged from ocx.
        /// </summary>
        public virtual bool ScriptGetIteration(ref object maxIterations, ref object maxChange)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetIteration", AxHost.ActiveXInvokeKind.MethodInvoke);

            bool _retVal = ocx.ScriptGetIteration(ref maxIterations, ref maxChange);
            return _retVal;
        }

        /// <summary>
        /// Same shape as ScriptGetFirstValidCell; only the ocx member called differs.
        /// </summary>
        public virtual void ScriptGetLastValidCell(ref object col, ref object row)
        {
            if (ocx == null)
                throw new InvalidActiveXStateException("ScriptGetLastValidCell", AxHost.ActiveXInvokeKind.MethodInvoke);

            ocx.ScriptGetLastValidCell(ref col, ref row);
        }
    }
}
