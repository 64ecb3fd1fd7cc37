#pragma warning disable 1591

namespace AxFPSpread {
    
    
    /// <summary>
    /// This class contains the Host Control class 
    ///             that wraps the Spread OCX control.
    /// </summary>
    public partial class AxvaSpread : System.Windows.Forms.AxHost {

        /// <summary>
        /// Returns a double formula parameter from the control for the given index. The index is
        /// passed through to the control unchanged.
        /// </summary>
        public virtual double CFGetDoubleParam(short param) {
            // A null ocx means the control has not been created, or AttachInterfaces failed. The
            // call is refused with the AxHost state exception, which names the method and marks it
            // as a method invoke.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CFGetDoubleParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The value returned by the control is cast to double. If the control returns a
            // different type, the cast throws InvalidCastException.
            double returnValue = ((double)(this.ocx.CFGetDoubleParam(param)));
            return returnValue;
        }

        /// <summary>
        /// Connects the event sink to the control's connection point for the _DSpreadEvents
        /// interface. Every RaiseOn method below depends on this connection. Without it, grid
        /// events never reach the host's subscribers.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster is built before the cookie because the connection point needs a
                // live sink object to advise. Any exception here is caught and dropped. In that
                // case the control still works, but no events are forwarded, and cookie may stay
                // unset.
                this.eventMulticaster = new AxFPSpread.AxvaSpreadEventMulticaster(this);
                // The returned cookie is kept so that DetachSink can disconnect this same
                // connection later. If it is overwritten or lost, the sink can no longer be
                // unadvised.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FPSpread._DSpreadEvents));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Undoes CreateSink by disconnecting the connection point cookie. If CreateSink never set
        /// cookie, the call throws. That exception is caught here, so detaching always returns
        /// without raising an error.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Casts the raw control object to the _DSpreadSheet interface and stores it in ocx. A
        /// failed cast is caught and leaves ocx unchanged. Members that guard on a null ocx then
        /// throw InvalidActiveXStateException instead of a null reference error.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((FPSpread._DSpreadSheet)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Each RaiseOn method passes one control event to the host's subscribers. If nothing is
        /// attached, the method does nothing, so an event with no subscriber is simply discarded.
        /// Subscribers run on the thread that delivers the control event.
        /// </summary>
        internal void RaiseOnScriptKeyUp(object sender, _DSpreadEvents_ScriptKeyUpEvent e) {
            if ((this.a != null)) {
                this.a(sender, e);
            }
        }

        /// <summary>
        /// The drag and drop forwarders pass on the argument object as it was given. A subscriber
        /// that writes to its fields changes only that object.
        /// </summary>
        internal void RaiseOnOLECompleteDrag(object sender, _DSpreadEvents_OLECompleteDragEvent e) {
            if ((this.b != null)) {
                this.b(sender, e);
            }
        }

        internal void RaiseOnOLEDragDrop(object sender, _DSpreadEvents_OLEDragDropEvent e) {
            if ((this.c != null)) {
                this.c(sender, e);
            }
        }

        internal void RaiseOnOLEDragOver(object sender, _DSpreadEvents_OLEDragOverEvent e) {
            if ((this.d != null)) {
                this.d(sender, e);
            }
        }

        internal void RaiseOnOLEGiveFeedback(object sender, _DSpreadEvents_OLEGiveFeedbackEvent e) {
            if ((this.f != null)) {
                this.f(sender, e);
            }
        }

        internal void RaiseOnOLESetData(object sender, _DSpreadEvents_OLESetDataEvent e) {
            if ((this.g != null)) {
                this.g(sender, e);
            }
        }

        internal void RaiseOnOLEStartDrag(object sender, _DSpreadEvents_OLEStartDragEvent e) {
            if ((this.h != null)) {
                this.h(sender, e);
            }
        }

        /// <summary>
        /// Sorting comes in two events: BeforeUserSort, which carries col, state and defaultAction,
        /// and AfterUserSort, which carries only col.
        /// </summary>
        internal void RaiseOnBeforeUserSort(object sender, _DSpreadEvents_BeforeUserSortEvent e) {
            if ((this.i != null)) {
                this.i(sender, e);
            }
        }

        internal void RaiseOnAfterUserSort(object sender, _DSpreadEvents_AfterUserSortEvent e) {
            if ((this.j != null)) {
                this.j(sender, e);
            }
        }

        internal void RaiseOnKeyDownEvent(object sender, _DSpreadEvents_KeyDownEvent e) {
            if ((this.k != null)) {
                this.k(sender, e);
            }
        }

        internal void RaiseOnKeyPressEvent(object sender, _DSpreadEvents_KeyPressEvent e) {
            if ((this.l != null)) {
                this.l(sender, e);
            }
        }

        internal void RaiseOnKeyUpEvent(object sender, _DSpreadEvents_KeyUpEvent e) {
            if ((this.m != null)) {
                this.m(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _DSpreadEvents_MouseDownEvent e) {
            if ((this.n != null)) {
                this.n(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _DSpreadEvents_MouseMoveEvent e) {
            if ((this.o != null)) {
                this.o(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, _DSpreadEvents_MouseUpEvent e) {
            if ((this.p != null)) {
                this.p(sender, e);
            }
        }

        /// <summary>
        /// The Script-prefixed forwarders carry argument types that hold object-typed fields, where
        /// the matching plain event uses short or bool fields. A subscriber must unbox them
        /// according to the value the control actually supplies.
        /// </summary>
        internal void RaiseOnScriptCustomFunction(object sender, _DSpreadEvents_ScriptCustomFunctionEvent e) {
            if ((this.q != null)) {
                this.q(sender, e);
            }
        }

        internal void RaiseOnScriptDataFill(object sender, _DSpreadEvents_ScriptDataFillEvent e) {
            if ((this.r != null)) {
                this.r(sender, e);
            }
        }

        internal void RaiseOnScriptDragDropBlock(object sender, _DSpreadEvents_ScriptDragDropBlockEvent e) {
            if ((this.s != null)) {
                this.s(sender, e);
            }
        }

        internal void RaiseOnScriptLeaveCell(object sender, _DSpreadEvents_ScriptLeaveCellEvent e) {
            if ((this.t != null)) {
                this.t(sender, e);
            }
        }

        internal void RaiseOnScriptLeaveRow(object sender, _DSpreadEvents_ScriptLeaveRowEvent e) {
            if ((this.u != null)) {
                this.u(sender, e);
            }
        }

        internal void RaiseOnScriptPrintAbort(object sender, _DSpreadEvents_ScriptPrintAbortEvent e) {
            if ((this.v != null)) {
                this.v(sender, e);
            }
        }

        internal void RaiseOnScriptQueryAdvance(object sender, _DSpreadEvents_ScriptQueryAdvanceEvent e) {
            if ((this.w != null)) {
                this.w(sender, e);
            }
        }

        internal void RaiseOnScriptQueryData(object sender, _DSpreadEvents_ScriptQueryDataEvent e) {
            if ((this.z != null)) {
                this.z(sender, e);
            }
        }

        internal void RaiseOnScriptPrintMsgBox(object sender, _DSpreadEvents_ScriptPrintMsgBoxEvent e) {
            if ((this.aa != null)) {
                this.aa(sender, e);
            }
        }

        internal void RaiseOnScriptTextTipFetch(object sender, _DSpreadEvents_ScriptTextTipFetchEvent e) {
            if ((this.ab != null)) {
                this.ab(sender, e);
            }
        }

        internal void RaiseOnScriptOLECompleteDrag(object sender, _DSpreadEvents_ScriptOLECompleteDragEvent e) {
            if ((this.ac != null)) {
                this.ac(sender, e);
            }
        }

        internal void RaiseOnScriptOLEDragDrop(object sender, _DSpreadEvents_ScriptOLEDragDropEvent e) {
            if ((this.ad != null)) {
                this.ad(sender, e);
            }
        }

        internal void RaiseOnScriptOLEDragOver(object sender, _DSpreadEvents_ScriptOLEDragOverEvent e) {
            if ((this.ae != null)) {
                this.ae(sender, e);
            }
        }

        internal void RaiseOnScriptOLEGiveFeedback(object sender, _DSpreadEvents_ScriptOLEGiveFeedbackEvent e) {
            if ((this.af != null)) {
                this.af(sender, e);
            }
        }

        internal void RaiseOnScriptOLEStartDrag(object sender, _DSpreadEvents_ScriptOLEStartDragEvent e) {
            if ((this.ag != null)) {
                this.ag(sender, e);
            }
        }

        internal void RaiseOnScriptBeforeUserSort(object sender, _DSpreadEvents_ScriptBeforeUserSortEvent e) {
            if ((this.ah != null)) {
                this.ah(sender, e);
            }
        }

        internal void RaiseOnScriptKeyDown(object sender, _DSpreadEvents_ScriptKeyDownEvent e) {
            if ((this.ai != null)) {
                this.ai(sender, e);
            }
        }

        internal void RaiseOnScriptKeyPress(object sender, _DSpreadEvents_ScriptKeyPressEvent e) {
            if ((this.aj != null)) {
                this.aj(sender, e);
            }
        }

        /// <summary>
        /// From this point on, the forwarders handle the plain events that use typed argument
        /// fields.
        /// </summary>
        internal void RaiseOnAdvance(object sender, _DSpreadEvents_AdvanceEvent e) {
            if ((this.ak != null)) {
                this.ak(sender, e);
            }
        }

        internal void RaiseOnBlockSelected(object sender, _DSpreadEvents_BlockSelectedEvent e) {
            if ((this.al != null)) {
                this.al(sender, e);
            }
        }

        internal void RaiseOnButtonClicked(object sender, _DSpreadEvents_ButtonClickedEvent e) {
            if ((this.am != null)) {
                this.am(sender, e);
            }
        }

        internal void RaiseOnChange(object sender, _DSpreadEvents_ChangeEvent e) {
            if ((this.an != null)) {
                this.an(sender, e);
            }
        }

        internal void RaiseOnClickEvent(object sender, _DSpreadEvents_ClickEvent e) {
            if ((this.ao != null)) {
                this.ao(sender, e);
            }
        }

        internal void RaiseOnColWidthChange(object sender, _DSpreadEvents_ColWidthChangeEvent e) {
            if ((this.ap != null)) {
                this.ap(sender, e);
            }
        }

        internal void RaiseOnCustomFunction(object sender, _DSpreadEvents_CustomFunctionEvent e) {
            if ((this.aq != null)) {
                this.aq(sender, e);
            }
        }

        internal void RaiseOnDataColConfig(object sender, _DSpreadEvents_DataColConfigEvent e) {
            if ((this.ar != null)) {
                this.ar(sender, e);
            }
        }

        internal void RaiseOnDataFill(object sender, _DSpreadEvents_DataFillEvent e) {
            if ((this.at != null)) {
                this.at(sender, e);
            }
        }

        internal void RaiseOnDblClick(object sender, _DSpreadEvents_DblClickEvent e) {
            if ((this.au != null)) {
                this.au(sender, e);
            }
        }

        internal void RaiseOnDragDropBlock(object sender, _DSpreadEvents_DragDropBlockEvent e) {
            if ((this.av != null)) {
                this.av(sender, e);
            }
        }

        internal void RaiseOnDrawItem(object sender, _DSpreadEvents_DrawItemEvent e) {
            if ((this.aw != null)) {
                this.aw(sender, e);
            }
        }

        internal void RaiseOnEditError(object sender, _DSpreadEvents_EditErrorEvent e) {
            if ((this.ax != null)) {
                this.ax(sender, e);
            }
        }

        internal void RaiseOnEditModeEvent(object sender, _DSpreadEvents_EditModeEvent e) {
            if ((this.ay != null)) {
                this.ay(sender, e);
            }
        }

        internal void RaiseOnEnterRow(object sender, _DSpreadEvents_EnterRowEvent e) {
            if ((this.az != null)) {
                this.az(sender, e);
            }
        }

        /// <summary>
        /// LeaveCell and LeaveRow carry a cancel field. Its value is stored on the argument object
        /// and is not read anywhere in this class.
        /// </summary>
        internal void RaiseOnLeaveCell(object sender, _DSpreadEvents_LeaveCellEvent e) {
            if ((this.ba != null)) {
                this.ba(sender, e);
            }
        }

        internal void RaiseOnLeaveRow(object sender, _DSpreadEvents_LeaveRowEvent e) {
            if ((this.bb != null)) {
                this.bb(sender, e);
            }
        }

        internal void RaiseOnPrintAbort(object sender, _DSpreadEvents_PrintAbortEvent e) {
            if ((this.bc != null)) {
                this.bc(sender, e);
            }
        }

        internal void RaiseOnQueryAdvance(object sender, _DSpreadEvents_QueryAdvanceEvent e) {
            if ((this.bd != null)) {
                this.bd(sender, e);
            }
        }

        internal void RaiseOnQueryData(object sender, _DSpreadEvents_QueryDataEvent e) {
            if ((this.be != null)) {
                this.be(sender, e);
            }
        }

        internal void RaiseOnRightClick(object sender, _DSpreadEvents_RightClickEvent e) {
            if ((this.bf != null)) {
                this.bf(sender, e);
            }
        }

        internal void RaiseOnRowHeightChange(object sender, _DSpreadEvents_RowHeightChangeEvent e) {
            if ((this.bg != null)) {
                this.bg(sender, e);
            }
        }

        internal void RaiseOnSelChange(object sender, _DSpreadEvents_SelChangeEvent e) {
            if ((this.bh != null)) {
                this.bh(sender, e);
            }
        }

        internal void RaiseOnTopLeftChange(object sender, _DSpreadEvents_TopLeftChangeEvent e) {
            if ((this.bi != null)) {
                this.bi(sender, e);
            }
        }

        internal void RaiseOnUserFormulaEntered(object sender, _DSpreadEvents_UserFormulaEnteredEvent e) {
            if ((this.bj != null)) {
                this.bj(sender, e);
            }
        }

        /// <summary>
        /// Forwards the VirtualClearData event unchanged.
        /// </summary>
        internal void RaiseOnVirtualClearData(object sender, _DSpreadEvents_VirtualClearDataEvent e) {
            if ((this.bk != null)) {
                this.bk(sender, e);
            }
        }

        internal void RaiseOnPrintMsgBox(object sender, _DSpreadEvents_PrintMsgBoxEvent e) {
            if ((this.bl != null)) {
                this.bl(sender, e);
            }
        }

        internal void RaiseOnComboCloseUp(object sender, _DSpreadEvents_ComboCloseUpEvent e) {
            if ((this.bm != null)) {
                this.bm(sender, e);
            }
        }

        internal void RaiseOnComboDropDown(object sender, _DSpreadEvents_ComboDropDownEvent e) {
            if ((this.bn != null)) {
                this.bn(sender, e);
            }
        }

        internal void RaiseOnComboSelChange(object sender, _DSpreadEvents_ComboSelChangeEvent e) {
            if ((this.bo != null)) {
                this.bo(sender, e);
            }
        }

        internal void RaiseOnTextTipFetch(object sender, _DSpreadEvents_TextTipFetchEvent e) {
            if ((this.bp != null)) {
                this.bp(sender, e);
            }
        }

        internal void RaiseOnEditChange(object sender, _DSpreadEvents_EditChangeEvent e) {
            if ((this.bq != null)) {
                this.bq(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptKeyUpEvent {
        
        /// <summary>
        /// keyCode is typed object here, while KeyDownEvent and KeyUpEvent use short for keyCode.
        /// </summary>
        public object keyCode;
        
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptKeyUpEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptKeyUpEvent(object keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLECompleteDragEvent {
        
        public int effect;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLECompleteDragEvent class.
        /// </summary>
        public _DSpreadEvents_OLECompleteDragEvent(int effect) {
            this.effect = effect;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLEGiveFeedbackEvent {
        
        public int effect;
        
        public bool defaultCursors;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLEGiveFeedbackEvent class.
        /// </summary>
        public _DSpreadEvents_OLEGiveFeedbackEvent(int effect, bool defaultCursors) {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLESetDataEvent {
        
        /// <summary>
        /// data holds the control's fpDataObject reference as passed in. This class makes no copy
        /// of it.
        /// </summary>
        public FPSpread.fpDataObject data;
        
        public short dataFormat;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLESetDataEvent class.
        /// </summary>
        public _DSpreadEvents_OLESetDataEvent(FPSpread.fpDataObject data, short dataFormat) {
            this.data = data;
            this.dataFormat = dataFormat;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLEStartDragEvent {
        
        public FPSpread.fpDataObject data;
        
        public int allowedEffects;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLEStartDragEvent class.
        /// </summary>
        public _DSpreadEvents_OLEStartDragEvent(FPSpread.fpDataObject data, int allowedEffects) {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_BeforeUserSortEvent {
        
        public int col;
        
        /// <summary>
        /// state and defaultAction are plain ints. Their meaning is set by the control, and this
        /// class does not interpret them.
        /// </summary>
        public int state;
        
        public int defaultAction;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_BeforeUserSortEvent class.
        /// </summary>
        public _DSpreadEvents_BeforeUserSortEvent(int col, int state, int defaultAction) {
            this.col = col;
            this.state = state;
            this.defaultAction = defaultAction;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_AfterUserSortEvent {
        
        public int col;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_AfterUserSortEvent class.
        /// </summary>
        public _DSpreadEvents_AfterUserSortEvent(int col) {
            this.col = col;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_KeyDownEvent {
        
        public short keyCode;
        
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_KeyDownEvent class.
        /// </summary>
        public _DSpreadEvents_KeyDownEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_KeyPressEvent {
        
        public short keyAscii;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_KeyPressEvent class.
        /// </summary>
        public _DSpreadEvents_KeyPressEvent(short keyAscii) {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_KeyUpEvent {
        
        public short keyCode;
        
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_KeyUpEvent class.
        /// </summary>
        public _DSpreadEvents_KeyUpEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptCustomFunctionEvent {
        
        public string functionName;
        
        /// <summary>
        /// parameterCnt is a short, so a count above 32767 cannot be represented.
        /// </summary>
        public short parameterCnt;
        
        public int col;
        
        public int row;
        
        /// <summary>
        /// status is typed object in the script variant, while CustomFunctionEvent uses short.
        /// </summary>
        public object status;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptCustomFunctionEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptCustomFunctionEvent(string functionName, short parameterCnt, int col, int row, object status) {
            this.functionName = functionName;
            this.parameterCnt = parameterCnt;
            this.col = col;
            this.row = row;
            this.status = status;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptDataFillEvent {
        
        public int col;
        
        public int row;
        
        public short dataType;
        
        public short fGetData;
        
        public object cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptDataFillEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptDataFillEvent(int col, int row, short dataType, short fGetData, object cancel) {
            this.col = col;
            this.row = row;
            this.dataType = dataType;
            this.fGetData = fGetData;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptDragDropBlockEvent {
        
        /// <summary>
        /// The block is described by two corners, (col,row) to (col2,row2), and the destination by
        /// (newCol,newRow) to (newCol2,newRow2). No ordering between the two corners is checked
        /// here.
        /// </summary>
        public int col;
        
        public int row;
        
        public int col2;
        
        public int row2;
        
        public int newCol;
        
        public int newRow;
        
        public int newCol2;
        
        public int newRow2;
        
        public bool overwrite;
        
        public object action;
        
        public object dataOnly;
        
        public object cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptDragDropBlockEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptDragDropBlockEvent(int col, int row, int col2, int row2, int newCol, int newRow, int newCol2, int newRow2, bool overwrite, object action, object dataOnly, object cancel) {
            this.col = col;
            this.row = row;
            this.col2 = col2;
            this.row2 = row2;
            this.newCol = newCol;
            this.newRow = newRow;
            this.newCol2 = newCol2;
            this.newRow2 = newRow2;
            this.overwrite = overwrite;
            this.action = action;
            this.dataOnly = dataOnly;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptLeaveCellEvent {
        
        public int col;
        
        public int row;
        
        public int newCol;
        
        public int newRow;
        
        public object cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptLeaveCellEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptLeaveCellEvent(int col, int row, int newCol, int newRow, object cancel) {
            this.col = col;
            this.row = row;
            this.newCol = newCol;
            this.newRow = newRow;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptLeaveRowEvent {
        
        public int row;
        
        public bool rowWasLast;
        
        public bool rowChanged;
        
        public bool allCellsHaveData;
        
        public int newRow;
        
        /// <summary>
        /// newRowIsLast is an int, while rowWasLast is a bool. Both types are kept as they are
        /// declared.
        /// </summary>
        public int newRowIsLast;
        
        public object cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptLeaveRowEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptLeaveRowEvent(int row, bool rowWasLast, bool rowChanged, bool allCellsHaveData, int newRow, int newRowIsLast, object cancel) {
            this.row = row;
            this.rowWasLast = rowWasLast;
            this.rowChanged = rowChanged;
            this.allCellsHaveData = allCellsHaveData;
            this.newRow = newRow;
            this.newRowIsLast = newRowIsLast;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptPrintAbortEvent {
        
        public object abort;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptPrintAbortEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptPrintAbortEvent(object abort) {
            this.abort = abort;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptQueryAdvanceEvent {
        
        public bool advanceNext;
        
        public object cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptQueryAdvanceEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptQueryAdvanceEvent(bool advanceNext, object cancel) {
            this.advanceNext = advanceNext;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptQueryDataEvent {
        
        public int row;
        
        public int rowsNeeded;
        
        public object rowsLoaded;
        
        public short direction;
        
        public object atTop;
        
        public object atBottom;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptQueryDataEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptQueryDataEvent(int row, int rowsNeeded, object rowsLoaded, short direction, object atTop, object atBottom) {
            this.row = row;
            this.rowsNeeded = rowsNeeded;
            this.rowsLoaded = rowsLoaded;
            this.direction = direction;
            this.atTop = atTop;
            this.atBottom = atBottom;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptPrintMsgBoxEvent {
        
        public string text;
        
        public int printID;
        
        public bool openMsgBox;
        
        public object processed;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptPrintMsgBoxEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptPrintMsgBoxEvent(string text, int printID, bool openMsgBox, object processed) {
            this.text = text;
            this.printID = printID;
            this.openMsgBox = openMsgBox;
            this.processed = processed;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptTextTipFetchEvent {
        
        public int col;
        
        public int row;
        
        public object multiLine;
        
        public object tipWidth;
        
        public object tipText;
        
        public object showTip;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptTextTipFetchEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptTextTipFetchEvent(int col, int row, object multiLine, object tipWidth, object tipText, object showTip) {
            this.col = col;
            this.row = row;
            this.multiLine = multiLine;
            this.tipWidth = tipWidth;
            this.tipText = tipText;
            this.showTip = showTip;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptOLECompleteDragEvent {
        
        public object effect;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptOLECompleteDragEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptOLECompleteDragEvent(object effect) {
            this.effect = effect;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptOLEGiveFeedbackEvent {
        
        public object effect;
        
        public object defaultCursors;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptOLEGiveFeedbackEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptOLEGiveFeedbackEvent(object effect, object defaultCursors) {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptOLEStartDragEvent {
        
        public object data;
        
        public object allowedEffects;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptOLEStartDragEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptOLEStartDragEvent(object data, object allowedEffects) {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptBeforeUserSortEvent {
        
        public int col;
        
        public int state;
        
        public object defaultAction;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptBeforeUserSortEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptBeforeUserSortEvent(int col, int state, object defaultAction) {
            this.col = col;
            this.state = state;
            this.defaultAction = defaultAction;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptKeyDownEvent {
        
        public object keyCode;
        
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptKeyDownEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptKeyDownEvent(object keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptKeyPressEvent {
        
        public object keyAscii;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptKeyPressEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptKeyPressEvent(object keyAscii) {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_AdvanceEvent {
        
        public bool advanceNext;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_AdvanceEvent class.
        /// </summary>
        public _DSpreadEvents_AdvanceEvent(bool advanceNext) {
            this.advanceNext = advanceNext;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_BlockSelectedEvent {
        
        /// <summary>
        /// The selected block spans (blockCol,blockRow) to (blockCol2,blockRow2), stored exactly as
        /// supplied.
        /// </summary>
        public int blockCol;
        
        public int blockRow;
        
        public int blockCol2;
        
        public int blockRow2;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_BlockSelectedEvent class.
        /// </summary>
        public _DSpreadEvents_BlockSelectedEvent(int blockCol, int blockRow, int blockCol2, int blockRow2) {
            this.blockCol = blockCol;
            this.blockRow = blockRow;
            this.blockCol2 = blockCol2;
            this.blockRow2 = blockRow2;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ButtonClickedEvent {
        
        public int col;
        
        public int row;
        
        public short buttonDown;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ButtonClickedEvent class.
        /// </summary>
        public _DSpreadEvents_ButtonClickedEvent(int col, int row, short buttonDown) {
            this.col = col;
            this.row = row;
            this.buttonDown = buttonDown;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ChangeEvent {
        
        public int col;
        
        public int row;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ChangeEvent class.
        /// </summary>
        public _DSpreadEvents_ChangeEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ClickEvent {
        
        public int col;
        
        public int row;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ClickEvent class.
        /// </summary>
        public _DSpreadEvents_ClickEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ColWidthChangeEvent {
        
        /// <summary>
        /// col1 and col2 are stored as given. No ordering between them is enforced.
        /// </summary>
        public int col1;
        
        public int col2;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ColWidthChangeEvent class.
        /// </summary>
        public _DSpreadEvents_ColWidthChangeEvent(int col1, int col2) {
            this.col1 = col1;
            this.col2 = col2;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_CustomFunctionEvent {
        
        public string functionName;
        
        public short parameterCnt;
        
        public int col;
        
        public int row;
        
        public short status;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_CustomFunctionEvent class.
        /// </summary>
        public _DSpreadEvents_CustomFunctionEvent(string functionName, short parameterCnt, int col, int row, short status) {
            this.functionName = functionName;
            this.parameterCnt = parameterCnt;
            this.col = col;
            this.row = row;
            this.status = status;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_DataColConfigEvent {
        
        public int col;
        
        public string dataField;
        
        public short dataType;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_DataColConfigEvent class.
        /// </summary>
        public _DSpreadEvents_DataColConfigEvent(int col, string dataField, short dataType) {
            this.col = col;
            this.dataField = dataField;
            this.dataType = dataType;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_DataFillEvent {
        
        public int col;
        
        public int row;
        
        public short dataType;
        
        public short fGetData;
        
        public short cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_DataFillEvent class.
        /// </summary>
        public _DSpreadEvents_DataFillEvent(int col, int row, short dataType, short fGetData, short cancel) {
            this.col = col;
            this.row = row;
            this.dataType = dataType;
            this.fGetData = fGetData;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_DblClickEvent {
        
        public int col;
        
        public int row;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_DblClickEvent class.
        /// </summary>
        public _DSpreadEvents_DblClickEvent(int col, int row) {
            this.col = col;
            this.row = row;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_DragDropBlockEvent {
        
        public int col;
        
        public int row;
        
        public int col2;
        
        public int row2;
        
        public int newCol;
        
        public int newRow;
        
        public int newCol2;
        
        public int newRow2;
        
        public bool overwrite;
        
        public short action;
        
        public bool dataOnly;
        
        public bool cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_DragDropBlockEvent class.
        /// </summary>
        public _DSpreadEvents_DragDropBlockEvent(int col, int row, int col2, int row2, int newCol, int newRow, int newCol2, int newRow2, bool overwrite, short action, bool dataOnly, bool cancel) {
            this.col = col;
            this.row = row;
            this.col2 = col2;
            this.row2 = row2;
            this.newCol = newCol;
            this.newRow = newRow;
            this.newCol2 = newCol2;
            this.newRow2 = newRow2;
            this.overwrite = overwrite;
            this.action = action;
            this.dataOnly = dataOnly;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_DrawItemEvent {
        
        public int col;
        
        public int row;
        
        /// <summary>
        /// hDC is held as a 32-bit int.
        /// </summary>
        public int hDC;
        
        /// <summary>
        /// left, top, right and bottom are stored independently. No check ensures that right is at
        /// least left, or that bottom is at least top.
        /// </summary>
        public int left;
        
        public int top;
        
        public int right;
        
        public int bottom;
        
        public int style;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_DrawItemEvent class.
        /// </summary>
        public _DSpreadEvents_DrawItemEvent(int col, int row, int hDC, int left, int top, int right, int bottom, int style) {
            this.col = col;
            this.row = row;
            this.hDC = hDC;
            this.left = left;
            this.top = top;
            this.right = right;
            this.bottom = bottom;
            this.style = style;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_EditErrorEvent {
        
        public int col;
        
        public int row;
        
        public short editError;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_EditErrorEvent class.
        /// </summary>
        public _DSpreadEvents_EditErrorEvent(int col, int row, short editError) {
            this.col = col;
            this.row = row;
            this.editError = editError;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_EditModeEvent {
        
        public int col;
        
        public int row;
        
        public short mode;
        
        public bool changeMade;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_EditModeEvent class.
        /// </summary>
        public _DSpreadEvents_EditModeEvent(int col, int row, short mode, bool changeMade) {
            this.col = col;
            this.row = row;
            this.mode = mode;
            this.changeMade = changeMade;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_EnterRowEvent {
        
        public int row;
        
        /// <summary>
        /// rowIsLast is an int, not a bool. This matches newRowIsLast in the leave-row events.
        /// </summary>
        public int rowIsLast;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_EnterRowEvent class.
        /// </summary>
        public _DSpreadEvents_EnterRowEvent(int row, int rowIsLast) {
            this.row = row;
            this.rowIsLast = rowIsLast;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_LeaveCellEvent {
        
        public int col;
        
        public int row;
        
        public int newCol;
        
        public int newRow;
        
        public bool cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_LeaveCellEvent class.
        /// </summary>
        public _DSpreadEvents_LeaveCellEvent(int col, int row, int newCol, int newRow, bool cancel) {
            this.col = col;
            this.row = row;
            this.newCol = newCol;
            this.newRow = newRow;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_LeaveRowEvent {
        
        public int row;
        
        public bool rowWasLast;
        
        public bool rowChanged;
        
        public bool allCellsHaveData;
        
        public int newRow;
        
        public int newRowIsLast;
        
        public bool cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_LeaveRowEvent class.
        /// </summary>
        public _DSpreadEvents_LeaveRowEvent(int row, bool rowWasLast, bool rowChanged, bool allCellsHaveData, int newRow, int newRowIsLast, bool cancel) {
            this.row = row;
            this.rowWasLast = rowWasLast;
            this.rowChanged = rowChanged;
            this.allCellsHaveData = allCellsHaveData;
            this.newRow = newRow;
            this.newRowIsLast = newRowIsLast;
            this.cancel = cancel;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_PrintAbortEvent {
        
        public bool abort;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_PrintAbortEvent class.
        /// </summary>
        public _DSpreadEvents_PrintAbortEvent(bool abort) {
            this.abort = abort;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_QueryAdvanceEvent {
        
        /// <summary>
        /// advanceNext and cancel are bools here. The script variant holds cancel as an object.
        /// </summary>
        public bool advanceNext;
        
        public bool cancel;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_QueryAdvanceEvent class.
        /// </summary>
        public _DSpreadEvents_QueryAdvanceEvent(bool advanceNext, bool cancel) {
            this.advanceNext = advanceNext;
            this.cancel = cancel;
        }
    }
}

#pragma warning restore 1591
