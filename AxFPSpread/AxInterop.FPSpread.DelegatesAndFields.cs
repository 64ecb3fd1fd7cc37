/*
 * Declares the handler delegates and mutable event-data classes for the grid and its print
 * preview, the COM event sink that feeds the preview's events to .NET handlers, and the handler
 * storage of AxvaSpread. When the preview control fires an event,
 * AxvaSpreadPreviewEventMulticaster wraps the arguments in a newly built event-data object. It
 * hands that object, with the owning AxvaSpreadPreview, to one of that control's RaiseOn methods,
 * then writes each by-ref argument back from the object's fields, so a handler's edits reach the
 * control. The event-data classes expose plain public fields for that round trip, and their
 * Script-prefixed variants hold every value as object. In AxvaSpread, private __g_ properties
 * forward event names onto short-named delegate fields.
 */
namespace AxFPSpread {
    using System.Windows.Forms;

    /// <summary>
    /// Host-side handler types for the grid events. Each one receives the AxvaSpread that raised
    /// the event as sender and the event-data object that the multicaster built.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptKeyUpEventHandler(object sender, _DSpreadEvents_ScriptKeyUpEvent e);

    /// <summary>
    /// Starts the grid's drag-and-drop handler types. For OLEDragDrop and OLEDragOver, the matching
    /// event-data classes appear below with public, writable fields, so a handler can both read and
    /// change what it is given.
    /// </summary>
    public delegate void _DSpreadEvents_OLECompleteDragEventHandler(object sender, _DSpreadEvents_OLECompleteDragEvent e);

    /// <summary>
    /// A handler finds the data object, effect, button, shift and float x and y as fields of e.
    /// Nothing in the class stops it from assigning any of them, and data may even be set to null.
    /// </summary>
    public delegate void _DSpreadEvents_OLEDragDropEventHandler(object sender, _DSpreadEvents_OLEDragDropEvent e);

    /// <summary>
    /// Its e carries the same six fields as OLEDragDrop's plus a short state, and state is the last
    /// constructor argument.
    /// </summary>
    public delegate void _DSpreadEvents_OLEDragOverEventHandler(object sender, _DSpreadEvents_OLEDragOverEvent e);

    public delegate void _DSpreadEvents_OLEGiveFeedbackEventHandler(object sender, _DSpreadEvents_OLEGiveFeedbackEvent e);

    public delegate void _DSpreadEvents_OLESetDataEventHandler(object sender, _DSpreadEvents_OLESetDataEvent e);

    public delegate void _DSpreadEvents_OLEStartDragEventHandler(object sender, _DSpreadEvents_OLEStartDragEvent e);

    public delegate void _DSpreadEvents_BeforeUserSortEventHandler(object sender, _DSpreadEvents_BeforeUserSortEvent e);

    public delegate void _DSpreadEvents_AfterUserSortEventHandler(object sender, _DSpreadEvents_AfterUserSortEvent e);

    public delegate void _DSpreadEvents_KeyDownEventHandler(object sender, _DSpreadEvents_KeyDownEvent e);

    public delegate void _DSpreadEvents_KeyPressEventHandler(object sender, _DSpreadEvents_KeyPressEvent e);

    public delegate void _DSpreadEvents_KeyUpEventHandler(object sender, _DSpreadEvents_KeyUpEvent e);

    /// <summary>
    /// The grid's three mouse handler types get button and shift as short and x and y as int,
    /// whereas the drag handlers above get float coordinates.
    /// </summary>
    public delegate void _DSpreadEvents_MouseDownEventHandler(object sender, _DSpreadEvents_MouseDownEvent e);

    public delegate void _DSpreadEvents_MouseMoveEventHandler(object sender, _DSpreadEvents_MouseMoveEvent e);

    public delegate void _DSpreadEvents_MouseUpEventHandler(object sender, _DSpreadEvents_MouseUpEvent e);

    /// <summary>
    /// Script-prefixed handler types follow. Of their event-data classes, ScriptOLEDragDrop and
    /// ScriptOLEDragOver are declared below, and every field in them is typed object.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptCustomFunctionEventHandler(object sender, _DSpreadEvents_ScriptCustomFunctionEvent e);

    public delegate void _DSpreadEvents_ScriptDataFillEventHandler(object sender, _DSpreadEvents_ScriptDataFillEvent e);

    public delegate void _DSpreadEvents_ScriptDragDropBlockEventHandler(object sender, _DSpreadEvents_ScriptDragDropBlockEvent e);

    public delegate void _DSpreadEvents_ScriptLeaveCellEventHandler(object sender, _DSpreadEvents_ScriptLeaveCellEvent e);

    public delegate void _DSpreadEvents_ScriptLeaveRowEventHandler(object sender, _DSpreadEvents_ScriptLeaveRowEvent e);

    public delegate void _DSpreadEvents_ScriptPrintAbortEventHandler(object sender, _DSpreadEvents_ScriptPrintAbortEvent e);

    public delegate void _DSpreadEvents_ScriptQueryAdvanceEventHandler(object sender, _DSpreadEvents_ScriptQueryAdvanceEvent e);

    public delegate void _DSpreadEvents_ScriptQueryDataEventHandler(object sender, _DSpreadEvents_ScriptQueryDataEvent e);

    public delegate void _DSpreadEvents_ScriptPrintMsgBoxEventHandler(object sender, _DSpreadEvents_ScriptPrintMsgBoxEvent e);

    public delegate void _DSpreadEvents_ScriptTextTipFetchEventHandler(object sender, _DSpreadEvents_ScriptTextTipFetchEvent e);

    public delegate void _DSpreadEvents_ScriptOLECompleteDragEventHandler(object sender, _DSpreadEvents_ScriptOLECompleteDragEvent e);

    /// <summary>
    /// e mirrors the OLEDragDrop fields but boxes each value, so a handler must check the stored
    /// type before unboxing. For example, (float)e.x over a boxed double throws
    /// InvalidCastException, and unboxing a null field to a value type throws
    /// NullReferenceException.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptOLEDragDropEventHandler(object sender, _DSpreadEvents_ScriptOLEDragDropEvent e);

    /// <summary>
    /// Same object-typed layout as ScriptOLEDragDrop, plus a state field that is also an object.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptOLEDragOverEventHandler(object sender, _DSpreadEvents_ScriptOLEDragOverEvent e);

    public delegate void _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler(object sender, _DSpreadEvents_ScriptOLEGiveFeedbackEvent e);

    public delegate void _DSpreadEvents_ScriptOLEStartDragEventHandler(object sender, _DSpreadEvents_ScriptOLEStartDragEvent e);

    public delegate void _DSpreadEvents_ScriptBeforeUserSortEventHandler(object sender, _DSpreadEvents_ScriptBeforeUserSortEvent e);

    public delegate void _DSpreadEvents_ScriptKeyDownEventHandler(object sender, _DSpreadEvents_ScriptKeyDownEvent e);

    public delegate void _DSpreadEvents_ScriptKeyPressEventHandler(object sender, _DSpreadEvents_ScriptKeyPressEvent e);

    public delegate void _DSpreadEvents_AdvanceEventHandler(object sender, _DSpreadEvents_AdvanceEvent e);

    public delegate void _DSpreadEvents_BlockSelectedEventHandler(object sender, _DSpreadEvents_BlockSelectedEvent e);

    public delegate void _DSpreadEvents_ButtonClickedEventHandler(object sender, _DSpreadEvents_ButtonClickedEvent e);

    public delegate void _DSpreadEvents_ChangeEventHandler(object sender, _DSpreadEvents_ChangeEvent e);

    public delegate void _DSpreadEvents_ClickEventHandler(object sender, _DSpreadEvents_ClickEvent e);

    public delegate void _DSpreadEvents_ColWidthChangeEventHandler(object sender, _DSpreadEvents_ColWidthChangeEvent e);

    public delegate void _DSpreadEvents_CustomFunctionEventHandler(object sender, _DSpreadEvents_CustomFunctionEvent e);

    public delegate void _DSpreadEvents_DataColConfigEventHandler(object sender, _DSpreadEvents_DataColConfigEvent e);

    public delegate void _DSpreadEvents_DataFillEventHandler(object sender, _DSpreadEvents_DataFillEvent e);

    public delegate void _DSpreadEvents_DblClickEventHandler(object sender, _DSpreadEvents_DblClickEvent e);

    public delegate void _DSpreadEvents_DragDropBlockEventHandler(object sender, _DSpreadEvents_DragDropBlockEvent e);

    public delegate void _DSpreadEvents_DrawItemEventHandler(object sender, _DSpreadEvents_DrawItemEvent e);

    public delegate void _DSpreadEvents_EditErrorEventHandler(object sender, _DSpreadEvents_EditErrorEvent e);

    public delegate void _DSpreadEvents_EditModeEventHandler(object sender, _DSpreadEvents_EditModeEvent e);

    public delegate void _DSpreadEvents_EnterRowEventHandler(object sender, _DSpreadEvents_EnterRowEvent e);

    public delegate void _DSpreadEvents_LeaveCellEventHandler(object sender, _DSpreadEvents_LeaveCellEvent e);

    public delegate void _DSpreadEvents_LeaveRowEventHandler(object sender, _DSpreadEvents_LeaveRowEvent e);

    public delegate void _DSpreadEvents_PrintAbortEventHandler(object sender, _DSpreadEvents_PrintAbortEvent e);

    public delegate void _DSpreadEvents_QueryAdvanceEventHandler(object sender, _DSpreadEvents_QueryAdvanceEvent e);

    public delegate void _DSpreadEvents_QueryDataEventHandler(object sender, _DSpreadEvents_QueryDataEvent e);

    public delegate void _DSpreadEvents_RightClickEventHandler(object sender, _DSpreadEvents_RightClickEvent e);

    public delegate void _DSpreadEvents_RowHeightChangeEventHandler(object sender, _DSpreadEvents_RowHeightChangeEvent e);

    public delegate void _DSpreadEvents_SelChangeEventHandler(object sender, _DSpreadEvents_SelChangeEvent e);

    public delegate void _DSpreadEvents_TopLeftChangeEventHandler(object sender, _DSpreadEvents_TopLeftChangeEvent e);

    public delegate void _DSpreadEvents_UserFormulaEnteredEventHandler(object sender, _DSpreadEvents_UserFormulaEnteredEvent e);

    public delegate void _DSpreadEvents_VirtualClearDataEventHandler(object sender, _DSpreadEvents_VirtualClearDataEvent e);

    public delegate void _DSpreadEvents_PrintMsgBoxEventHandler(object sender, _DSpreadEvents_PrintMsgBoxEvent e);

    public delegate void _DSpreadEvents_ComboCloseUpEventHandler(object sender, _DSpreadEvents_ComboCloseUpEvent e);

    public delegate void _DSpreadEvents_ComboDropDownEventHandler(object sender, _DSpreadEvents_ComboDropDownEvent e);

    public delegate void _DSpreadEvents_ComboSelChangeEventHandler(object sender, _DSpreadEvents_ComboSelChangeEvent e);

    public delegate void _DSpreadEvents_TextTipFetchEventHandler(object sender, _DSpreadEvents_TextTipFetchEvent e);

    public delegate void _DSpreadEvents_EditChangeEventHandler(object sender, _DSpreadEvents_EditChangeEvent e);

    /// <summary>
    /// Host-side handler types for the print-preview events that carry data. Zoom, ClickEvent and
    /// DblClick use System.EventHandler.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_PageChangeEventHandler(object sender, _DSpreadPreviewEvents_PageChangeEvent e);

    /// <summary>
    /// Starts the preview's drag handler types. The preview multicaster copies every field of e
    /// that maps to a by-ref argument back to the control once RaiseOn returns normally, so
    /// assigning e.effect here changes the effect the control receives.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLECompleteDragEventHandler(object sender, _DSpreadPreviewEvents_OLECompleteDragEvent e);

    /// <summary>
    /// All six fields of e map to by-ref arguments of the preview's OLEDragDrop call, so whichever
    /// of data, effect, button, shift, x or y a handler assigns is what the control gets back.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLEDragDropEventHandler(object sender, _DSpreadPreviewEvents_OLEDragDropEvent e);

    /// <summary>
    /// Like OLEDragDrop, with state as a seventh by-ref value that is also written back.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLEDragOverEventHandler(object sender, _DSpreadPreviewEvents_OLEDragOverEvent e);

    /// <summary>
    /// Both effect and defaultCursors return to the control, so a handler may change either or
    /// both.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLEGiveFeedbackEventHandler(object sender, _DSpreadPreviewEvents_OLEGiveFeedbackEvent e);

    /// <summary>
    /// A handler may swap the data reference or change dataFormat, and both are returned through
    /// ref arguments.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLESetDataEventHandler(object sender, _DSpreadPreviewEvents_OLESetDataEvent e);

    /// <summary>
    /// data and allowedEffects are both returned through ref arguments, so a handler can change
    /// either before the call goes back to the control.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLEStartDragEventHandler(object sender, _DSpreadPreviewEvents_OLEStartDragEvent e);

    /// <summary>
    /// Script-prefixed preview handler types, whose e fields are object. Whatever a handler stores,
    /// including a different boxed type or null, goes back through the ref object argument without
    /// conversion.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler(object sender, _DSpreadPreviewEvents_ScriptOLECompleteDragEvent e);

    public delegate void _DSpreadPreviewEvents_ScriptOLEDragDropEventHandler(object sender, _DSpreadPreviewEvents_ScriptOLEDragDropEvent e);

    public delegate void _DSpreadPreviewEvents_ScriptOLEDragOverEventHandler(object sender, _DSpreadPreviewEvents_ScriptOLEDragOverEvent e);

    public delegate void _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler(object sender, _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent e);

    public delegate void _DSpreadPreviewEvents_ScriptOLEStartDragEventHandler(object sender, _DSpreadPreviewEvents_ScriptOLEStartDragEvent e);

    /// <summary>
    /// Only keyCode reaches the control again. The multicaster's KeyDown takes shift by value, so
    /// an edit to e.shift is dropped.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_KeyDownEventHandler(object sender, _DSpreadPreviewEvents_KeyDownEvent e);

    /// <summary>
    /// e.keyAscii is returned through the ref argument, so a handler can replace the keyAscii value
    /// the control receives.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_KeyPressEventHandler(object sender, _DSpreadPreviewEvents_KeyPressEvent e);

    /// <summary>
    /// Behaves like the KeyDown handler: keyCode is written back, and changes to shift go nowhere.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_KeyUpEventHandler(object sender, _DSpreadPreviewEvents_KeyUpEvent e);

    /// <summary>
    /// The preview's mouse handler types get copies only. The multicaster's MouseDown, MouseMove
    /// and MouseUp take plain parameters and write nothing back, so changing e's fields has no
    /// effect on the control.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_MouseDownEventHandler(object sender, _DSpreadPreviewEvents_MouseDownEvent e);

    public delegate void _DSpreadPreviewEvents_MouseMoveEventHandler(object sender, _DSpreadPreviewEvents_MouseMoveEvent e);

    public delegate void _DSpreadPreviewEvents_MouseUpEventHandler(object sender, _DSpreadPreviewEvents_MouseUpEvent e);

    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLEDragDropEvent {
        
        /// <summary>
        /// Public and settable, so a handler may assign another fpDataObject or null. The
        /// constructor stores whatever it is given without a check.
        /// </summary>
        public FPSpread.fpDataObject data;
        
        /// <summary>
        /// Stored as int here, whereas ScriptOLEDragDrop holds the same slot as object.
        /// </summary>
        public int effect;
        
        public short button;
        
        public short shift;
        
        /// <summary>
        /// This is a float in the drag classes but an int in the mouse classes. C# has no implicit
        /// float-to-int conversion, so moving a value from here into a mouse event's x needs an
        /// explicit cast that truncates toward zero; for example, 12.7f becomes 12.
        /// </summary>
        public float x;
        
        public float y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLEDragDropEvent class.
        /// </summary>
        public _DSpreadEvents_OLEDragDropEvent(FPSpread.fpDataObject data, int effect, short button, short shift, float x, float y) {
            // Assigns each parameter to its same-named field in declaration order, with no range
            // or null check, so every value is stored exactly as passed.
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_OLEDragOverEvent {
        
        public FPSpread.fpDataObject data;
        
        public int effect;
        
        public short button;
        
        public short shift;
        
        public float x;
        
        public float y;
        
        /// <summary>
        /// The one field OLEDragOver adds over OLEDragDrop. It is also the last constructor
        /// parameter, so callers must pass it after y.
        /// </summary>
        public short state;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_OLEDragOverEvent class.
        /// </summary>
        public _DSpreadEvents_OLEDragOverEvent(FPSpread.fpDataObject data, int effect, short button, short shift, float x, float y, short state) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_MouseDownEvent {
        
        /// <summary>
        /// button and shift are short while the coordinates are int. All three grid mouse classes
        /// share this exact layout and the constructor order button, shift, x, y.
        /// </summary>
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_MouseDownEvent class.
        /// </summary>
        public _DSpreadEvents_MouseDownEvent(short button, short shift, int x, int y) {
            // Stores the four values unchecked, so negative or out-of-window coordinates are kept
            // as given.
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_MouseMoveEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_MouseMoveEvent class.
        /// </summary>
        public _DSpreadEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_MouseUpEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_MouseUpEvent class.
        /// </summary>
        public _DSpreadEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptOLEDragDropEvent {
        
        /// <summary>
        /// Every field of the Script variants is object, so the same slot may hold any boxed type
        /// or null, and readers must test before casting.
        /// </summary>
        public object data;
        
        public object effect;
        
        public object button;
        
        public object shift;
        
        public object x;
        
        public object y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptOLEDragDropEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptOLEDragDropEvent(object data, object effect, object button, object shift, object x, object y) {
            // Keeps each argument as the object reference it receives. A value-type argument from
            // typed code is boxed at the call, so later changes to the caller's variable do not
            // reach the field.
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread events.
    /// </summary>
    public class _DSpreadEvents_ScriptOLEDragOverEvent {
        
        public object data;
        
        public object effect;
        
        public object button;
        
        public object shift;
        
        public object x;
        
        public object y;
        
        /// <summary>
        /// state is an object as well and is the seventh constructor argument.
        /// </summary>
        public object state;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadEvents_ScriptOLEDragOverEvent class.
        /// </summary>
        public _DSpreadEvents_ScriptOLEDragOverEvent(object data, object effect, object button, object shift, object x, object y, object state) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_PageChangeEvent {
        
        /// <summary>
        /// Filled from PageChange's by-value page parameter. Nothing copies it back, so a handler's
        /// change to it stays local to e.
        /// </summary>
        public int page;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_PageChangeEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_PageChangeEvent(int page) {
            this.page = page;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLECompleteDragEvent {
        
        /// <summary>
        /// The only field, returned to the control as OLECompleteDrag's by-ref effect.
        /// </summary>
        public int effect;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLECompleteDragEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLECompleteDragEvent(int effect) {
            this.effect = effect;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLEDragDropEvent {
        
        /// <summary>
        /// Same shape as the grid's _DSpreadEvents_OLEDragDropEvent. The preview multicaster writes
        /// this field back to the control's data argument, even when it is null.
        /// </summary>
        public FPSpread.fpDataObject data;
        
        public int effect;
        
        public short button;
        
        public short shift;
        
        public float x;
        
        public float y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLEDragDropEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLEDragDropEvent(FPSpread.fpDataObject data, int effect, short button, short shift, float x, float y) {
            // A plain field-by-field copy with no checks. Because these fields start equal to the
            // incoming arguments, any field no handler touches returns its original value.
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLEDragOverEvent {
        
        public FPSpread.fpDataObject data;
        
        public int effect;
        
        public short button;
        
        public short shift;
        
        public float x;
        
        public float y;
        
        /// <summary>
        /// Written back to OLEDragOver's ref state after the handlers run.
        /// </summary>
        public short state;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLEDragOverEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLEDragOverEvent(FPSpread.fpDataObject data, int effect, short button, short shift, float x, float y, short state) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLEGiveFeedbackEvent {
        
        public int effect;
        
        /// <summary>
        /// A bool here but an object in the Script variant; returned through the by-ref
        /// defaultCursors argument.
        /// </summary>
        public bool defaultCursors;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLEGiveFeedbackEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLEGiveFeedbackEvent(int effect, bool defaultCursors) {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLESetDataEvent {
        
        public FPSpread.fpDataObject data;
        
        /// <summary>
        /// A short, returned through OLESetData's ref dataFormat.
        /// </summary>
        public short dataFormat;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLESetDataEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLESetDataEvent(FPSpread.fpDataObject data, short dataFormat) {
            this.data = data;
            this.dataFormat = dataFormat;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_OLEStartDragEvent {
        
        public FPSpread.fpDataObject data;
        
        /// <summary>
        /// An int, returned through OLEStartDrag's ref allowedEffects.
        /// </summary>
        public int allowedEffects;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_OLEStartDragEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_OLEStartDragEvent(FPSpread.fpDataObject data, int allowedEffects) {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_ScriptOLECompleteDragEvent {
        
        /// <summary>
        /// An object, so a handler can store any boxed value, and it is written to
        /// ScriptOLECompleteDrag's ref effect unchanged.
        /// </summary>
        public object effect;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_ScriptOLECompleteDragEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_ScriptOLECompleteDragEvent(object effect) {
            this.effect = effect;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_ScriptOLEDragDropEvent {
        
        /// <summary>
        /// Each of these object fields becomes the new value of the matching ref object argument
        /// once the handlers return.
        /// </summary>
        public object data;
        
        public object effect;
        
        public object button;
        
        public object shift;
        
        public object x;
        
        public object y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_ScriptOLEDragDropEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_ScriptOLEDragDropEvent(object data, object effect, object button, object shift, object x, object y) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_ScriptOLEDragOverEvent {
        
        public object data;
        
        public object effect;
        
        public object button;
        
        public object shift;
        
        public object x;
        
        public object y;
        
        /// <summary>
        /// The seventh object slot, returned through ScriptOLEDragOver's ref state.
        /// </summary>
        public object state;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_ScriptOLEDragOverEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_ScriptOLEDragOverEvent(object data, object effect, object button, object shift, object x, object y, object state) {
            this.data = data;
            this.effect = effect;
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
            this.state = state;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent {
        
        public object effect;
        
        /// <summary>
        /// The object counterpart of the bool defaultCursors; nothing here forces it to stay a
        /// bool.
        /// </summary>
        public object defaultCursors;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent(object effect, object defaultCursors) {
            this.effect = effect;
            this.defaultCursors = defaultCursors;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_ScriptOLEStartDragEvent {
        
        public object data;
        
        /// <summary>
        /// The object counterpart of allowedEffects, returned with its type unchanged.
        /// </summary>
        public object allowedEffects;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_ScriptOLEStartDragEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_ScriptOLEStartDragEvent(object data, object allowedEffects) {
            this.data = data;
            this.allowedEffects = allowedEffects;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_KeyDownEvent {
        
        /// <summary>
        /// Returned through KeyDown's ref keyCode.
        /// </summary>
        public short keyCode;
        
        /// <summary>
        /// Copied in from a by-value parameter, so changes handlers make to it never leave e.
        /// </summary>
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_KeyDownEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_KeyDownEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_KeyPressEvent {
        
        /// <summary>
        /// The only field, returned through KeyPress's ref keyAscii.
        /// </summary>
        public short keyAscii;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_KeyPressEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_KeyPressEvent(short keyAscii) {
            this.keyAscii = keyAscii;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_KeyUpEvent {
        
        public short keyCode;
        
        /// <summary>
        /// Like KeyDown's shift, it is only read into e and never written back.
        /// </summary>
        public short shift;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_KeyUpEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_KeyUpEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_MouseDownEvent {
        
        public short button;
        
        public short shift;
        
        /// <summary>
        /// int coordinates, stored once and never copied back, since the multicaster's mouse
        /// methods have no ref parameters.
        /// </summary>
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_MouseDownEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_MouseDownEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_MouseMoveEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_MouseMoveEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Event data for Spread preview events.
    /// </summary>
    public class _DSpreadPreviewEvents_MouseUpEvent {
        
        public short button;
        
        public short shift;
        
        public int x;
        
        public int y;
        
        /// <summary>
        /// Initializes a new instance of the _DSpreadPreviewEvents_MouseUpEvent class.
        /// </summary>
        public _DSpreadPreviewEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    /// <summary>
    /// Receives the preview control's COM event calls and raises each on the owning
    /// AxvaSpreadPreview, with the owner as sender. By-ref arguments are copied into the event
    /// object before the handlers run and copied back afterwards.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxvaSpreadPreviewEventMulticaster : FPSpread._DSpreadPreviewEvents
    {
        /// <summary>
        /// The owning preview control; each method raises through it and passes it as sender. The
        /// constructor takes it unchecked, so a null parent makes the first event call throw
        /// NullReferenceException.
        /// </summary>
        private AxvaSpreadPreview parent;
        
        public AxvaSpreadPreviewEventMulticaster(AxvaSpreadPreview parent)
        {
            this.parent = parent;
        }
        /// <summary>
        /// page is a by-value parameter, so this method only raises the event and has nothing to
        /// write back.
        /// </summary>
        public virtual void PageChange(int page)
        {
            _DSpreadPreviewEvents_PageChangeEvent e = new _DSpreadPreviewEvents_PageChangeEvent(page);
            parent.RaiseOnPageChange(parent, e);
        }
        /// <summary>
        /// This event carries no arguments. A new, empty EventArgs is built for each call and
        /// handed to RaiseOnZoom with the owner as sender.
        /// </summary>
        public virtual void Zoom()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnZoom(parent, e);
        }
        /// <summary>
        /// Example: the control passes effect 2, so e.effect starts at 2. If a handler sets
        /// e.effect to 0, the assignment after the raise writes 0 into the caller's variable; if
        /// nothing writes e.effect, 2 goes back.
        /// </summary>
        public virtual void OLECompleteDrag(ref int effect)
        {
            _DSpreadPreviewEvents_OLECompleteDragEvent e = new _DSpreadPreviewEvents_OLECompleteDragEvent(effect);
            // The write-back after this call runs only if the call returns normally. If it throws,
            // effect keeps its incoming value.
            parent.RaiseOnOLECompleteDrag(parent, e);
            effect = e.effect;
        }
        /// <summary>
        /// All six arguments go into e and come back in parameter order. The write-back is
        /// unconditional, so an argument no handler changed is overwritten with its own incoming
        /// value.
        /// </summary>
        public virtual void OLEDragDrop(ref FPSpread.fpDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
        {
            _DSpreadPreviewEvents_OLEDragDropEvent e = new _DSpreadPreviewEvents_OLEDragDropEvent(data, effect, button, shift, x, y);
            parent.RaiseOnOLEDragDrop(parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        /// <summary>
        /// Example: data D, effect 3 and state 1 come in, and a handler sets e.effect = 0. After
        /// the raise, data is still D, effect is 0 and state is 1.
        /// </summary>
        public virtual void OLEDragOver(ref FPSpread.fpDataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
        {
            _DSpreadPreviewEvents_OLEDragOverEvent e = new _DSpreadPreviewEvents_OLEDragOverEvent(data, effect, button, shift, x, y, state);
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
        /// A two-value round trip: if effect 1 and defaultCursors true come in and a handler sets
        /// e.defaultCursors = false, the control gets effect 1 and defaultCursors false back.
        /// </summary>
        public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
        {
            _DSpreadPreviewEvents_OLEGiveFeedbackEvent e = new _DSpreadPreviewEvents_OLEGiveFeedbackEvent(effect, defaultCursors);
            parent.RaiseOnOLEGiveFeedback(parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }
        /// <summary>
        /// A handler that assigns e.data another fpDataObject or null hands that reference back
        /// through data, and dataFormat returns as e.dataFormat.
        /// </summary>
        public virtual void OLESetData(ref FPSpread.fpDataObject data, ref short dataFormat)
        {
            _DSpreadPreviewEvents_OLESetDataEvent e = new _DSpreadPreviewEvents_OLESetDataEvent(data, dataFormat);
            parent.RaiseOnOLESetData(parent, e);
            data = e.data;
            dataFormat = e.dataFormat;
        }
        /// <summary>
        /// data and allowedEffects are packed, raised and returned the same way. An exception from
        /// the raise skips both write-backs.
        /// </summary>
        public virtual void OLEStartDrag(ref FPSpread.fpDataObject data, ref int allowedEffects)
        {
            _DSpreadPreviewEvents_OLEStartDragEvent e = new _DSpreadPreviewEvents_OLEStartDragEvent(data, allowedEffects);
            parent.RaiseOnOLEStartDrag(parent, e);
            data = e.data;
            allowedEffects = e.allowedEffects;
        }
        /// <summary>
        /// An object round trip: whatever e.effect holds after the raise, even a different boxed
        /// type or null, is stored into the ref argument with no conversion back to the incoming
        /// type.
        /// </summary>
        public virtual void ScriptOLECompleteDrag(ref object effect)
        {
            _DSpreadPreviewEvents_ScriptOLECompleteDragEvent e = new _DSpreadPreviewEvents_ScriptOLECompleteDragEvent(effect);
            parent.RaiseOnScriptOLECompleteDrag(parent, e);
            effect = e.effect;
        }
        /// <summary>
        /// The Script counterpart of OLEDragDrop. All six ref object arguments are replaced by e's
        /// fields in order, so a handler that sets e.x to a boxed string returns a string.
        /// </summary>
        public virtual void ScriptOLEDragDrop(ref object data, ref object effect, ref object button, ref object shift, ref object x, ref object y)
        {
            _DSpreadPreviewEvents_ScriptOLEDragDropEvent e = new _DSpreadPreviewEvents_ScriptOLEDragDropEvent(data, effect, button, shift, x, y);
            parent.RaiseOnScriptOLEDragDrop(parent, e);
            data = e.data;
            effect = e.effect;
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        /// <summary>
        /// Seven object values make the round trip, with state last.
        /// </summary>
        public virtual void ScriptOLEDragOver(ref object data, ref object effect, ref object button, ref object shift, ref object x, ref object y, ref object state)
        {
            _DSpreadPreviewEvents_ScriptOLEDragOverEvent e = new _DSpreadPreviewEvents_ScriptOLEDragOverEvent(data, effect, button, shift, x, y, state);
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
        /// effect and defaultCursors both come back as objects, with their types unchanged by this
        /// method.
        /// </summary>
        public virtual void ScriptOLEGiveFeedback(ref object effect, ref object defaultCursors)
        {
            _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent e = new _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent(effect, defaultCursors);
            parent.RaiseOnScriptOLEGiveFeedback(parent, e);
            effect = e.effect;
            defaultCursors = e.defaultCursors;
        }
        /// <summary>
        /// Same pattern for data and allowedEffects as object values.
        /// </summary>
        public virtual void ScriptOLEStartDrag(ref object data, ref object allowedEffects)
        {
            _DSpreadPreviewEvents_ScriptOLEStartDragEvent e = new _DSpreadPreviewEvents_ScriptOLEStartDragEvent(data, allowedEffects);
            parent.RaiseOnScriptOLEStartDrag(parent, e);
            data = e.data;
            allowedEffects = e.allowedEffects;
        }
        /// <summary>
        /// Routed to RaiseOnClickEvent, not to a method named Click, with a fresh EventArgs and the
        /// owner as sender.
        /// </summary>
        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClickEvent(parent, e);
        }
        /// <summary>
        /// Routed to RaiseOnDblClick with a fresh EventArgs; nothing comes back.
        /// </summary>
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnDblClick(parent, e);
        }
        /// <summary>
        /// keyCode is ref and written back, while shift is by value and only read into e. Example:
        /// keyCode 70 and shift 1 come in, and a handler sets e.keyCode = 0 and e.shift = 0. The
        /// control sees keyCode 0, and the shift change is lost.
        /// </summary>
        public virtual void KeyDown(ref short keyCode, short shift)
        {
            _DSpreadPreviewEvents_KeyDownEvent e = new _DSpreadPreviewEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// The single ref value keyAscii makes the round trip: if a handler sets e.keyAscii to 0,
        /// the control receives 0.
        /// </summary>
        public virtual void KeyPress(ref short keyAscii)
        {
            _DSpreadPreviewEvents_KeyPressEvent e = new _DSpreadPreviewEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
            keyAscii = e.keyAscii;
        }
        /// <summary>
        /// Same split as KeyDown: keyCode comes back, and shift does not.
        /// </summary>
        public virtual void KeyUp(ref short keyCode, short shift)
        {
            _DSpreadPreviewEvents_KeyUpEvent e = new _DSpreadPreviewEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// Every parameter is by value, so e flows one way. Handlers can read button, shift, x and
        /// y but cannot change what the control holds.
        /// </summary>
        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _DSpreadPreviewEvents_MouseDownEvent e = new _DSpreadPreviewEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }
        /// <summary>
        /// Same one-way pattern, raised through RaiseOnMouseMoveEvent.
        /// </summary>
        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _DSpreadPreviewEvents_MouseMoveEvent e = new _DSpreadPreviewEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }
        /// <summary>
        /// Same again, raised through RaiseOnMouseUpEvent.
        /// </summary>
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _DSpreadPreviewEvents_MouseUpEvent e = new _DSpreadPreviewEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }
    }
    
    public partial class AxvaSpread : AxHost {
        
        /// <summary>
        /// The grid's COM object, seen through its _DSpreadSheet interface. As a reference field,
        /// it is null until something assigns it.
        /// </summary>
        private FPSpread._DSpreadSheet ocx;
        
        /// <summary>
        /// Holds the grid's event sink, typed AxvaSpreadEventMulticaster; it is null until
        /// assigned.
        /// </summary>
        private AxvaSpreadEventMulticaster eventMulticaster;
        
        /// <summary>
        /// An AxHost.ConnectionPointCookie attaches a sink object to a COM connection point when it
        /// is created and detaches it through Disconnect; this field keeps that link for the
        /// control.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The class id of the grid coclass is not given by any file in AxFPSpread or FPSpread
        /// (FPSpread gives only the IIDs of _DSpreadSheet and _DSpreadEvents), so the empty id stands
        /// here and AxHost cannot create the control.
        /// </summary>
        public AxvaSpread() : 
                base("00000000-0000-0000-0000-000000000000") {
        }
        
        /// <summary>
        /// Handler lists, one per grid event. The RaiseOn methods read these fields, and the
        /// events add to and remove from them.
        /// </summary>
        private _DSpreadEvents_ScriptKeyUpEventHandler a;
        private _DSpreadEvents_OLECompleteDragEventHandler b;
        private _DSpreadEvents_OLEDragDropEventHandler c;
        private _DSpreadEvents_OLEDragOverEventHandler d;
        private _DSpreadEvents_OLEGiveFeedbackEventHandler f;
        private _DSpreadEvents_OLESetDataEventHandler g;
        private _DSpreadEvents_OLEStartDragEventHandler h;
        private _DSpreadEvents_BeforeUserSortEventHandler i;
        private _DSpreadEvents_AfterUserSortEventHandler j;
        /// <summary>
        /// From k onward, each field has one __g_ accessor below. The names run k to w, then z, aa
        /// to ar, then at to bq, so read a field's event from its accessor rather than from its
        /// position.
        /// </summary>
        private _DSpreadEvents_KeyDownEventHandler k;
        private _DSpreadEvents_KeyPressEventHandler l;
        private _DSpreadEvents_KeyUpEventHandler m;
        private _DSpreadEvents_MouseDownEventHandler n;
        private _DSpreadEvents_MouseMoveEventHandler o;
        private _DSpreadEvents_MouseUpEventHandler p;
        private _DSpreadEvents_ScriptCustomFunctionEventHandler q;
        private _DSpreadEvents_ScriptDataFillEventHandler r;
        private _DSpreadEvents_ScriptDragDropBlockEventHandler s;
        private _DSpreadEvents_ScriptLeaveCellEventHandler t;
        private _DSpreadEvents_ScriptLeaveRowEventHandler u;
        private _DSpreadEvents_ScriptPrintAbortEventHandler v;
        private _DSpreadEvents_ScriptQueryAdvanceEventHandler w;
        private _DSpreadEvents_ScriptQueryDataEventHandler z;
        private _DSpreadEvents_ScriptPrintMsgBoxEventHandler aa;
        private _DSpreadEvents_ScriptTextTipFetchEventHandler ab;
        private _DSpreadEvents_ScriptOLECompleteDragEventHandler ac;
        private _DSpreadEvents_ScriptOLEDragDropEventHandler ad;
        private _DSpreadEvents_ScriptOLEDragOverEventHandler ae;
        private _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler af;
        private _DSpreadEvents_ScriptOLEStartDragEventHandler ag;
        private _DSpreadEvents_ScriptBeforeUserSortEventHandler ah;
        private _DSpreadEvents_ScriptKeyDownEventHandler ai;
        private _DSpreadEvents_ScriptKeyPressEventHandler aj;
        private _DSpreadEvents_AdvanceEventHandler ak;
        private _DSpreadEvents_BlockSelectedEventHandler al;
        private _DSpreadEvents_ButtonClickedEventHandler am;
        private _DSpreadEvents_ChangeEventHandler an;
        private _DSpreadEvents_ClickEventHandler ao;
        private _DSpreadEvents_ColWidthChangeEventHandler ap;
        private _DSpreadEvents_CustomFunctionEventHandler aq;
        private _DSpreadEvents_DataColConfigEventHandler ar;
        private _DSpreadEvents_DataFillEventHandler at;
        private _DSpreadEvents_DblClickEventHandler au;
        private _DSpreadEvents_DragDropBlockEventHandler av;
        private _DSpreadEvents_DrawItemEventHandler aw;
        private _DSpreadEvents_EditErrorEventHandler ax;
        private _DSpreadEvents_EditModeEventHandler ay;
        private _DSpreadEvents_EnterRowEventHandler az;
        private _DSpreadEvents_LeaveCellEventHandler ba;
        private _DSpreadEvents_LeaveRowEventHandler bb;
        private _DSpreadEvents_PrintAbortEventHandler bc;
        private _DSpreadEvents_QueryAdvanceEventHandler bd;
        private _DSpreadEvents_QueryDataEventHandler be;
        private _DSpreadEvents_RightClickEventHandler bf;
        private _DSpreadEvents_RowHeightChangeEventHandler bg;
        private _DSpreadEvents_SelChangeEventHandler bh;
        private _DSpreadEvents_TopLeftChangeEventHandler bi;
        private _DSpreadEvents_UserFormulaEnteredEventHandler bj;
        private _DSpreadEvents_VirtualClearDataEventHandler bk;
        private _DSpreadEvents_PrintMsgBoxEventHandler bl;
        private _DSpreadEvents_ComboCloseUpEventHandler bm;
        private _DSpreadEvents_ComboDropDownEventHandler bn;
        private _DSpreadEvents_ComboSelChangeEventHandler bo;
        private _DSpreadEvents_TextTipFetchEventHandler bp;
        private _DSpreadEvents_EditChangeEventHandler bq;
        
        /// <summary>
        /// The events of AxvaSpread.EventsAndRangeMethods.cs write these names. Each one reads and writes the handler
        /// field its RaiseOn method reads, so there is a single store per event.
        /// </summary>
        private _DSpreadEvents_KeyDownEventHandler __g_KeyDownEvent { get { return this.k; } set { this.k = value; } }
        private _DSpreadEvents_KeyPressEventHandler __g_KeyPressEvent { get { return this.l; } set { this.l = value; } }
        private _DSpreadEvents_KeyUpEventHandler __g_KeyUpEvent { get { return this.m; } set { this.m = value; } }
        private _DSpreadEvents_MouseDownEventHandler __g_MouseDownEvent { get { return this.n; } set { this.n = value; } }
        private _DSpreadEvents_MouseMoveEventHandler __g_MouseMoveEvent { get { return this.o; } set { this.o = value; } }
        private _DSpreadEvents_MouseUpEventHandler __g_MouseUpEvent { get { return this.p; } set { this.p = value; } }
        private _DSpreadEvents_ScriptCustomFunctionEventHandler __g_ScriptCustomFunction { get { return this.q; } set { this.q = value; } }
        private _DSpreadEvents_ScriptDataFillEventHandler __g_ScriptDataFill { get { return this.r; } set { this.r = value; } }
        private _DSpreadEvents_ScriptDragDropBlockEventHandler __g_ScriptDragDropBlock { get { return this.s; } set { this.s = value; } }
        private _DSpreadEvents_ScriptLeaveCellEventHandler __g_ScriptLeaveCell { get { return this.t; } set { this.t = value; } }
        private _DSpreadEvents_ScriptLeaveRowEventHandler __g_ScriptLeaveRow { get { return this.u; } set { this.u = value; } }
        private _DSpreadEvents_ScriptPrintAbortEventHandler __g_ScriptPrintAbort { get { return this.v; } set { this.v = value; } }
        private _DSpreadEvents_ScriptQueryAdvanceEventHandler __g_ScriptQueryAdvance { get { return this.w; } set { this.w = value; } }
        /// <summary>
        /// __g_ScriptQueryData uses z, not the letter after w. When renaming or reordering fields,
        /// keep every accessor on its own field, or additions meant for one event would land in
        /// another event's list.
        /// </summary>
        private _DSpreadEvents_ScriptQueryDataEventHandler __g_ScriptQueryData { get { return this.z; } set { this.z = value; } }
        private _DSpreadEvents_ScriptPrintMsgBoxEventHandler __g_ScriptPrintMsgBox { get { return this.aa; } set { this.aa = value; } }
        private _DSpreadEvents_ScriptTextTipFetchEventHandler __g_ScriptTextTipFetch { get { return this.ab; } set { this.ab = value; } }
        private _DSpreadEvents_ScriptOLECompleteDragEventHandler __g_ScriptOLECompleteDrag { get { return this.ac; } set { this.ac = value; } }
        private _DSpreadEvents_ScriptOLEDragDropEventHandler __g_ScriptOLEDragDrop { get { return this.ad; } set { this.ad = value; } }
        private _DSpreadEvents_ScriptOLEDragOverEventHandler __g_ScriptOLEDragOver { get { return this.ae; } set { this.ae = value; } }
        private _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler __g_ScriptOLEGiveFeedback { get { return this.af; } set { this.af = value; } }
        private _DSpreadEvents_ScriptOLEStartDragEventHandler __g_ScriptOLEStartDrag { get { return this.ag; } set { this.ag = value; } }
        private _DSpreadEvents_ScriptBeforeUserSortEventHandler __g_ScriptBeforeUserSort { get { return this.ah; } set { this.ah = value; } }
        private _DSpreadEvents_ScriptKeyDownEventHandler __g_ScriptKeyDown { get { return this.ai; } set { this.ai = value; } }
        private _DSpreadEvents_ScriptKeyPressEventHandler __g_ScriptKeyPress { get { return this.aj; } set { this.aj = value; } }
        private _DSpreadEvents_AdvanceEventHandler __g_Advance { get { return this.ak; } set { this.ak = value; } }
        private _DSpreadEvents_BlockSelectedEventHandler __g_BlockSelected { get { return this.al; } set { this.al = value; } }
        private _DSpreadEvents_ButtonClickedEventHandler __g_ButtonClicked { get { return this.am; } set { this.am = value; } }
        private _DSpreadEvents_ChangeEventHandler __g_Change { get { return this.an; } set { this.an = value; } }
        /// <summary>
        /// Only eight accessor names keep an Event suffix: KeyDown, KeyPress, KeyUp, MouseDown,
        /// MouseMove, MouseUp, Click and EditMode. Code that writes these names must spell them the
        /// same way.
        /// </summary>
        private _DSpreadEvents_ClickEventHandler __g_ClickEvent { get { return this.ao; } set { this.ao = value; } }
        private _DSpreadEvents_ColWidthChangeEventHandler __g_ColWidthChange { get { return this.ap; } set { this.ap = value; } }
        private _DSpreadEvents_CustomFunctionEventHandler __g_CustomFunction { get { return this.aq; } set { this.aq = value; } }
        private _DSpreadEvents_DataColConfigEventHandler __g_DataColConfig { get { return this.ar; } set { this.ar = value; } }
        /// <summary>
        /// __g_DataFill maps to at, which follows ar, the field used by DataColConfig.
        /// </summary>
        private _DSpreadEvents_DataFillEventHandler __g_DataFill { get { return this.at; } set { this.at = value; } }
        private _DSpreadEvents_DblClickEventHandler __g_DblClick { get { return this.au; } set { this.au = value; } }
        private _DSpreadEvents_DragDropBlockEventHandler __g_DragDropBlock { get { return this.av; } set { this.av = value; } }
        private _DSpreadEvents_DrawItemEventHandler __g_DrawItem { get { return this.aw; } set { this.aw = value; } }
        private _DSpreadEvents_EditErrorEventHandler __g_EditError { get { return this.ax; } set { this.ax = value; } }
        private _DSpreadEvents_EditModeEventHandler __g_EditModeEvent { get { return this.ay; } set { this.ay = value; } }
        private _DSpreadEvents_EnterRowEventHandler __g_EnterRow { get { return this.az; } set { this.az = value; } }
        private _DSpreadEvents_LeaveCellEventHandler __g_LeaveCell { get { return this.ba; } set { this.ba = value; } }
        private _DSpreadEvents_LeaveRowEventHandler __g_LeaveRow { get { return this.bb; } set { this.bb = value; } }
        private _DSpreadEvents_PrintAbortEventHandler __g_PrintAbort { get { return this.bc; } set { this.bc = value; } }
        private _DSpreadEvents_QueryAdvanceEventHandler __g_QueryAdvance { get { return this.bd; } set { this.bd = value; } }
        private _DSpreadEvents_QueryDataEventHandler __g_QueryData { get { return this.be; } set { this.be = value; } }
        private _DSpreadEvents_RightClickEventHandler __g_RightClick { get { return this.bf; } set { this.bf = value; } }
        private _DSpreadEvents_RowHeightChangeEventHandler __g_RowHeightChange { get { return this.bg; } set { this.bg = value; } }
        private _DSpreadEvents_SelChangeEventHandler __g_SelChange { get { return this.bh; } set { this.bh = value; } }
        private _DSpreadEvents_TopLeftChangeEventHandler __g_TopLeftChange { get { return this.bi; } set { this.bi = value; } }
        private _DSpreadEvents_UserFormulaEnteredEventHandler __g_UserFormulaEntered { get { return this.bj; } set { this.bj = value; } }
        private _DSpreadEvents_VirtualClearDataEventHandler __g_VirtualClearData { get { return this.bk; } set { this.bk = value; } }
        private _DSpreadEvents_PrintMsgBoxEventHandler __g_PrintMsgBox { get { return this.bl; } set { this.bl = value; } }
        private _DSpreadEvents_ComboCloseUpEventHandler __g_ComboCloseUp { get { return this.bm; } set { this.bm = value; } }
        private _DSpreadEvents_ComboDropDownEventHandler __g_ComboDropDown { get { return this.bn; } set { this.bn = value; } }
        private _DSpreadEvents_ComboSelChangeEventHandler __g_ComboSelChange { get { return this.bo; } set { this.bo = value; } }
        private _DSpreadEvents_TextTipFetchEventHandler __g_TextTipFetch { get { return this.bp; } set { this.bp = value; } }
        /// <summary>
        /// Each setter stores the delegate it is given, null included, so assigning null through
        /// any accessor clears all handlers of that event at once.
        /// </summary>
        private _DSpreadEvents_EditChangeEventHandler __g_EditChange { get { return this.bq; } set { this.bq = value; } }
    }
}
