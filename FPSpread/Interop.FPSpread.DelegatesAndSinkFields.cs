/*
 * Declares the handler types for two COM event sources of the spread control: the grid events
 * (_DSpreadEvents) and the print-preview events (_DSpreadPreviewEvents). It also declares the
 * fields of the sink helpers and event providers that route those events to handlers. For each
 * source, a sink helper holds a connection cookie and one handler field per delegate type. An
 * event provider holds a connection point container, a connection point and a list of sink
 * helpers. No handler receives a sender: all data arrives as positional parameters, and by-ref
 * parameters are a handler's only way to pass a value back. Many grid events come in two forms: a
 * typed form, and a Script form whose by-ref parameters are all object.
 */
namespace FPSpread
{
    /// <summary>
    /// Handler types for the _DSpreadEvents source. Each signature repeats the parameters of the
    /// matching _DSpreadEvents_SinkHelper method, ref included, so a by-ref value that the
    /// handler sets goes back to the control.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptKeyUpEventHandler(ref object KeyCode, short Shift);

    /// <summary>
    /// Effect is the only parameter, and it is by ref. A handler therefore both reads it and may
    /// replace it in the same call.
    /// </summary>
    public delegate void _DSpreadEvents_OLECompleteDragEventHandler(ref int Effect);

    /// <summary>
    /// Every parameter here is by ref, including the data object and the pointer position. Position
    /// arrives as float x and y, while the mouse handlers below get int x and y, so code shared
    /// between drag and mouse handling must convert between them.
    /// </summary>
    public delegate void _DSpreadEvents_OLEDragDropEventHandler(ref fpDataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y);

    /// <summary>
    /// Same list, in the same order, as the drag-drop handler, plus a trailing by-ref State.
    /// </summary>
    public delegate void _DSpreadEvents_OLEDragOverEventHandler(ref fpDataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y, ref short State);

    /// <summary>
    /// DefaultCursors is a by-ref bool next to Effect, so a handler can change both in one call.
    /// </summary>
    public delegate void _DSpreadEvents_OLEGiveFeedbackEventHandler(ref int Effect, ref bool DefaultCursors);

    public delegate void _DSpreadEvents_OLESetDataEventHandler(ref fpDataObject Data, ref short DataFormat);

    public delegate void _DSpreadEvents_OLEStartDragEventHandler(ref fpDataObject Data, ref int AllowedEffects);

    /// <summary>
    /// Col and State arrive by value, so a handler's changes to them are lost. DefaultAction is the
    /// one value it can hand back.
    /// </summary>
    public delegate void _DSpreadEvents_BeforeUserSortEventHandler(int Col, int State, ref int DefaultAction);

    /// <summary>
    /// Gets only the column and hands nothing back.
    /// </summary>
    public delegate void _DSpreadEvents_AfterUserSortEventHandler(int Col);

    /// <summary>
    /// KeyCode is by ref but Shift is by value. A handler may replace the key code, but any
    /// assignment to Shift stays local to the handler.
    /// </summary>
    public delegate void _DSpreadEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    public delegate void _DSpreadEvents_KeyPressEventHandler(ref short KeyAscii);

    public delegate void _DSpreadEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// Button and Shift are short and x and y are int, all by value. Nothing a mouse handler does
    /// to its parameters reaches the caller.
    /// </summary>
    public delegate void _DSpreadEvents_MouseDownEventHandler(short Button, short Shift, int x, int y);

    public delegate void _DSpreadEvents_MouseMoveEventHandler(short Button, short Shift, int x, int y);

    public delegate void _DSpreadEvents_MouseUpEventHandler(short Button, short Shift, int x, int y);

    /// <summary>
    /// Status is object here but short in the typed form below. A boxed value unboxes only to its
    /// exact type: if Status holds a boxed short, (int)Status throws InvalidCastException. Read it
    /// with Convert.ToInt16 or check its type first.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptCustomFunctionEventHandler(string FunctionName, short ParameterCnt, int Col, int Row, ref object Status);

    public delegate void _DSpreadEvents_ScriptDataFillEventHandler(int Col, int Row, short DataType, short fGetData, ref object Cancel);

    /// <summary>
    /// Twelve parameters. Col, Row, Col2 and Row2 describe the source block and NewCol through
    /// NewRow2 the destination, all by value. Overwrite is a by-value bool. Action, DataOnly and
    /// Cancel are by ref as object; the typed form uses short, bool and bool for these.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptDragDropBlockEventHandler(int Col, int Row, int Col2, int Row2, int NewCol, int NewRow, int NewCol2, int NewRow2, bool Overwrite, ref object Action, ref object DataOnly, ref object Cancel);

    /// <summary>
    /// Only Cancel is writable. The four cell coordinates come in by value.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptLeaveCellEventHandler(int Col, int Row, int NewCol, int NewRow, ref object Cancel);

    /// <summary>
    /// RowWasLast is bool but NewRowIsLast is int, in this form and in the typed one. Test
    /// NewRowIsLast by comparing it with a number, not as a condition.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptLeaveRowEventHandler(int Row, bool RowWasLast, bool RowChanged, bool AllCellsHaveData, int NewRow, int NewRowIsLast, ref object Cancel);

    public delegate void _DSpreadEvents_ScriptPrintAbortEventHandler(ref object Abort);

    public delegate void _DSpreadEvents_ScriptQueryAdvanceEventHandler(bool AdvanceNext, ref object Cancel);

    /// <summary>
    /// One call gives the handler three outputs, RowsLoaded, AtTop and AtBottom. Row, RowsNeeded
    /// and Direction are inputs only. The typed form has these outputs as int, bool and bool.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptQueryDataEventHandler(int Row, int RowsNeeded, ref object RowsLoaded, short Direction, ref object AtTop, ref object AtBottom);

    /// <summary>
    /// Text, PrintID and OpenMsgBox are inputs; Processed is the only by-ref value.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptPrintMsgBoxEventHandler(string Text, int PrintID, bool OpenMsgBox, ref object Processed);

    /// <summary>
    /// All four tip settings are by-ref objects. The typed form has them as short, int, string and
    /// bool, in that order.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptTextTipFetchEventHandler(int Col, int Row, ref object MultiLine, ref object TipWidth, ref object TipText, ref object ShowTip);

    public delegate void _DSpreadEvents_ScriptOLECompleteDragEventHandler(ref object Effect);

    /// <summary>
    /// Unlike the typed drag-drop form, even the data object and the coordinates become object
    /// here. Each one must be cast before use.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptOLEDragDropEventHandler(ref object Data, ref object Effect, ref object Button, ref object Shift, ref object x, ref object y);

    public delegate void _DSpreadEvents_ScriptOLEDragOverEventHandler(ref object Data, ref object Effect, ref object Button, ref object Shift, ref object x, ref object y, ref object State);

    public delegate void _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler(ref object Effect, ref object DefaultCursors);

    public delegate void _DSpreadEvents_ScriptOLEStartDragEventHandler(ref object Data, ref object AllowedEffects);

    /// <summary>
    /// Same as the typed sort handler, except that DefaultAction is an object.
    /// </summary>
    public delegate void _DSpreadEvents_ScriptBeforeUserSortEventHandler(int Col, int State, ref object DefaultAction);

    public delegate void _DSpreadEvents_ScriptKeyDownEventHandler(ref object KeyCode, short Shift);

    public delegate void _DSpreadEvents_ScriptKeyPressEventHandler(ref object KeyAscii);

    /// <summary>
    /// AdvanceNext is by value and nothing is returned. The query form below adds a by-ref Cancel.
    /// </summary>
    public delegate void _DSpreadEvents_AdvanceEventHandler(bool AdvanceNext);

    /// <summary>
    /// Reports a block as two column-row pairs: BlockCol with BlockRow, and BlockCol2 with
    /// BlockRow2.
    /// </summary>
    public delegate void _DSpreadEvents_BlockSelectedEventHandler(int BlockCol, int BlockRow, int BlockCol2, int BlockRow2);

    public delegate void _DSpreadEvents_ButtonClickedEventHandler(int Col, int Row, short ButtonDown);

    public delegate void _DSpreadEvents_ChangeEventHandler(int Col, int Row);

    public delegate void _DSpreadEvents_ClickEventHandler(int Col, int Row);

    public delegate void _DSpreadEvents_ColWidthChangeEventHandler(int Col1, int Col2);

    /// <summary>
    /// Typed counterpart of the Script custom-function handler, with Status as a by-ref short.
    /// </summary>
    public delegate void _DSpreadEvents_CustomFunctionEventHandler(string FunctionName, short ParameterCnt, int Col, int Row, ref short Status);

    public delegate void _DSpreadEvents_DataColConfigEventHandler(int Col, string DataField, short DataType);

    public delegate void _DSpreadEvents_DataFillEventHandler(int Col, int Row, short DataType, short fGetData, ref short Cancel);

    public delegate void _DSpreadEvents_DblClickEventHandler(int Col, int Row);

    /// <summary>
    /// Typed drag-block form: Action is short and DataOnly and Cancel are bool, all by ref.
    /// </summary>
    public delegate void _DSpreadEvents_DragDropBlockEventHandler(int Col, int Row, int Col2, int Row2, int NewCol, int NewRow, int NewCol2, int NewRow2, bool Overwrite, ref short Action, ref bool DataOnly, ref bool Cancel);

    /// <summary>
    /// hDC and the four edges Left, Top, Right and Bottom arrive as int values, and Style as an
    /// int. Nothing is by ref.
    /// </summary>
    public delegate void _DSpreadEvents_DrawItemEventHandler(int Col, int Row, int hDC, int Left, int Top, int Right, int Bottom, int Style);

    public delegate void _DSpreadEvents_EditErrorEventHandler(int Col, int Row, short EditError);

    public delegate void _DSpreadEvents_EditModeEventHandler(int Col, int Row, short Mode, bool ChangeMade);

    /// <summary>
    /// RowIsLast is int, not bool, the same as NewRowIsLast in the leave-row handlers.
    /// </summary>
    public delegate void _DSpreadEvents_EnterRowEventHandler(int Row, int RowIsLast);

    public delegate void _DSpreadEvents_LeaveCellEventHandler(int Col, int Row, int NewCol, int NewRow, ref bool Cancel);

    public delegate void _DSpreadEvents_LeaveRowEventHandler(int Row, bool RowWasLast, bool RowChanged, bool AllCellsHaveData, int NewRow, int NewRowIsLast, ref bool Cancel);

    public delegate void _DSpreadEvents_PrintAbortEventHandler(ref bool Abort);

    public delegate void _DSpreadEvents_QueryAdvanceEventHandler(bool AdvanceNext, ref bool Cancel);

    /// <summary>
    /// Same inputs as the Script query-data form. The outputs are typed: RowsLoaded is int, AtTop
    /// and AtBottom are bool.
    /// </summary>
    public delegate void _DSpreadEvents_QueryDataEventHandler(int Row, int RowsNeeded, ref int RowsLoaded, short Direction, ref bool AtTop, ref bool AtBottom);

    /// <summary>
    /// ClickType comes first, then the cell, then MouseX and MouseY. This order differs from the
    /// mouse handlers, where button and shift come before the position.
    /// </summary>
    public delegate void _DSpreadEvents_RightClickEventHandler(short ClickType, int Col, int Row, int MouseX, int MouseY);

    public delegate void _DSpreadEvents_RowHeightChangeEventHandler(int Row1, int Row2);

    /// <summary>
    /// The selected block as two column-row pairs, then the current cell as CurCol and CurRow.
    /// </summary>
    public delegate void _DSpreadEvents_SelChangeEventHandler(int BlockCol, int BlockRow, int BlockCol2, int BlockRow2, int CurCol, int CurRow);

    /// <summary>
    /// Old position first, then new, each as a left value then a top value.
    /// </summary>
    public delegate void _DSpreadEvents_TopLeftChangeEventHandler(int OldLeft, int OldTop, int NewLeft, int NewTop);

    public delegate void _DSpreadEvents_UserFormulaEnteredEventHandler(int Col, int Row);

    public delegate void _DSpreadEvents_VirtualClearDataEventHandler(int Row, int RowsBeingCleared);

    /// <summary>
    /// Typed counterpart of the Script print-message handler; Processed is a by-ref bool.
    /// </summary>
    public delegate void _DSpreadEvents_PrintMsgBoxEventHandler(string Text, int PrintID, bool OpenMsgBox, ref bool Processed);

    public delegate void _DSpreadEvents_ComboCloseUpEventHandler(int Col, int Row, short SelChange);

    public delegate void _DSpreadEvents_ComboDropDownEventHandler(int Col, int Row);

    public delegate void _DSpreadEvents_ComboSelChangeEventHandler(int Col, int Row);

    /// <summary>
    /// TipText is a by-ref string, so a handler can replace the text, including with null.
    /// </summary>
    public delegate void _DSpreadEvents_TextTipFetchEventHandler(int Col, int Row, ref short MultiLine, ref int TipWidth, ref string TipText, ref bool ShowTip);

    public delegate void _DSpreadEvents_EditChangeEventHandler(int Col, int Row);

    public sealed partial class _DSpreadEvents_SinkHelper
    {
        /// <summary>
        /// Cookie returned by Advise; the remove_ methods pass it to Unadvise. 0 means not advised.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// One helper carries exactly one non-null delegate: the one its add_ call stored.
        /// </summary>
        public _DSpreadEvents_ScriptKeyUpEventHandler m_ScriptKeyUpDelegate;
        /// <summary>
        /// One field per delegate declared above, in the same order: 65 in all, each typed to
        /// exactly one handler type. The fields are public, so the helper's handler slots can be
        /// read and set from outside the class.
        /// </summary>
        public _DSpreadEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        public _DSpreadEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public _DSpreadEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public _DSpreadEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        public _DSpreadEvents_OLESetDataEventHandler m_OLESetDataDelegate;
        public _DSpreadEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
        public _DSpreadEvents_BeforeUserSortEventHandler m_BeforeUserSortDelegate;
        public _DSpreadEvents_AfterUserSortEventHandler m_AfterUserSortDelegate;
        public _DSpreadEvents_KeyDownEventHandler m_KeyDownDelegate;
        public _DSpreadEvents_KeyPressEventHandler m_KeyPressDelegate;
        public _DSpreadEvents_KeyUpEventHandler m_KeyUpDelegate;
        public _DSpreadEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _DSpreadEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DSpreadEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _DSpreadEvents_ScriptCustomFunctionEventHandler m_ScriptCustomFunctionDelegate;
        public _DSpreadEvents_ScriptDataFillEventHandler m_ScriptDataFillDelegate;
        public _DSpreadEvents_ScriptDragDropBlockEventHandler m_ScriptDragDropBlockDelegate;
        public _DSpreadEvents_ScriptLeaveCellEventHandler m_ScriptLeaveCellDelegate;
        public _DSpreadEvents_ScriptLeaveRowEventHandler m_ScriptLeaveRowDelegate;
        public _DSpreadEvents_ScriptPrintAbortEventHandler m_ScriptPrintAbortDelegate;
        public _DSpreadEvents_ScriptQueryAdvanceEventHandler m_ScriptQueryAdvanceDelegate;
        public _DSpreadEvents_ScriptQueryDataEventHandler m_ScriptQueryDataDelegate;
        public _DSpreadEvents_ScriptPrintMsgBoxEventHandler m_ScriptPrintMsgBoxDelegate;
        public _DSpreadEvents_ScriptTextTipFetchEventHandler m_ScriptTextTipFetchDelegate;
        public _DSpreadEvents_ScriptOLECompleteDragEventHandler m_ScriptOLECompleteDragDelegate;
        public _DSpreadEvents_ScriptOLEDragDropEventHandler m_ScriptOLEDragDropDelegate;
        public _DSpreadEvents_ScriptOLEDragOverEventHandler m_ScriptOLEDragOverDelegate;
        public _DSpreadEvents_ScriptOLEGiveFeedbackEventHandler m_ScriptOLEGiveFeedbackDelegate;
        public _DSpreadEvents_ScriptOLEStartDragEventHandler m_ScriptOLEStartDragDelegate;
        public _DSpreadEvents_ScriptBeforeUserSortEventHandler m_ScriptBeforeUserSortDelegate;
        public _DSpreadEvents_ScriptKeyDownEventHandler m_ScriptKeyDownDelegate;
        public _DSpreadEvents_ScriptKeyPressEventHandler m_ScriptKeyPressDelegate;
        public _DSpreadEvents_AdvanceEventHandler m_AdvanceDelegate;
        public _DSpreadEvents_BlockSelectedEventHandler m_BlockSelectedDelegate;
        public _DSpreadEvents_ButtonClickedEventHandler m_ButtonClickedDelegate;
        public _DSpreadEvents_ChangeEventHandler m_ChangeDelegate;
        public _DSpreadEvents_ClickEventHandler m_ClickDelegate;
        public _DSpreadEvents_ColWidthChangeEventHandler m_ColWidthChangeDelegate;
        public _DSpreadEvents_CustomFunctionEventHandler m_CustomFunctionDelegate;
        public _DSpreadEvents_DataColConfigEventHandler m_DataColConfigDelegate;
        public _DSpreadEvents_DataFillEventHandler m_DataFillDelegate;
        public _DSpreadEvents_DblClickEventHandler m_DblClickDelegate;
        public _DSpreadEvents_DragDropBlockEventHandler m_DragDropBlockDelegate;
        public _DSpreadEvents_DrawItemEventHandler m_DrawItemDelegate;
        public _DSpreadEvents_EditErrorEventHandler m_EditErrorDelegate;
        public _DSpreadEvents_EditModeEventHandler m_EditModeDelegate;
        public _DSpreadEvents_EnterRowEventHandler m_EnterRowDelegate;
        public _DSpreadEvents_LeaveCellEventHandler m_LeaveCellDelegate;
        public _DSpreadEvents_LeaveRowEventHandler m_LeaveRowDelegate;
        public _DSpreadEvents_PrintAbortEventHandler m_PrintAbortDelegate;
        public _DSpreadEvents_QueryAdvanceEventHandler m_QueryAdvanceDelegate;
        public _DSpreadEvents_QueryDataEventHandler m_QueryDataDelegate;
        public _DSpreadEvents_RightClickEventHandler m_RightClickDelegate;
        public _DSpreadEvents_RowHeightChangeEventHandler m_RowHeightChangeDelegate;
        public _DSpreadEvents_SelChangeEventHandler m_SelChangeDelegate;
        public _DSpreadEvents_TopLeftChangeEventHandler m_TopLeftChangeDelegate;
        public _DSpreadEvents_UserFormulaEnteredEventHandler m_UserFormulaEnteredDelegate;
        public _DSpreadEvents_VirtualClearDataEventHandler m_VirtualClearDataDelegate;
        public _DSpreadEvents_PrintMsgBoxEventHandler m_PrintMsgBoxDelegate;
        public _DSpreadEvents_ComboCloseUpEventHandler m_ComboCloseUpDelegate;
        public _DSpreadEvents_ComboDropDownEventHandler m_ComboDropDownDelegate;
        public _DSpreadEvents_ComboSelChangeEventHandler m_ComboSelChangeDelegate;
        public _DSpreadEvents_TextTipFetchEventHandler m_TextTipFetchDelegate;
        public _DSpreadEvents_EditChangeEventHandler m_EditChangeDelegate;
    }

    internal sealed partial class _DSpreadEvents_EventProvider
    {
        /// <summary>
        /// IConnectionPointContainer exposes FindConnectionPoint. Given an interface id, it yields
        /// an IConnectionPoint of the kind held in m_ConnectionPoint.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// ArrayList stores its entries as object, so each sink helper read from it must be cast
        /// back to its helper type. ArrayList is not synchronized.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// IConnectionPoint supplies Advise, which returns the cookie kept in m_dwCookie, and
        /// Unadvise, which takes that cookie back.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// Handler types for the _DSpreadPreviewEvents source. Each signature repeats the parameters of the
    /// matching _DSpreadPreviewEvents_SinkHelper method, ref included, so a by-ref value that the
    /// handler sets goes back to the control.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_PageChangeEventHandler(int Page);

    /// <summary>
    /// Takes no parameters, so a zoom handler learns only that the event fired.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_ZoomEventHandler();

    /// <summary>
    /// The preview OLE handlers repeat the grid OLE signatures exactly but are separate delegate
    /// types. A delegate instance of one type can't be assigned where the other is expected, though
    /// a single method can back both.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_OLECompleteDragEventHandler(ref int Effect);

    public delegate void _DSpreadPreviewEvents_OLEDragDropEventHandler(ref fpDataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y);

    public delegate void _DSpreadPreviewEvents_OLEDragOverEventHandler(ref fpDataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y, ref short State);

    public delegate void _DSpreadPreviewEvents_OLEGiveFeedbackEventHandler(ref int Effect, ref bool DefaultCursors);

    public delegate void _DSpreadPreviewEvents_OLESetDataEventHandler(ref fpDataObject Data, ref short DataFormat);

    public delegate void _DSpreadPreviewEvents_OLEStartDragEventHandler(ref fpDataObject Data, ref int AllowedEffects);

    /// <summary>
    /// Script preview forms: as in the grid, every by-ref parameter becomes object.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler(ref object Effect);

    public delegate void _DSpreadPreviewEvents_ScriptOLEDragDropEventHandler(ref object Data, ref object Effect, ref object Button, ref object Shift, ref object x, ref object y);

    public delegate void _DSpreadPreviewEvents_ScriptOLEDragOverEventHandler(ref object Data, ref object Effect, ref object Button, ref object Shift, ref object x, ref object y, ref object State);

    public delegate void _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler(ref object Effect, ref object DefaultCursors);

    public delegate void _DSpreadPreviewEvents_ScriptOLEStartDragEventHandler(ref object Data, ref object AllowedEffects);

    /// <summary>
    /// Unlike the grid click handlers, which get Col and Row, the preview click and double-click
    /// handlers get no arguments.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_ClickEventHandler();

    public delegate void _DSpreadPreviewEvents_DblClickEventHandler();

    /// <summary>
    /// Same shape as the grid key handler: KeyCode is writable, Shift is not.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    public delegate void _DSpreadPreviewEvents_KeyPressEventHandler(ref short KeyAscii);

    public delegate void _DSpreadPreviewEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// Same by-value shape as the grid mouse handlers, so nothing flows back.
    /// </summary>
    public delegate void _DSpreadPreviewEvents_MouseDownEventHandler(short Button, short Shift, int x, int y);

    public delegate void _DSpreadPreviewEvents_MouseMoveEventHandler(short Button, short Shift, int x, int y);

    public delegate void _DSpreadPreviewEvents_MouseUpEventHandler(short Button, short Shift, int x, int y);

    public sealed partial class _DSpreadPreviewEvents_SinkHelper : _DSpreadPreviewEvents
    {
        /// <summary>
        /// Cookie returned by Advise; the remove_ methods pass it to Unadvise. 0 means not advised.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// One helper carries exactly one non-null delegate: the one its add_ call stored.
        /// </summary>
        public _DSpreadPreviewEvents_PageChangeEventHandler m_PageChangeDelegate;
        /// <summary>
        /// The helper implements _DSpreadPreviewEvents, so an instance has the shape to act as the
        /// sink object passed to Advise. Its 21 handler fields match the 21 preview delegates
        /// above, in order.
        /// </summary>
        public _DSpreadPreviewEvents_ZoomEventHandler m_ZoomDelegate;
        public _DSpreadPreviewEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        public _DSpreadPreviewEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public _DSpreadPreviewEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public _DSpreadPreviewEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        public _DSpreadPreviewEvents_OLESetDataEventHandler m_OLESetDataDelegate;
        public _DSpreadPreviewEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
        public _DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler m_ScriptOLECompleteDragDelegate;
        public _DSpreadPreviewEvents_ScriptOLEDragDropEventHandler m_ScriptOLEDragDropDelegate;
        public _DSpreadPreviewEvents_ScriptOLEDragOverEventHandler m_ScriptOLEDragOverDelegate;
        public _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler m_ScriptOLEGiveFeedbackDelegate;
        public _DSpreadPreviewEvents_ScriptOLEStartDragEventHandler m_ScriptOLEStartDragDelegate;
        public _DSpreadPreviewEvents_ClickEventHandler m_ClickDelegate;
        public _DSpreadPreviewEvents_DblClickEventHandler m_DblClickDelegate;
        public _DSpreadPreviewEvents_KeyDownEventHandler m_KeyDownDelegate;
        public _DSpreadPreviewEvents_KeyPressEventHandler m_KeyPressDelegate;
        public _DSpreadPreviewEvents_KeyUpEventHandler m_KeyUpDelegate;
        public _DSpreadPreviewEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _DSpreadPreviewEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DSpreadPreviewEvents_MouseUpEventHandler m_MouseUpDelegate;
    }

    internal sealed partial class _DSpreadPreviewEvents_EventProvider
    {
        /// <summary>
        /// Container holding the connection point from which the preview sink helpers receive
        /// events.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Untyped list of preview sink helpers; each entry must be cast back to
        /// _DSpreadPreviewEvents_SinkHelper.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Connection point for the preview events. Its Advise and Unadvise calls pair with the
        /// cookie stored in each preview helper.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }

}
