/*
 * Adapts the spreadsheet control's COM event callbacks to .NET events on an AxvaSpread instance,
 * and defines argument classes for several of those events. When the control fires an event, it
 * calls the matching method on AxvaSpreadEventMulticaster. That method copies the parameters into
 * a new argument object and passes it to the parent's RaiseOn method, with the parent as sender.
 * For every ref parameter, it then copies the matching field back, so that values set by handlers
 * reach the caller. The only state the methods share is the parent reference, fixed at
 * construction. Copy-back must follow the raise call, or the caller would get its own values
 * unchanged.
 */
using System.Windows.Forms;
using System.Runtime.InteropServices;
using FPSpread;
using Microsoft.Win32;
using stdole;
   
namespace AxFPSpread{
    /// <summary>
    /// Argument object built by the sink's QueryData method. Only rowsLoaded, atTop and atBottom
    /// are copied back to the caller. Edits to row, rowsNeeded or direction are dropped when the
    /// object goes out of scope.
    /// </summary>
    public class _DSpreadEvents_QueryDataEvent {
        public int row;
        
        public int rowsNeeded;
        
        public int rowsLoaded;
        
        public short direction;
        
        public bool atTop;
        
        public bool atBottom;
        
        /// <summary>
        /// Copies each parameter into its field with no validation, so zero, negative or
        /// contradictory values (both atTop and atBottom true) are stored as given.
        /// </summary>
        public _DSpreadEvents_QueryDataEvent(int row, int rowsNeeded, int rowsLoaded, short direction, bool atTop, bool atBottom) {
            this.row = row;
            this.rowsNeeded = rowsNeeded;
            this.rowsLoaded = rowsLoaded;
            this.direction = direction;
            this.atTop = atTop;
            this.atBottom = atBottom;
        }
    }

    /// <summary>
    /// The RightClick callback has no ref parameters, so this object only carries data out.
    /// Changing its fields in a handler has no effect on the control.
    /// </summary>
    public class _DSpreadEvents_RightClickEvent {
        public short clickType;
        
        public int col;
        
        public int row;
        
        public int mouseX;
        
        public int mouseY;
        
        /// <summary>
        /// Stores the click type and the cell and mouse coordinates as passed. Nothing is clamped
        /// or checked against the grid size.
        /// </summary>
        public _DSpreadEvents_RightClickEvent(short clickType, int col, int row, int mouseX, int mouseY) {
            this.clickType = clickType;
            this.col = col;
            this.row = row;
            this.mouseX = mouseX;
            this.mouseY = mouseY;
        }
    }

    /// <summary>
    /// One-way carrier for a range of rows. The constructor does not swap row1 and row2, so
    /// handlers should not assume row1 is the smaller.
    /// </summary>
    public class _DSpreadEvents_RowHeightChangeEvent {
        public int row1;
        
        public int row2;
        
        public _DSpreadEvents_RowHeightChangeEvent(int row1, int row2) {
            this.row1 = row1;
            this.row2 = row2;
        }
    }

    /// <summary>
    /// Holds the selected block corners and the current cell for the SelChange callback. Like the
    /// other one-way events here, nothing in it is read back after handlers run.
    /// </summary>
    public class _DSpreadEvents_SelChangeEvent {
        public int blockCol;
        
        public int blockRow;
        
        public int blockCol2;
        
        public int blockRow2;
        
        public int curCol;
        
        public int curRow;
        
        /// <summary>
        /// The block corners are stored exactly as received and are not normalised. If blockCol
        /// arrives greater than blockCol2, it stays that way.
        /// </summary>
        public _DSpreadEvents_SelChangeEvent(int blockCol, int blockRow, int blockCol2, int blockRow2, int curCol, int curRow) {
            this.blockCol = blockCol;
            this.blockRow = blockRow;
            this.blockCol2 = blockCol2;
            this.blockRow2 = blockRow2;
            this.curCol = curCol;
            this.curRow = curRow;
        }
    }

    /// <summary>
    /// Carries both the previous and the new top-left position in one object, so a handler can
    /// compute the scroll distance. For example, oldTop 10 and newTop 25 means 15 rows moved.
    /// </summary>
    public class _DSpreadEvents_TopLeftChangeEvent {
        public int oldLeft;
        
        public int oldTop;
        
        public int newLeft;
        
        public int newTop;
        
        public _DSpreadEvents_TopLeftChangeEvent(int oldLeft, int oldTop, int newLeft, int newTop) {
            this.oldLeft = oldLeft;
            this.oldTop = oldTop;
            this.newLeft = newLeft;
            this.newTop = newTop;
        }
    }

    /// <summary>
    /// One-way carrier for the cell position reported by UserFormulaEntered.
    /// </summary>
    public class _DSpreadEvents_UserFormulaEnteredEvent {
        public int col;
        
        public int row;
        
        public _DSpreadEvents_UserFormulaEnteredEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }

    /// <summary>
    /// Records the starting row and the count passed to VirtualClearData. A count of zero is stored
    /// without special handling.
    /// </summary>
    public class _DSpreadEvents_VirtualClearDataEvent {
        public int row;
        
        public int rowsBeingCleared;
        
        public _DSpreadEvents_VirtualClearDataEvent(int row, int rowsBeingCleared) {
            this.row = row;
            this.rowsBeingCleared = rowsBeingCleared;
        }
    }

    /// <summary>
    /// Argument object for PrintMsgBox. Only processed is written back to the caller. The text,
    /// printID and openMsgBox fields are inputs whose edits are ignored.
    /// </summary>
    public class _DSpreadEvents_PrintMsgBoxEvent {
        public string text;
        
        public int printID;

        public bool openMsgBox;
        
        public bool processed;
        
        /// <summary>
        /// The string reference is stored directly, so a null text from the caller reaches handlers
        /// as null.
        /// </summary>
        public _DSpreadEvents_PrintMsgBoxEvent(string text, int printID, bool openMsgBox, bool processed) {
            this.text = text;
            this.printID = printID;
            this.openMsgBox = openMsgBox;
            this.processed = processed;
        }
    }

    /// <summary>
    /// One-way carrier. The short selChange value is passed through without being interpreted.
    /// </summary>
    public class _DSpreadEvents_ComboCloseUpEvent {
        public int col;
        
        public int row;
        
        public short selChange;
        
        public _DSpreadEvents_ComboCloseUpEvent(int col, int row, short selChange) {
            this.col = col;
            this.row = row;
            this.selChange = selChange;
        }
    }

    /// <summary>
    /// One-way carrier holding the cell for a combo drop-down callback.
    /// </summary>
    public class _DSpreadEvents_ComboDropDownEvent {
        public int col;
        
        public int row;
        
        public _DSpreadEvents_ComboDropDownEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }

    /// <summary>
    /// One-way carrier holding the cell for a combo selection-change callback.
    /// </summary>
    public class _DSpreadEvents_ComboSelChangeEvent {
        public int col;
        
        public int row;
        
        public _DSpreadEvents_ComboSelChangeEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }

    /// <summary>
    /// Argument object for TextTipFetch. Four of the six fields (multiLine, tipWidth, tipText,
    /// showTip) are written back to the caller's ref parameters. col and row are inputs only.
    /// </summary>
    public class _DSpreadEvents_TextTipFetchEvent {
        public int col;
        
        public int row;
        
        public short multiLine;
        
        public int tipWidth;
        
        public string tipText;
        
        public bool showTip;
        
        /// <summary>
        /// Stores the incoming tip settings as the defaults a handler sees. A handler that leaves a
        /// field alone hands the same value back unchanged.
        /// </summary>
        public _DSpreadEvents_TextTipFetchEvent(int col, int row, short multiLine, int tipWidth, string tipText, bool showTip) {
            this.col = col;
            this.row = row;
            this.multiLine = multiLine;
            this.tipWidth = tipWidth;
            this.tipText = tipText;
            this.showTip = showTip;
        }
    }

    /// <summary>
    /// One-way carrier for the cell reported by EditChange.
    /// </summary>
    public class _DSpreadEvents_EditChangeEvent {
        public int col;
        
        public int row;
        
        public _DSpreadEvents_EditChangeEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }
    
    /// <summary>
    /// With ClassInterfaceType.None, COM sees this class only through the interfaces it implements,
    /// here the control's _DSpreadEvents source interface. No automatic class interface is
    /// generated.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxvaSpreadEventMulticaster : FPSpread._DSpreadEvents
    {
        /// <summary>
        /// Set once in the constructor and never reassigned. Every callback raises its event on
        /// this object and also passes it as the sender.
        /// </summary>
        private AxvaSpread parent;
        
        /// <summary>
        /// The argument is not checked for null. A null parent is accepted here, and the first
        /// callback would then throw a NullReferenceException.
        /// </summary>
        public AxvaSpreadEventMulticaster(AxvaSpread parent)
        {
            this.parent = parent;
        }
        /// <summary>
        /// Pattern used by every callback with ref parameters: build the argument object, raise,
        /// then copy the fields back. If a handler throws, the copy-back is skipped, the exception
        /// leaves this method, and the ref values keep what the caller sent.
        /// </summary>
        public virtual void ScriptKeyUp(ref object keyCode, short shift)
        {
            _DSpreadEvents_ScriptKeyUpEvent e = new _DSpreadEvents_ScriptKeyUpEvent(keyCode, shift);
            parent.RaiseOnScriptKeyUp(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// The effect is sent in through the argument object. Whatever value handlers leave in
        /// e.effect is written back to the caller.
        /// </summary>
        public virtual void OLECompleteDrag(ref int effect)
        {
            _DSpreadEvents_OLECompleteDragEvent e = new _DSpreadEvents_OLECompleteDragEvent(effect);
            parent.RaiseOnOLECompleteDrag(parent, e);
            effect = e.effect;
        }
        /// <summary>
        /// All six parameters are ref, and all six are written back, including the data object
        /// reference. A handler that replaces e.data hands the caller the new object.
        /// </summary>
        public virtual void OLEDragDrop(ref FPSpread.fpDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
        {
            _DSpreadEvents_OLEDragDropEvent e = new _DSpreadEvents_OLEDragDropEvent(data, effect, button, shift, x, y);
            parent.RaiseOnOLEDragDrop(parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        /// <summary>
        /// Same round trip as OLEDragDrop, with one more ref value, state, which is also copied
        /// back.
        /// </summary>
        public virtual void OLEDragOver(ref FPSpread.fpDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
        {
            _DSpreadEvents_OLEDragOverEvent e = new _DSpreadEvents_OLEDragOverEvent(data, effect, button, shift, x, y, state);
            parent.RaiseOnOLEDragOver(parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
            state = e.state;
        }
        /// <summary>
        /// Both the effect and the defaultCursors flag come back from the handler's argument
        /// object.
        /// </summary>
        public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
        {
            _DSpreadEvents_OLEGiveFeedbackEvent e = new _DSpreadEvents_OLEGiveFeedbackEvent(effect, defaultCursors);
            parent.RaiseOnOLEGiveFeedback(parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }
        /// <summary>
        /// Returns both the data object and the format code after handlers run. A handler may
        /// replace either.
        /// </summary>
        public virtual void OLESetData(ref FPSpread.fpDataObject data, ref short dataFormat)
        {
            _DSpreadEvents_OLESetDataEvent e = new _DSpreadEvents_OLESetDataEvent(data, dataFormat);
            parent.RaiseOnOLESetData(parent, e);
            data = e.data;
            dataFormat = e.dataFormat;
        }
        /// <summary>
        /// The data object and allowedEffects are round-tripped. A handler can swap the data object
        /// or narrow the effects before the caller reads them back.
        /// </summary>
        public virtual void OLEStartDrag(ref FPSpread.fpDataObject data, ref int allowedEffects)
        {
            _DSpreadEvents_OLEStartDragEvent e = new _DSpreadEvents_OLEStartDragEvent(data, allowedEffects);
            parent.RaiseOnOLEStartDrag(parent, e);
            data = e.data;
            allowedEffects = e.allowedEffects;
        }
        /// <summary>
        /// col and state are passed by value, so only defaultAction can be changed by a handler.
        /// </summary>
        public virtual void BeforeUserSort(int col, int state, ref int defaultAction)
        {
            _DSpreadEvents_BeforeUserSortEvent e = new _DSpreadEvents_BeforeUserSortEvent(col, state, defaultAction);
            parent.RaiseOnBeforeUserSort(parent, e);
            defaultAction = e.defaultAction;
        }
        /// <summary>
        /// One-way notification. Nothing is returned to the caller.
        /// </summary>
        public virtual void AfterUserSort(int col)
        {
            _DSpreadEvents_AfterUserSortEvent e = new _DSpreadEvents_AfterUserSortEvent(col);
            parent.RaiseOnAfterUserSort(parent, e);
        }
        /// <summary>
        /// keyCode is ref and comes back from e.keyCode. For example, a handler setting e.keyCode
        /// to 0 makes the caller receive 0. shift is by value and cannot be changed.
        /// </summary>
        public virtual void KeyDown(ref short keyCode, short shift)
        {
            _DSpreadEvents_KeyDownEvent e = new _DSpreadEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// The key character is round-tripped, so a handler can substitute a different value before
        /// the caller reads it back.
        /// </summary>
        public virtual void KeyPress(ref short keyAscii)
        {
            _DSpreadEvents_KeyPressEvent e = new _DSpreadEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
            keyAscii = e.keyAscii;
        }
        /// <summary>
        /// Mirrors KeyDown: keyCode returns from the argument object, and shift is input only.
        /// </summary>
        public virtual void KeyUp(ref short keyCode, short shift)
        {
            _DSpreadEvents_KeyUpEvent e = new _DSpreadEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// The mouse callbacks take integer coordinates by value and return nothing. The OLE drag
        /// callbacks instead round-trip float coordinates.
        /// </summary>
        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _DSpreadEvents_MouseDownEvent e = new _DSpreadEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }
        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _DSpreadEvents_MouseMoveEvent e = new _DSpreadEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _DSpreadEvents_MouseUpEvent e = new _DSpreadEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }
        /// <summary>
        /// The status is carried as object, and whatever a handler stores in e.status is returned
        /// unconverted, including null.
        /// </summary>
        public virtual void ScriptCustomFunction(string functionName, short parameterCnt, int col, int row, ref object status)
        {
            _DSpreadEvents_ScriptCustomFunctionEvent e = new _DSpreadEvents_ScriptCustomFunctionEvent(functionName, parameterCnt, col, row, status);
            parent.RaiseOnScriptCustomFunction(parent, e);
            status = e.status;
        }
        /// <summary>
        /// Only cancel is returned. The column, row and data-type values are inputs.
        /// </summary>
        public virtual void ScriptDataFill(int col, int row, short dataType, short fGetData, ref object cancel)
        {
            _DSpreadEvents_ScriptDataFillEvent e = new _DSpreadEvents_ScriptDataFillEvent(col, row, dataType, fGetData, cancel);
            parent.RaiseOnScriptDataFill(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// Nine inputs describe the source and target blocks. Three object-typed ref values
        /// (action, dataOnly, cancel) are written back after handlers run.
        /// </summary>
        public virtual void ScriptDragDropBlock(int col, int row, int col2, int row2, int newCol, int newRow, int newCol2, int newRow2, bool overwrite, ref object action, ref object dataOnly, ref object cancel)
        {
            _DSpreadEvents_ScriptDragDropBlockEvent e = new _DSpreadEvents_ScriptDragDropBlockEvent(col, row, col2, row2, newCol, newRow, newCol2, newRow2, overwrite, action, dataOnly, cancel);
            parent.RaiseOnScriptDragDropBlock(parent, e);
            action = e.action;
            dataOnly = e.dataOnly;
            cancel = e.cancel;
        }
        /// <summary>
        /// Object-typed counterpart of LeaveCell. Only cancel flows back.
        /// </summary>
        public virtual void ScriptLeaveCell(int col, int row, int newCol, int newRow, ref object cancel)
        {
            _DSpreadEvents_ScriptLeaveCellEvent e = new _DSpreadEvents_ScriptLeaveCellEvent(col, row, newCol, newRow, cancel);
            parent.RaiseOnScriptLeaveCell(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// Only cancel is written back. The row flags and newRowIsLast are inputs, and edits to
        /// them are lost.
        /// </summary>
        public virtual void ScriptLeaveRow(int row, bool rowWasLast, bool rowChanged, bool allCellsHaveData, int newRow, int newRowIsLast, ref object cancel)
        {
            _DSpreadEvents_ScriptLeaveRowEvent e = new _DSpreadEvents_ScriptLeaveRowEvent(row, rowWasLast, rowChanged, allCellsHaveData, newRow, newRowIsLast, cancel);
            parent.RaiseOnScriptLeaveRow(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// The abort value is round-tripped as object.
        /// </summary>
        public virtual void ScriptPrintAbort(ref object abort)
        {
            _DSpreadEvents_ScriptPrintAbortEvent e = new _DSpreadEvents_ScriptPrintAbortEvent(abort);
            parent.RaiseOnScriptPrintAbort(parent, e);
            abort = e.abort;
        }
        /// <summary>
        /// advanceNext is input only. The handler's cancel value is returned.
        /// </summary>
        public virtual void ScriptQueryAdvance(bool advanceNext, ref object cancel)
        {
            _DSpreadEvents_ScriptQueryAdvanceEvent e = new _DSpreadEvents_ScriptQueryAdvanceEvent(advanceNext, cancel);
            parent.RaiseOnScriptQueryAdvance(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// rowsLoaded, atTop and atBottom are object-typed ref values copied back from the handler.
        /// row, rowsNeeded and direction are by value.
        /// </summary>
        public virtual void ScriptQueryData(int row, int rowsNeeded, ref object rowsLoaded, short direction, ref object atTop, ref object atBottom)
        {
            _DSpreadEvents_ScriptQueryDataEvent e = new _DSpreadEvents_ScriptQueryDataEvent(row, rowsNeeded, rowsLoaded, direction, atTop, atBottom);
            parent.RaiseOnScriptQueryData(parent, e);
            rowsLoaded = e.rowsLoaded;
        atTop = e.atTop;
        atBottom = e.atBottom;
        }
        /// <summary>
        /// Only processed is returned. The message text and flags are read-only inputs.
        /// </summary>
        public virtual void ScriptPrintMsgBox(string text, int printID, bool openMsgBox, ref object processed)
        {
            _DSpreadEvents_ScriptPrintMsgBoxEvent e = new _DSpreadEvents_ScriptPrintMsgBoxEvent(text, printID, openMsgBox, processed);
            parent.RaiseOnScriptPrintMsgBox(parent, e);
            processed = e.processed;
        }
        /// <summary>
        /// Same four outputs as TextTipFetch, but carried as object. Each is copied back exactly as
        /// the handler left it, without type conversion.
        /// </summary>
        public virtual void ScriptTextTipFetch(int col, int row, ref object multiLine, ref object tipWidth, ref object tipText, ref object showTip)
        {
            _DSpreadEvents_ScriptTextTipFetchEvent e = new _DSpreadEvents_ScriptTextTipFetchEvent(col, row, multiLine, tipWidth, tipText, showTip);
            parent.RaiseOnScriptTextTipFetch(parent, e);
            multiLine = e.multiLine;
        tipWidth = e.tipWidth;
        tipText = e.tipText;
        showTip = e.showTip;
        }
        /// <summary>
        /// Object-typed round trip of the completion effect.
        /// </summary>
        public virtual void ScriptOLECompleteDrag(ref object effect)
        {
            _DSpreadEvents_ScriptOLECompleteDragEvent e = new _DSpreadEvents_ScriptOLECompleteDragEvent(effect);
            parent.RaiseOnScriptOLECompleteDrag(parent, e);
            effect = e.effect;
        }
        /// <summary>
        /// All six object-typed ref parameters are copied back, matching OLEDragDrop's strongly
        /// typed version.
        /// </summary>
        public virtual void ScriptOLEDragDrop(ref object data, ref object effect, ref object button, ref object shift, ref object x, ref object y)
        {
            _DSpreadEvents_ScriptOLEDragDropEvent e = new _DSpreadEvents_ScriptOLEDragDropEvent(data, effect, button, shift, x, y);
            parent.RaiseOnScriptOLEDragDrop(parent, e);
            data = e.data;
        effect = e.effect;
        button = e.button;
        shift = e.shift;
        x = e.x;
        y = e.y;
        }
        /// <summary>
        /// As ScriptOLEDragDrop, plus state, which is also returned.
        /// </summary>
        public virtual void ScriptOLEDragOver(ref object data, ref object effect, ref object button, ref object shift, ref object x, ref object y, ref object state)
        {
            _DSpreadEvents_ScriptOLEDragOverEvent e = new _DSpreadEvents_ScriptOLEDragOverEvent(data, effect, button, shift, x, y, state);
            parent.RaiseOnScriptOLEDragOver(parent, e);
            data = e.data;
        effect = e.effect;
        button = e.button;
        shift = e.shift;
        x = e.x;
        y = e.y;
        state = e.state;
        }
        /// <summary>
        /// Both ref values return from the argument object after raising.
        /// </summary>
        public virtual void ScriptOLEGiveFeedback(ref object effect, ref object defaultCursors)
        {
            _DSpreadEvents_ScriptOLEGiveFeedbackEvent e = new _DSpreadEvents_ScriptOLEGiveFeedbackEvent(effect, defaultCursors);
            parent.RaiseOnScriptOLEGiveFeedback(parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }
        /// <summary>
        /// The data and allowedEffects values are round-tripped as object.
        /// </summary>
        public virtual void ScriptOLEStartDrag(ref object data, ref object allowedEffects)
        {
            _DSpreadEvents_ScriptOLEStartDragEvent e = new _DSpreadEvents_ScriptOLEStartDragEvent(data, allowedEffects);
            parent.RaiseOnScriptOLEStartDrag(parent, e);
            data = e.data;
        allowedEffects = e.allowedEffects;
        }
        /// <summary>
        /// Only defaultAction is returned. col and state are inputs.
        /// </summary>
        public virtual void ScriptBeforeUserSort(int col, int state, ref object defaultAction)
        {
            _DSpreadEvents_ScriptBeforeUserSortEvent e = new _DSpreadEvents_ScriptBeforeUserSortEvent(col, state, defaultAction);
            parent.RaiseOnScriptBeforeUserSort(parent, e);
            defaultAction = e.defaultAction;
        }
        /// <summary>
        /// keyCode is returned as object. shift is by value.
        /// </summary>
        public virtual void ScriptKeyDown(ref object keyCode, short shift)
        {
            _DSpreadEvents_ScriptKeyDownEvent e = new _DSpreadEvents_ScriptKeyDownEvent(keyCode, shift);
            parent.RaiseOnScriptKeyDown(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// The key character is returned as object.
        /// </summary>
        public virtual void ScriptKeyPress(ref object keyAscii)
        {
            _DSpreadEvents_ScriptKeyPressEvent e = new _DSpreadEvents_ScriptKeyPressEvent(keyAscii);
            parent.RaiseOnScriptKeyPress(parent, e);
            keyAscii = e.keyAscii;
        }
        /// <summary>
        /// One-way notification. advanceNext is passed by value.
        /// </summary>
        public virtual void Advance(bool advanceNext)
        {
            _DSpreadEvents_AdvanceEvent e = new _DSpreadEvents_AdvanceEvent(advanceNext);
            parent.RaiseOnAdvance(parent, e);
        }
        /// <summary>
        /// One-way. The four block corners are forwarded as received.
        /// </summary>
        public virtual void BlockSelected(int blockCol, int blockRow, int blockCol2, int blockRow2)
        {
            _DSpreadEvents_BlockSelectedEvent e = new _DSpreadEvents_BlockSelectedEvent(blockCol, blockRow, blockCol2, blockRow2);
            parent.RaiseOnBlockSelected(parent, e);
        }
        /// <summary>
        /// One-way. buttonDown is forwarded without interpretation.
        /// </summary>
        public virtual void ButtonClicked(int col, int row, short buttonDown)
        {
            _DSpreadEvents_ButtonClickedEvent e = new _DSpreadEvents_ButtonClickedEvent(col, row, buttonDown);
            parent.RaiseOnButtonClicked(parent, e);
        }
        /// <summary>
        /// One-way notification of the cell passed in.
        /// </summary>
        public virtual void Change(int col, int row)
        {
            _DSpreadEvents_ChangeEvent e = new _DSpreadEvents_ChangeEvent(col, row);
            parent.RaiseOnChange(parent, e);
        }
        /// <summary>
        /// One-way. Note the parent method used here is RaiseOnClickEvent.
        /// </summary>
        public virtual void Click(int col, int row)
        {
            _DSpreadEvents_ClickEvent e = new _DSpreadEvents_ClickEvent(col, row);
            parent.RaiseOnClickEvent(parent, e);
        }
        /// <summary>
        /// One-way notification of a column range.
        /// </summary>
        public virtual void ColWidthChange(int col1, int col2)
        {
            _DSpreadEvents_ColWidthChangeEvent e = new _DSpreadEvents_ColWidthChangeEvent(col1, col2);
            parent.RaiseOnColWidthChange(parent, e);
        }
        /// <summary>
        /// Strongly typed counterpart of ScriptCustomFunction. status is a short, and whatever
        /// short the handler leaves in e.status is returned.
        /// </summary>
        public virtual void CustomFunction(string functionName, short parameterCnt, int col, int row, ref short status)
        {
            _DSpreadEvents_CustomFunctionEvent e = new _DSpreadEvents_CustomFunctionEvent(functionName, parameterCnt, col, row, status);
            parent.RaiseOnCustomFunction(parent, e);
            status = e.status;
        }
        /// <summary>
        /// One-way. The dataField string reference is forwarded as received, null included.
        /// </summary>
        public virtual void DataColConfig(int col, string dataField, short dataType)
        {
            _DSpreadEvents_DataColConfigEvent e = new _DSpreadEvents_DataColConfigEvent(col, dataField, dataType);
            parent.RaiseOnDataColConfig(parent, e);
        }
        /// <summary>
        /// Only cancel, a short here, flows back to the caller.
        /// </summary>
        public virtual void DataFill(int col, int row, short dataType, short fGetData, ref short cancel)
        {
            _DSpreadEvents_DataFillEvent e = new _DSpreadEvents_DataFillEvent(col, row, dataType, fGetData, cancel);
            parent.RaiseOnDataFill(parent, e);
            cancel = e.cancel;
        }
        public virtual void DblClick(int col, int row)
        {
            _DSpreadEvents_DblClickEvent e = new _DSpreadEvents_DblClickEvent(col, row);
            parent.RaiseOnDblClick(parent, e);
        }
        /// <summary>
        /// Boolean and short version of ScriptDragDropBlock. action, dataOnly and cancel are
        /// written back in that order after handlers return.
        /// </summary>
        public virtual void DragDropBlock(int col, int row, int col2, int row2, int newCol, int newRow, int newCol2, int newRow2, bool overwrite, ref short action, ref bool dataOnly, ref bool cancel)
        {
            _DSpreadEvents_DragDropBlockEvent e = new _DSpreadEvents_DragDropBlockEvent(col, row, col2, row2, newCol, newRow, newCol2, newRow2, overwrite, action, dataOnly, cancel);
            parent.RaiseOnDragDropBlock(parent, e);
            action = e.action;
            dataOnly = e.dataOnly;
        cancel = e.cancel;
        }
        /// <summary>
        /// Forwards the device-context handle and bounds as plain ints. This method neither draws
        /// nor uses the handle, so any drawing must happen in the handlers.
        /// </summary>
        public virtual void DrawItem(int col, int row, int hDC, int left, int top, int right, int bottom, int style)
        {
            _DSpreadEvents_DrawItemEvent e = new _DSpreadEvents_DrawItemEvent(col, row, hDC, left, top, right, bottom, style);
            parent.RaiseOnDrawItem(parent, e);
        }
        /// <summary>
        /// One-way. The editError code is passed through uninterpreted.
        /// </summary>
        public virtual void EditError(int col, int row, short editError)
        {
            _DSpreadEvents_EditErrorEvent e = new _DSpreadEvents_EditErrorEvent(col, row, editError);
            parent.RaiseOnEditError(parent, e);
        }
        /// <summary>
        /// One-way. The mode and changeMade values are forwarded to the parent's edit-mode event.
        /// </summary>
        public virtual void EditMode(int col, int row, short mode, bool changeMade)
        {
            _DSpreadEvents_EditModeEvent e = new _DSpreadEvents_EditModeEvent(col, row, mode, changeMade);
            parent.RaiseOnEditModeEvent(parent, e);
        }
        /// <summary>
        /// One-way. rowIsLast arrives as an int, not a bool, and is stored as such.
        /// </summary>
        public virtual void EnterRow(int row, int rowIsLast)
        {
            _DSpreadEvents_EnterRowEvent e = new _DSpreadEvents_EnterRowEvent(row, rowIsLast);
            parent.RaiseOnEnterRow(parent, e);
        }
        /// <summary>
        /// cancel starts with the caller's value. If a handler sets e.cancel to true, true is
        /// written back through the ref parameter.
        /// </summary>
        public virtual void LeaveCell(int col, int row, int newCol, int newRow, ref bool cancel)
        {
            _DSpreadEvents_LeaveCellEvent e = new _DSpreadEvents_LeaveCellEvent(col, row, newCol, newRow, cancel);
            parent.RaiseOnLeaveCell(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// Only cancel returns. rowWasLast is a bool while newRowIsLast is an int, and both are
        /// stored as given.
        /// </summary>
        public virtual void LeaveRow(int row, bool rowWasLast, bool rowChanged, bool allCellsHaveData, int newRow, int newRowIsLast, ref bool cancel)
        {
            _DSpreadEvents_LeaveRowEvent e = new _DSpreadEvents_LeaveRowEvent(row, rowWasLast, rowChanged, allCellsHaveData, newRow, newRowIsLast, cancel);
            parent.RaiseOnLeaveRow(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// The abort flag is round-tripped. A handler setting e.abort makes the caller read that
        /// value back.
        /// </summary>
        public virtual void PrintAbort(ref bool abort)
        {
            _DSpreadEvents_PrintAbortEvent e = new _DSpreadEvents_PrintAbortEvent(abort);
            parent.RaiseOnPrintAbort(parent, e);
            abort = e.abort;
        }
        /// <summary>
        /// advanceNext is input only, and cancel comes back from the handler.
        /// </summary>
        public virtual void QueryAdvance(bool advanceNext, ref bool cancel)
        {
            _DSpreadEvents_QueryAdvanceEvent e = new _DSpreadEvents_QueryAdvanceEvent(advanceNext, cancel);
            parent.RaiseOnQueryAdvance(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// Example: a call with rowsLoaded 0 where a handler sets e.rowsLoaded to 20 and e.atBottom
        /// to true. After raising, the caller reads 20 and true, and atTop keeps its incoming value
        /// unless a handler changed it.
        /// </summary>
        public virtual void QueryData(int row, int rowsNeeded, ref int rowsLoaded, short direction, ref bool atTop, ref bool atBottom)
        {
            _DSpreadEvents_QueryDataEvent e = new _DSpreadEvents_QueryDataEvent(row, rowsNeeded, rowsLoaded, direction, atTop, atBottom);
            parent.RaiseOnQueryData(parent, e);
            rowsLoaded = e.rowsLoaded;
            atTop = e.atTop;
            atBottom = e.atBottom;
        }
        /// <summary>
        /// One-way. The handler cannot change anything the caller sees.
        /// </summary>
        public virtual void RightClick(short clickType, int col, int row, int mouseX, int mouseY)
        {
            _DSpreadEvents_RightClickEvent e = new _DSpreadEvents_RightClickEvent(clickType, col, row, mouseX, mouseY);
            parent.RaiseOnRightClick(parent, e);
        }
        /// <summary>
        /// One-way. The row range is forwarded as received.
        /// </summary>
        public virtual void RowHeightChange(int row1, int row2)
        {
            _DSpreadEvents_RowHeightChangeEvent e = new _DSpreadEvents_RowHeightChangeEvent(row1, row2);
            parent.RaiseOnRowHeightChange(parent, e);
        }
        /// <summary>
        /// One-way. The selection block and current cell are forwarded unnormalised.
        /// </summary>
        public virtual void SelChange(int blockCol, int blockRow, int blockCol2, int blockRow2, int curCol, int curRow)
        {
            _DSpreadEvents_SelChangeEvent e = new _DSpreadEvents_SelChangeEvent(blockCol, blockRow, blockCol2, blockRow2, curCol, curRow);
            parent.RaiseOnSelChange(parent, e);
        }
        /// <summary>
        /// One-way. Old and new positions are forwarded for handlers to compare.
        /// </summary>
        public virtual void TopLeftChange(int oldLeft, int oldTop, int newLeft, int newTop)
        {
            _DSpreadEvents_TopLeftChangeEvent e = new _DSpreadEvents_TopLeftChangeEvent(oldLeft, oldTop, newLeft, newTop);
            parent.RaiseOnTopLeftChange(parent, e);
        }
        /// <summary>
        /// One-way notification of a cell.
        /// </summary>
        public virtual void UserFormulaEntered(int col, int row)
        {
            _DSpreadEvents_UserFormulaEnteredEvent e = new _DSpreadEvents_UserFormulaEnteredEvent(col, row);
            parent.RaiseOnUserFormulaEntered(parent, e);
        }
        /// <summary>
        /// One-way. The row count is forwarded unchecked.
        /// </summary>
        public virtual void VirtualClearData(int row, int rowsBeingCleared)
        {
            _DSpreadEvents_VirtualClearDataEvent e = new _DSpreadEvents_VirtualClearDataEvent(row, rowsBeingCleared);
            parent.RaiseOnVirtualClearData(parent, e);
        }
        /// <summary>
        /// Only processed is written back. The text, printID and openMsgBox values are inputs.
        /// </summary>
        public virtual void PrintMsgBox(string text, int printID, bool openMsgBox, ref bool processed)
        {
            _DSpreadEvents_PrintMsgBoxEvent e = new _DSpreadEvents_PrintMsgBoxEvent(text, printID, openMsgBox, processed);
            parent.RaiseOnPrintMsgBox(parent, e);
            processed = e.processed;
        }
        /// <summary>
        /// One-way. selChange is forwarded without interpretation.
        /// </summary>
        public virtual void ComboCloseUp(int col, int row, short selChange)
        {
            _DSpreadEvents_ComboCloseUpEvent e = new _DSpreadEvents_ComboCloseUpEvent(col, row, selChange);
            parent.RaiseOnComboCloseUp(parent, e);
        }
        /// <summary>
        /// One-way notification of the cell whose list is opening.
        /// </summary>
        public virtual void ComboDropDown(int col, int row)
        {
            _DSpreadEvents_ComboDropDownEvent e = new _DSpreadEvents_ComboDropDownEvent(col, row);
            parent.RaiseOnComboDropDown(parent, e);
        }
        /// <summary>
        /// One-way notification of a selection change in a cell's list.
        /// </summary>
        public virtual void ComboSelChange(int col, int row)
        {
            _DSpreadEvents_ComboSelChangeEvent e = new _DSpreadEvents_ComboSelChangeEvent(col, row);
            parent.RaiseOnComboSelChange(parent, e);
        }
        /// <summary>
        /// multiLine, tipWidth, tipText and showTip all return from the argument object. For
        /// example, a handler setting tipText to "Total" and showTip to true passes both back to
        /// the caller.
        /// </summary>
        public virtual void TextTipFetch(int col, int row, ref short multiLine, ref int tipWidth, ref string tipText, ref bool showTip)
        {
            _DSpreadEvents_TextTipFetchEvent e = new _DSpreadEvents_TextTipFetchEvent(col, row, multiLine, tipWidth, tipText, showTip);
            parent.RaiseOnTextTipFetch(parent, e);
            multiLine = e.multiLine;
        tipWidth = e.tipWidth;
        tipText = e.tipText;
        showTip = e.showTip;
        }
        /// <summary>
        /// One-way notification of the edited cell. Nothing is copied back.
        /// </summary>
        public virtual void EditChange(int col, int row)
        {
            _DSpreadEvents_EditChangeEvent e = new _DSpreadEvents_EditChangeEvent(col, row);
            parent.RaiseOnEditChange(parent, e);
        }
    }
}
