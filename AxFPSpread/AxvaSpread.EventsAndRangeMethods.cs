/*
 * Exposes the spreadsheet control's events and a group of its cell-range, span, sort and
 * combo-list methods to Windows Forms callers. Each event keeps its subscribers in a private
 * delegate field of its own. The add and remove accessors are marked Synchronized, so they lock on
 * this instance while they combine or remove a handler. Each method first checks that ocx is set,
 * and if it is not, throws an InvalidActiveXStateException naming that method. Otherwise it hands
 * its arguments to ocx unchanged and returns what ocx returns, so ocx must be assigned before any
 * method here is called, while subscribing to an event needs no such check. One Sort overload
 * reaches the control through reflection on the _DSpreadSheet interface rather than a direct call.
 */
namespace AxFPSpread {
    using System;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// This class contains the ActiveX control implementation.
    /// </summary>
    public partial class AxvaSpread : AxHost {
        
        /// <summary>
        /// The Event suffix keeps this apart from the KeyDown event that AxHost inherits from
        /// Control, so a handler added to the inherited KeyDown is not stored in __g_KeyDownEvent,
        /// and a handler added here is not stored there either.
        /// </summary>
        public event _DSpreadEvents_KeyDownEventHandler KeyDownEvent {
            // Synchronized on an instance accessor locks on this object, so add and remove calls
            // for every event in this class run one at a time and can't lose a handler by racing
            // on a field.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // The += builds a new combined delegate and stores it; adding the same handler
                // twice puts it in the list twice, so it is invoked twice.
                this.__g_KeyDownEvent += value;
            }
            // Removal takes the same instance lock as adding, so a remove can't interleave with an
            // add on another thread.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // The -= drops only the last matching entry. Removing a handler that was never
                // added leaves the field as it was, and removing the final handler sets the field
                // back to null.
                this.__g_KeyDownEvent -= value;
            }
        }
        
        /// <summary>
        /// The suffix avoids the KeyPress event inherited from Control, and handlers land in
        /// __g_KeyPressEvent, which is null until the first one is added.
        /// </summary>
        public event _DSpreadEvents_KeyPressEventHandler KeyPressEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Handlers added through the inherited KeyPress event never reach this field, so
                // subscribers must choose the suffixed name to be stored here.
                this.__g_KeyPressEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_KeyPressEvent -= value;
            }
        }
        
        /// <summary>
        /// Follows KeyDownEvent and KeyPressEvent: the inherited KeyUp is left untouched, and this
        /// event keeps its own list in __g_KeyUpEvent.
        /// </summary>
        public event _DSpreadEvents_KeyUpEventHandler KeyUpEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_KeyUpEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_KeyUpEvent -= value;
            }
        }
        
        /// <summary>
        /// MouseDownEvent, MouseMoveEvent and MouseUpEvent each store into a separate field, so a
        /// handler on one of them is never called through the others.
        /// </summary>
        public event _DSpreadEvents_MouseDownEventHandler MouseDownEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_MouseDownEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_MouseDownEvent -= value;
            }
        }
        
        /// <summary>
        /// Named with the suffix to stay distinct from the inherited MouseMove event; subscriptions
        /// go only to __g_MouseMoveEvent.
        /// </summary>
        public event _DSpreadEvents_MouseMoveEventHandler MouseMoveEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Each add creates a fresh combined delegate, so code that copied the field
                // earlier still holds the old list.
                this.__g_MouseMoveEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_MouseMoveEvent -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_MouseUpEvent; removing a handler here has no effect on handlers attached
        /// to the inherited MouseUp event.
        /// </summary>
        public event _DSpreadEvents_MouseUpEventHandler MouseUpEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_MouseUpEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_MouseUpEvent -= value;
            }
        }
        
        /// <summary>
        /// The Script events have fields separate from their plain counterparts, such as
        /// CustomFunction, so subscribing to one does not subscribe to the other.
        /// </summary>
        public event _DSpreadEvents_ScriptCustomFunctionEventHandler ScriptCustomFunction {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Handlers are combined in the order added, so the earliest subscriber comes first
                // in the invocation list.
                this.__g_ScriptCustomFunction += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptCustomFunction -= value;
            }
        }
        
        /// <summary>
        /// Handlers are kept in __g_ScriptDataFill, which is a different field from the one that
        /// backs the DataFill event.
        /// </summary>
        public event _DSpreadEvents_ScriptDataFillEventHandler ScriptDataFill {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptDataFill += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptDataFill -= value;
            }
        }
        
        /// <summary>
        /// ScriptDragDropBlock declares its own handler delegate type, separate from the one
        /// DragDropBlock uses, and keeps its own field.
        /// </summary>
        public event _DSpreadEvents_ScriptDragDropBlockEventHandler ScriptDragDropBlock {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptDragDropBlock += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptDragDropBlock -= value;
            }
        }
        
        /// <summary>
        /// Kept apart from LeaveCell; its list lives in __g_ScriptLeaveCell and shares nothing with
        /// that event except the instance lock taken by the accessors.
        /// </summary>
        public event _DSpreadEvents_ScriptLeaveCellEventHandler ScriptLeaveCell {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptLeaveCell += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptLeaveCell -= value;
            }
        }
        
        /// <summary>
        /// Subscriptions go to __g_ScriptLeaveRow only; the LeaveRow event's list is a different
        /// field.
        /// </summary>
        public event _DSpreadEvents_ScriptLeaveRowEventHandler ScriptLeaveRow {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptLeaveRow += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptLeaveRow -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_ScriptPrintAbort, which is separate from the field behind PrintAbort.
        /// </summary>
        public event _DSpreadEvents_ScriptPrintAbortEventHandler ScriptPrintAbort {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptPrintAbort += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptPrintAbort -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_ScriptQueryAdvance; the plain QueryAdvance event has its own field and
        /// delegate type.
        /// </summary>
        public event _DSpreadEvents_ScriptQueryAdvanceEventHandler ScriptQueryAdvance {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptQueryAdvance += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptQueryAdvance -= value;
            }
        }
        
        /// <summary>
        /// Handlers for this event go to __g_ScriptQueryData and not to the list that backs
        /// QueryData.
        /// </summary>
        public event _DSpreadEvents_ScriptQueryDataEventHandler ScriptQueryData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptQueryData += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptQueryData -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_ScriptPrintMsgBox, apart from the field behind PrintMsgBox.
        /// </summary>
        public event _DSpreadEvents_ScriptPrintMsgBoxEventHandler ScriptPrintMsgBox {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptPrintMsgBox += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptPrintMsgBox -= value;
            }
        }
        
        /// <summary>
        /// Handlers are combined into __g_ScriptTextTipFetch; TextTipFetch keeps a separate list.
        /// </summary>
        public event _DSpreadEvents_ScriptTextTipFetchEventHandler ScriptTextTipFetch {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptTextTipFetch += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptTextTipFetch -= value;
            }
        }
        
        /// <summary>
        /// The ScriptOLE events (CompleteDrag, DragDrop, DragOver, GiveFeedback and StartDrag) each
        /// have a field of their own, so a handler added to one is called only through that one.
        /// </summary>
        public event _DSpreadEvents_ScriptOLECompleteDragEventHandler ScriptOLECompleteDrag {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Adding the same handler a second time lists it twice, so it would run twice for
                // each invocation of this field.
                this.__g_ScriptOLECompleteDrag += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptOLECompleteDrag -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_ScriptOLEDragDrop. This event is distinct from DragDropBlock and
        /// ScriptDragDropBlock, which have their own fields.
        /// </summary>
        public event _DSpreadEvents_ScriptOLEDragDropEventHandler ScriptOLEDragDrop {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptOLEDragDrop += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptOLEDragDrop -= value;
            }
        }
        
        /// <summary>
        /// Handlers are kept in __g_ScriptOLEDragOver, separate from the other ScriptOLE events.
        /// </summary>
        public event _DSpreadEvents_ScriptOLEDragOverEventHandler ScriptOLEDragOver {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptOLEDragOver += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptOLEDragOver -= value;
            }
        }
        
        /// <summary>
        /// Combined into __g_ScriptOLEGiveFeedback under the instance lock.
        /// </summary>
        public event _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler ScriptOLEGiveFeedback {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptOLEGiveFeedback += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptOLEGiveFeedback -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_ScriptOLEStartDrag; once its last handler is removed, the field is null
        /// again.
        /// </summary>
        public event _DSpreadEvents_ScriptOLEStartDragEventHandler ScriptOLEStartDrag {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptOLEStartDrag += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptOLEStartDrag -= value;
            }
        }
        
        /// <summary>
        /// Handlers go to __g_ScriptBeforeUserSort, the only field that backs this event.
        /// </summary>
        public event _DSpreadEvents_ScriptBeforeUserSortEventHandler ScriptBeforeUserSort {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptBeforeUserSort += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptBeforeUserSort -= value;
            }
        }
        
        /// <summary>
        /// ScriptKeyDown has its own field, separate from KeyDownEvent and from the inherited
        /// KeyDown, so these are three independent lists.
        /// </summary>
        public event _DSpreadEvents_ScriptKeyDownEventHandler ScriptKeyDown {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ScriptKeyDown += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptKeyDown -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_ScriptKeyPress, independent of KeyPressEvent and of the inherited KeyPress
        /// event.
        /// </summary>
        public event _DSpreadEvents_ScriptKeyPressEventHandler ScriptKeyPress {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // The += runs under the same instance lock as every other accessor here, so
                // subscribing from several threads at once keeps all the handlers.
                this.__g_ScriptKeyPress += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ScriptKeyPress -= value;
            }
        }
        
        /// <summary>
        /// Handlers are stored in __g_Advance; QueryAdvance and ScriptQueryAdvance are separate
        /// events with their own fields.
        /// </summary>
        public event _DSpreadEvents_AdvanceEventHandler Advance {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_Advance += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_Advance -= value;
            }
        }
        
        /// <summary>
        /// Combined into __g_BlockSelected. SelChange is a different event with a separate list.
        /// </summary>
        public event _DSpreadEvents_BlockSelectedEventHandler BlockSelected {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_BlockSelected += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_BlockSelected -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_ButtonClicked; this list is separate from ClickEvent and from the Click
        /// event inherited from Control.
        /// </summary>
        public event _DSpreadEvents_ButtonClickedEventHandler ButtonClicked {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ButtonClicked += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ButtonClicked -= value;
            }
        }
        
        /// <summary>
        /// The name Change has no Event suffix because Control declares no Change event for it to
        /// collide with; handlers go to __g_Change.
        /// </summary>
        public event _DSpreadEvents_ChangeEventHandler Change {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_Change += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_Change -= value;
            }
        }
        
        /// <summary>
        /// The suffix keeps this from hiding the Click event inherited from Control, so handlers
        /// added to Click are not stored in __g_ClickEvent.
        /// </summary>
        public event _DSpreadEvents_ClickEventHandler ClickEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                // Subscribing here adds to __g_ClickEvent only, and a handler added here and also
                // to the inherited Click is held in two separate lists.
                this.__g_ClickEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ClickEvent -= value;
            }
        }
        
        /// <summary>
        /// Handlers are kept in __g_ColWidthChange. RowHeightChange is a separate event with its
        /// own field.
        /// </summary>
        public event _DSpreadEvents_ColWidthChangeEventHandler ColWidthChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ColWidthChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ColWidthChange -= value;
            }
        }
        
        /// <summary>
        /// Handlers for this event are stored in __g_CustomFunction, separate from the
        /// ScriptCustomFunction list.
        /// </summary>
        public event _DSpreadEvents_CustomFunctionEventHandler CustomFunction {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_CustomFunction += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_CustomFunction -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_DataColConfig; this field is null until the first handler is added.
        /// </summary>
        public event _DSpreadEvents_DataColConfigEventHandler DataColConfig {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_DataColConfig += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_DataColConfig -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_DataFill; the ScriptDataFill event has a separate field and delegate type.
        /// </summary>
        public event _DSpreadEvents_DataFillEventHandler DataFill {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_DataFill += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_DataFill -= value;
            }
        }
        
        /// <summary>
        /// DblClick is a different name from the DoubleClick event inherited from Control, so there
        /// is no collision and no suffix; handlers go to __g_DblClick.
        /// </summary>
        public event _DSpreadEvents_DblClickEventHandler DblClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_DblClick += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_DblClick -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_DragDropBlock, apart from ScriptDragDropBlock and ScriptOLEDragDrop.
        /// </summary>
        public event _DSpreadEvents_DragDropBlockEventHandler DragDropBlock {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_DragDropBlock += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_DragDropBlock -= value;
            }
        }
        
        /// <summary>
        /// Handlers are combined into __g_DrawItem; each add takes the instance lock.
        /// </summary>
        public event _DSpreadEvents_DrawItemEventHandler DrawItem {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_DrawItem += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_DrawItem -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_EditError, a separate field from the lists behind EditModeEvent and
        /// EditChange.
        /// </summary>
        public event _DSpreadEvents_EditErrorEventHandler EditError {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_EditError += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_EditError -= value;
            }
        }
        
        /// <summary>
        /// Carries the Event suffix like the key, mouse and click events above, and stores its
        /// handlers in __g_EditModeEvent.
        /// </summary>
        public event _DSpreadEvents_EditModeEventHandler EditModeEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_EditModeEvent += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_EditModeEvent -= value;
            }
        }
        
        /// <summary>
        /// Handlers are stored in __g_EnterRow; LeaveRow keeps a separate list.
        /// </summary>
        public event _DSpreadEvents_EnterRowEventHandler EnterRow {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_EnterRow += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_EnterRow -= value;
            }
        }
        
        /// <summary>
        /// Combined into __g_LeaveCell. ScriptLeaveCell has its own list, so both must be
        /// subscribed to cover both events.
        /// </summary>
        public event _DSpreadEvents_LeaveCellEventHandler LeaveCell {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_LeaveCell += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_LeaveCell -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_LeaveRow, independent of EnterRow and ScriptLeaveRow.
        /// </summary>
        public event _DSpreadEvents_LeaveRowEventHandler LeaveRow {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_LeaveRow += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_LeaveRow -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_PrintAbort, separate from ScriptPrintAbort.
        /// </summary>
        public event _DSpreadEvents_PrintAbortEventHandler PrintAbort {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_PrintAbort += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_PrintAbort -= value;
            }
        }
        
        /// <summary>
        /// Handlers for QueryAdvance are kept in __g_QueryAdvance; the similarly named Advance
        /// event keeps its own field.
        /// </summary>
        public event _DSpreadEvents_QueryAdvanceEventHandler QueryAdvance {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_QueryAdvance += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_QueryAdvance -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_QueryData, separate from ScriptQueryData.
        /// </summary>
        public event _DSpreadEvents_QueryDataEventHandler QueryData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_QueryData += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_QueryData -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_RightClick, a list independent of ClickEvent and DblClick.
        /// </summary>
        public event _DSpreadEvents_RightClickEventHandler RightClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_RightClick += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_RightClick -= value;
            }
        }
        
        /// <summary>
        /// Handlers go to __g_RowHeightChange, the counterpart list to ColWidthChange.
        /// </summary>
        public event _DSpreadEvents_RowHeightChangeEventHandler RowHeightChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_RowHeightChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_RowHeightChange -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_SelChange; BlockSelected and ComboSelChange are separate events.
        /// </summary>
        public event _DSpreadEvents_SelChangeEventHandler SelChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_SelChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_SelChange -= value;
            }
        }
        
        /// <summary>
        /// Combined into __g_TopLeftChange under the instance lock.
        /// </summary>
        public event _DSpreadEvents_TopLeftChangeEventHandler TopLeftChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_TopLeftChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_TopLeftChange -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_UserFormulaEntered; this field is null whenever the event has no
        /// subscribers.
        /// </summary>
        public event _DSpreadEvents_UserFormulaEnteredEventHandler UserFormulaEntered {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_UserFormulaEntered += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_UserFormulaEntered -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_VirtualClearData. VirtualRefresh further down is a method call into the
        /// control, not a subscription to this event.
        /// </summary>
        public event _DSpreadEvents_VirtualClearDataEventHandler VirtualClearData {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_VirtualClearData += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_VirtualClearData -= value;
            }
        }
        
        /// <summary>
        /// Handlers go to __g_PrintMsgBox, separate from ScriptPrintMsgBox.
        /// </summary>
        public event _DSpreadEvents_PrintMsgBoxEventHandler PrintMsgBox {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_PrintMsgBox += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_PrintMsgBox -= value;
            }
        }
        
        /// <summary>
        /// ComboCloseUp, ComboDropDown and ComboSelChange each keep their own field, so a handler
        /// is called only through the event it was added to.
        /// </summary>
        public event _DSpreadEvents_ComboCloseUpEventHandler ComboCloseUp {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ComboCloseUp += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ComboCloseUp -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_ComboDropDown; it is the counterpart to ComboCloseUp.
        /// </summary>
        public event _DSpreadEvents_ComboDropDownEventHandler ComboDropDown {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ComboDropDown += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ComboDropDown -= value;
            }
        }
        
        /// <summary>
        /// Kept in __g_ComboSelChange, a list independent of SelChange.
        /// </summary>
        public event _DSpreadEvents_ComboSelChangeEventHandler ComboSelChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_ComboSelChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_ComboSelChange -= value;
            }
        }
        
        /// <summary>
        /// Combined into __g_TextTipFetch; ScriptTextTipFetch keeps a separate list.
        /// </summary>
        public event _DSpreadEvents_TextTipFetchEventHandler TextTipFetch {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_TextTipFetch += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_TextTipFetch -= value;
            }
        }
        
        /// <summary>
        /// Stored in __g_EditChange, the last event in this group; like the rest, its add and
        /// remove accessors lock on the instance.
        /// </summary>
        public event _DSpreadEvents_EditChangeEventHandler EditChange {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.__g_EditChange += value;
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.__g_EditChange -= value;
            }
        }
        
        /// <summary>
        /// Sets the border of a range of cells.
        /// 
        /// Parameters:
        ///    lCol      The beginning column of the range.
        ///    lRow      The beginning row of the range.
        ///    lCol2     The ending column of the range.
        ///    lRow2     The ending row of the range.
        ///    nIndex    An index applied to the border on each cell.
        ///    crColor   The RGB color of the border.
        ///    nStyle    The style of the border specified in the CellBorderStyleConstants class.
        /// </summary>
        public virtual void SetCellBorder(int lCol, int lRow, int lCol2, int lRow2, System.Int16 nIndex, uint crColor, FPSpread.CellBorderStyleConstants nStyle) {
            // With this guard, a call made while ocx is null fails with an
            // InvalidActiveXStateException naming SetCellBorder instead of a
            // NullReferenceException thrown deeper in the call.
            if ((this.ocx == null)) {
                // The method name string and ActiveXInvokeKind.MethodInvoke tell the exception
                // that a method call, not a property get or set, was attempted without a control.
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetCellBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // All seven arguments pass through unchanged. nIndex is Int16, so a caller holding an
            // int must cast, and only values from -32768 to 32767 fit.
            this.ocx.SetCellBorder(lCol, lRow, lCol2, lRow2, nIndex, crColor, nStyle);
        }
        
        /// <summary>
        /// Selects a range of cells.
        /// 
        /// Parameters:
        ///     lCol    The beginning column of the range. 
        ///     lRow    The beginning row. 
        ///     lCol2   The ending column. 
        ///     lRow2   The ending row. 
        /// </summary>
        public virtual void SetSelection(int lCol, int lRow, int lCol2, int lRow2) {
            // Same null guard as above, reported under the name SetSelection.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetSelection", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The two corners are passed in the order start column, start row, end column, end
            // row; nothing here compares or reorders them, so any validation is done by the
            // control.
            this.ocx.SetSelection(lCol, lRow, lCol2, lRow2);
        }
        
        /// <summary>
        /// Shows the specified cell within the grid.
        /// 
        /// Parameters:
        ///     lCol       The column position. 
        ///     lRow       The row position. 
        ///     nPosition  The cell position within the grid.
        /// </summary>
        public virtual void ShowCell(int lCol, int lRow, FPSpread.PositionConstants nPosition) {
            // Guard reported under the name ShowCell.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowCell", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // nPosition is the PositionConstants enum, so callers choose a named position rather
            // than a raw number, although an int can still be cast to the enum type.
            this.ocx.ShowCell(lCol, lRow, nPosition);
        }
        
        /// <summary>
        /// Sorts a specified area of a spreadsheet by columns or rows.
        /// </summary>
        public virtual bool Sort(int lCol, int lRow, int lCol2, int lRow2, FPSpread.SortByConstants nSortBy) {
            // This overload uses the same guard and the same "Sort" name as the other overload, so
            // the exception does not show which overload was called.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Sort", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The array has seven slots: the five caller values, then Missing.Value twice for the
            // sortKeys and sortKeyOrders parameters this overload doesn't take. For example,
            // Sort(1, 1, 5, 10, nSortBy) builds {1, 1, 5, 10, nSortBy, Missing.Value,
            // Missing.Value}.
            object[] sortArgs = new object[]{lCol, lRow, lCol2, lRow2, nSortBy, System.Reflection.Missing.Value, System.Reflection.Missing.Value};
            // Because the method comes from the _DSpreadSheet interface type, ocx must implement
            // that interface; otherwise Invoke throws a TargetException.
            Type sheetInterface = typeof(FPSpread._DSpreadSheet);
            // GetMethod with only a name finds the single public method called Sort. If more than
            // one method on the type had that name, the call would throw AmbiguousMatchException.
            System.Reflection.MethodInfo methInfo = sheetInterface.GetMethod("Sort");
            // Invoke returns the result as a boxed object, and the cast unboxes it. An exception
            // thrown inside the control comes back wrapped in a TargetInvocationException, unlike
            // the direct call in the other overload.
            bool result = (bool)methInfo.Invoke(this.ocx, sortArgs);
            return result;
        }
        
        /// <summary>
        /// Sorts a specified area of a spreadsheet by columns or rows.
        /// 
        /// Parameters:
        ///	    lCol           The beginning column of the range.
        ///	    lRow           The beginning row.
        ///	    lCol2          The ending column.
        ///	    lRow2          The ending row.
        ///	    nSortBy        SortBy constant, defines which order is used.
        ///	    sortKeys       The sort keys.
        ///	    sortKeyOrders  The sort orders for the sort keys.
        /// </summary>
        public virtual bool Sort(
                    int lCol, 
                    int lRow, 
                    int lCol2, 
                    int lRow2, 
                    FPSpread.SortByConstants nSortBy, 
                    ref object sortKeys, 
                    ref object sortKeyOrders) {
            // Same guard as the reflection overload, again named "Sort".
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Sort", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // sortKeys and sortKeyOrders are passed by reference, so whatever the control writes
            // into them ends up in the caller's variables once the call returns.
            bool result = this.ocx.Sort(lCol, lRow, lCol2, lRow2, nSortBy, ref sortKeys, ref sortKeyOrders);
            return result;
        }
        
        /// <summary>
        /// Swaps the contents of two cell ranges.
        /// 
        /// Parameters:
        ///	  lCol		    The beginning column of the first range.
        ///	  lRow		    The beginning row of the first range.
        ///	  lCol2		    The ending column of the first range.
        ///	  lRow2		    The ending row of the first range.
        ///	  lColDest	    The beginning column of the second range.
        ///	  lRowDest   	The beginning row of the second range.
        /// </summary>
        public virtual void SwapRange(int lCol, int lRow, int lCol2, int lRow2, int lColDest, int lRowDest) {
            // Guard reported under the name SwapRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SwapRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Only the start of the second range is passed. Its size is not given as a parameter,
            // so if the control swaps equal-sized blocks, a destination starting at column 4 and
            // row 2 for a 3-by-2 source would cover columns 4 to 6 and rows 2 to 3.
            this.ocx.SwapRange(lCol, lRow, lCol2, lRow2, lColDest, lRowDest);
        }
        
        /// <summary>
        /// This method clears all items in a combo box of a cell.
        /// 
        /// Parameters:
        ///	  lCol    The column number of the cell.
        ///	  lRow    The row number of the cell.
        /// </summary>
        public virtual void TypeComboBoxClear(int lCol, int lRow) {
            // Guard reported under the name TypeComboBoxClear.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TypeComboBoxClear", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Works on one cell, so clearing the combo lists in a whole range means calling this
            // once for each cell.
            this.ocx.TypeComboBoxClear(lCol, lRow);
        }
        
        /// <summary>
        /// This method removes an item in a combo box of a cell.
        /// 
        /// Parameters:
        ///	  lCol	    The column number of the cell.
        ///	  lRow	    The row number of the cell.
        ///	  nIndex	Index number of the item to remove.
        /// </summary>
        public virtual void TypeComboBoxRemoveItem(int lCol, int lRow, System.Int16 nIndex) {
            // Guard reported under the name TypeComboBoxRemoveItem.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TypeComboBoxRemoveItem", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // nIndex is Int16 like the border index in SetCellBorder, and no range check against
            // the item count is made here.
            this.ocx.TypeComboBoxRemoveItem(lCol, lRow, nIndex);
        }
        
        /// <summary>
        /// This method refreshes the virtual information.
        /// </summary>
        public virtual void VirtualRefresh() {
            // Guard reported under the name VirtualRefresh.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VirtualRefresh", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Takes no arguments and returns nothing, so the caller learns of a failure only
            // through an exception.
            this.ocx.VirtualRefresh();
        }
        
        /// <summary>
        /// Spans an area for a specified range of columns and a specified range of rows.
        /// </summary>
        public virtual bool AddCellSpan(int lCol, int lRow, int lNumCols, int lNumRows) {
            // Guard reported under the name AddCellSpan.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddCellSpan", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Unlike SetSelection and SwapRange, this call gives the size as a count of columns
            // and rows rather than an end corner, and the control's bool result is returned
            // unchanged.
            bool result = this.ocx.AddCellSpan(lCol, lRow, lNumCols, lNumRows);
            return result;
        }
        
        /// <summary>
        /// Returns the span properties for the specified cell.
        /// 
        /// Parameters:
        ///	  lCol         The column containing the cell.
        ///	  lRow         The row containing the cell.
        ///	  pvColAnchor  The anchor column for the cell.
        ///	  pvRowAnchor  The anchor row for the cell.
        ///	  pvNumCols    The width of the cell in columns.
        ///	  pvNumRows    The height of the cell in rows.
        /// </summary>
        public virtual FPSpread.GetCellSpanConstants GetCellSpan(int lCol, int lRow, ref object pvColAnchor, ref object pvRowAnchor, ref object pvNumCols, ref object pvNumRows) {
            // Guard reported under the name GetCellSpan.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetCellSpan", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The four object parameters are passed by reference and carry the control's answers
            // back to the caller, while the span status comes back as the GetCellSpanConstants
            // return value.
            FPSpread.GetCellSpanConstants result = this.ocx.GetCellSpan(lCol, lRow, ref pvColAnchor, ref pvRowAnchor, ref pvNumCols, ref pvNumRows);
            return result;
        }
        
        /// <summary>
        /// Removes a spanned cell.
        /// 
        /// Parameters:
        ///	    lCol    Column number of the cell within the span to remove.
        ///	    lRow    Row number of the cell within the span to remove.
        /// </summary>
        public virtual void RemoveCellSpan(int lCol, int lRow) {
            // Guard reported under the name RemoveCellSpan.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RemoveCellSpan", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Only one cell position is passed, the cell the summary says identifies the span to
            // remove, so callers don't need the span's anchor or size.
            this.ocx.RemoveCellSpan(lCol, lRow);
        }
        
        /// <summary>
        /// Get the column number from a column ID.
        /// </summary>
        public virtual int GetColFromID(string colID) {
            // Guard reported under the name GetColFromID.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetColFromID", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // colID is a string passed through as is; the int the control returns is handed back
            // without any check.
            int result = this.ocx.GetColFromID(colID);
            return result;
        }
        
        /// <summary>
        /// Copies a range of columns in a grid without removing them from their original location.
        /// </summary>
        public virtual void CopyColRange(int lCol, int lCol2, int lColDest) {
            // Guard reported under the name CopyColRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyColRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Takes a first column, a last column and a destination column; the matching row
            // methods below use the same three-argument layout.
            this.ocx.CopyColRange(lCol, lCol2, lColDest);
        }
        
        /// <summary>
        /// Copies a range of rows in a grid without removing them from their original location.
        /// </summary>
        public virtual void CopyRowRange(int lRow, int lRow2, int lRowDest) {
            // Guard reported under the name CopyRowRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CopyRowRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // This is the row counterpart of CopyColRange, with arguments in the order first row,
            // last row, destination row.
            this.ocx.CopyRowRange(lRow, lRow2, lRowDest);
        }
        
        /// <summary>
        /// Move a range of columns in a grid, removing them from their original location.
        /// </summary>
        public virtual void MoveColRange(int lCol, int lCol2, int lColDest) {
            // Guard reported under the name MoveColRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MoveColRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Same arguments as CopyColRange; per the summary, the moved columns are removed from
            // where they were.
            this.ocx.MoveColRange(lCol, lCol2, lColDest);
        }
        
        /// <summary>
        /// Moves a range of rows in a grid, removing them from their original location.
        /// </summary>
        public virtual void MoveRowRange(int lRow, int lRow2, int lRowDest) {
            // Guard reported under the name MoveRowRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MoveRowRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // This is the row counterpart of MoveColRange and forwards its three row numbers
            // unchanged.
            this.ocx.MoveRowRange(lRow, lRow2, lRowDest);
        }
        
        /// <summary>
        /// Swaps the contents of two column ranges.
        /// </summary>
        public virtual void SwapColRange(int lCol, int lCol2, int lColDest) {
            // Guard reported under the name SwapColRange.
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SwapColRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // As with SwapRange, only the start of the second range is passed; the span from lCol
            // to lCol2 is the only size given.
            this.ocx.SwapColRange(lCol, lCol2, lColDest);
        }
    }
}
