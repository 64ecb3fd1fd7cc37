/*
 * Declares managed wrappers for two COM data-object classes and a sink that relays
 * spreadsheet-control events to delegates. fpDataObjectClass and fpDataObjectFilesClass are
 * ComImport classes whose methods have no managed body: the runtime routes each call to the COM
 * object, and the DispId attributes fix the dispatch identifiers used. _DSpreadEvents_SinkHelper
 * implements _DSpreadEvents. Each of its methods forwards its arguments unchanged, in the same
 * order, to the matching delegate field when one is set, and otherwise returns with no effect. Its
 * constructor clears every delegate field and sets m_dwCookie to 0, so handlers only run after a
 * delegate is assigned.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Collections;
namespace FPSpread
{

	/// <summary>
	/// Because of ComImport and the Guid, creating this class with new asks COM for the object
	/// registered under that CLSID. It implements both IfpDataObject and fpDataObject, so a
	/// variable of either interface type can hold it.
	/// </summary>
	[Guid("69310C28-4993-11D1-8905-0020AF131A57")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class fpDataObjectClass : IfpDataObject, fpDataObject
	{
		/// <summary>
		/// InternalCall with MethodCodeType.Runtime means the CLR supplies the body and forwards
		/// the call to the COM object. There is no managed code behind these extern methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(1)]
		public virtual extern void Clear();

		/// <summary>
		/// The result is marshaled as a VARIANT (UnmanagedType.Struct on object) and arrives as a
		/// boxed managed value, so callers must cast it themselves.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(2)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetData([In] short nFormat);

		/// <summary>
		/// nFormat is in-only, and the COM result is converted to a managed bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(3)]
		public virtual extern bool GetFormat([In] short nFormat);

		/// <summary>
		/// Both parameters are marked Optional and marshaled as VARIANT, so a C# caller may omit
		/// either one. An omitted argument is passed as Type.Missing rather than null.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(4)]
		public virtual extern void SetData([In][Optional][MarshalAs(UnmanagedType.Struct)] object vValue, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vFormat);
	}

	/// <summary>
	/// Same creation rule as fpDataObjectClass, under its own CLSID. It also implements
	/// IEnumerable, so foreach works over it through GetEnumerator.
	/// </summary>
	[Guid("69310C26-4993-11D1-8905-0020AF131A57")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class fpDataObjectFilesClass : IfpDataObjectFiles, fpDataObjectFiles, IEnumerable
	{
		/// <summary>
		/// bstrFilename is marshaled as a BSTR, and vIndex may be omitted, in which case it is sent
		/// as Type.Missing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(2)]
		public virtual extern void Add([In][MarshalAs(UnmanagedType.BStr)] string bstrFilename, [In][Optional][MarshalAs(UnmanagedType.Struct)] object vIndex);

		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(3)]
		public virtual extern void Clear();

		/// <summary>
		/// Unlike Add, vIndex is required here. It still travels as a VARIANT, so any boxed value
		/// can be passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[DispId(4)]
		public virtual extern void Remove([In][MarshalAs(UnmanagedType.Struct)] object vIndex);

		/// <summary>
		/// DispId -4 is the standard dispatch ID for a new enumerator, and TypeLibFunc 65 is
		/// FRestricted (1) plus FHidden (64). The custom marshaler wraps the returned COM
		/// IEnumVARIANT as a .NET IEnumerator, which is what lets foreach walk the collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		[TypeLibFunc((short)65)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern IEnumerator GetEnumerator();
	}

	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed partial class _DSpreadEvents_SinkHelper : _DSpreadEvents
	{
		/// <summary>
		/// Every handler in this class follows one rule: a null delegate means the event is
		/// ignored, and a set delegate gets the same arguments in the same order. ScriptKeyUp
		/// passes a as a ref object where KeyUp uses a ref short, so any value written back here is
		/// boxed.
		/// </summary>
		public void ScriptKeyUp(ref object a, short b)
		{
			if (m_ScriptKeyUpDelegate != null)
			{
				m_ScriptKeyUpDelegate(ref a, b);
			}
		}

		public void OLECompleteDrag(ref int a)
		{
			if (m_OLECompleteDragDelegate != null)
			{
				m_OLECompleteDragDelegate(ref a);
			}
		}

		public void OLEDragDrop(ref fpDataObject a, ref int b, ref short c, ref short d, ref float e, ref float f)
		{
			if (m_OLEDragDropDelegate != null)
			{
				m_OLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f);
			}
		}

		public void OLEDragOver(ref fpDataObject a, ref int b, ref short c, ref short d, ref float e, ref float f, ref short g)
		{
			if (m_OLEDragOverDelegate != null)
			{
				m_OLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
			}
		}

		public void OLEGiveFeedback(ref int a, ref bool b)
		{
			if (m_OLEGiveFeedbackDelegate != null)
			{
				m_OLEGiveFeedbackDelegate(ref a, ref b);
			}
		}

		public void OLESetData(ref fpDataObject a, ref short b)
		{
			if (m_OLESetDataDelegate != null)
			{
				m_OLESetDataDelegate(ref a, ref b);
			}
		}

		public void OLEStartDrag(ref fpDataObject a, ref int b)
		{
			if (m_OLEStartDragDelegate != null)
			{
				m_OLEStartDragDelegate(ref a, ref b);
			}
		}

		/// <summary>
		/// a and b go in by value and only c is by ref, so c is the one value a handler can send
		/// back. With no handler, c returns unchanged; for example, 1 stays 1.
		/// </summary>
		public void BeforeUserSort(int a, int b, ref int c)
		{
			if (m_BeforeUserSortDelegate != null)
			{
				m_BeforeUserSortDelegate(a, b, ref c);
			}
		}

		public void AfterUserSort(int a)
		{
			if (m_AfterUserSortDelegate != null)
			{
				m_AfterUserSortDelegate(a);
			}
		}

		public void KeyDown(ref short a, short b)
		{
			if (m_KeyDownDelegate != null)
			{
				m_KeyDownDelegate(ref a, b);
			}
		}

		public void KeyPress(ref short a)
		{
			if (m_KeyPressDelegate != null)
			{
				m_KeyPressDelegate(ref a);
			}
		}

		public void KeyUp(ref short a, short b)
		{
			if (m_KeyUpDelegate != null)
			{
				m_KeyUpDelegate(ref a, b);
			}
		}

		public void MouseDown(short a, short b, int c, int d)
		{
			if (m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(a, b, c, d);
			}
		}

		public void MouseMove(short a, short b, int c, int d)
		{
			if (m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(a, b, c, d);
			}
		}

		public void MouseUp(short a, short b, int c, int d)
		{
			if (m_MouseUpDelegate != null)
			{
				m_MouseUpDelegate(a, b, c, d);
			}
		}

		/// <summary>
		/// The string and the three numbers are by value. Only e, an object, can carry a result
		/// back from the handler.
		/// </summary>
		public void ScriptCustomFunction(string a, short b, int c, int d, ref object e)
		{
			if (m_ScriptCustomFunctionDelegate != null)
			{
				m_ScriptCustomFunctionDelegate(a, b, c, d, ref e);
			}
		}

		public void ScriptDataFill(int a, int b, short c, short d, ref object e)
		{
			if (m_ScriptDataFillDelegate != null)
			{
				m_ScriptDataFillDelegate(a, b, c, d, ref e);
			}
		}

		/// <summary>
		/// Twelve arguments in one call: eight ints and a bool by value, then three ref objects the
		/// handler can fill. Their order matters because the delegate is called by position.
		/// </summary>
		public void ScriptDragDropBlock(int a, int b, int c, int d, int e, int f, int g, int h, bool i, ref object j, ref object k, ref object l)
		{
			if (m_ScriptDragDropBlockDelegate != null)
			{
				m_ScriptDragDropBlockDelegate(a, b, c, d, e, f, g, h, i, ref j, ref k, ref l);
			}
		}

		public void ScriptLeaveCell(int a, int b, int c, int d, ref object e)
		{
			if (m_ScriptLeaveCellDelegate != null)
			{
				m_ScriptLeaveCellDelegate(a, b, c, d, ref e);
			}
		}

		public void ScriptLeaveRow(int a, bool b, bool c, bool d, int e, int f, ref object g)
		{
			if (m_ScriptLeaveRowDelegate != null)
			{
				m_ScriptLeaveRowDelegate(a, b, c, d, e, f, ref g);
			}
		}

		public void ScriptPrintAbort(ref object a)
		{
			if (m_ScriptPrintAbortDelegate != null)
			{
				m_ScriptPrintAbortDelegate(ref a);
			}
		}

		public void ScriptQueryAdvance(bool a, ref object b)
		{
			if (m_ScriptQueryAdvanceDelegate != null)
			{
				m_ScriptQueryAdvanceDelegate(a, ref b);
			}
		}

		/// <summary>
		/// Directions are mixed: c, e and f are by ref while a, b and d are by value, so only three
		/// slots carry results back.
		/// </summary>
		public void ScriptQueryData(int a, int b, ref object c, short d, ref object e, ref object f)
		{
			if (m_ScriptQueryDataDelegate != null)
			{
				m_ScriptQueryDataDelegate(a, b, ref c, d, ref e, ref f);
			}
		}

		public void ScriptPrintMsgBox(string a, int b, bool c, ref object d)
		{
			if (m_ScriptPrintMsgBoxDelegate != null)
			{
				m_ScriptPrintMsgBoxDelegate(a, b, c, ref d);
			}
		}

		public void ScriptTextTipFetch(int a, int b, ref object c, ref object d, ref object e, ref object f)
		{
			if (m_ScriptTextTipFetchDelegate != null)
			{
				m_ScriptTextTipFetchDelegate(a, b, ref c, ref d, ref e, ref f);
			}
		}

		public void ScriptOLECompleteDrag(ref object a)
		{
			if (m_ScriptOLECompleteDragDelegate != null)
			{
				m_ScriptOLECompleteDragDelegate(ref a);
			}
		}

		public void ScriptOLEDragDrop(ref object a, ref object b, ref object c, ref object d, ref object e, ref object f)
		{
			if (m_ScriptOLEDragDropDelegate != null)
			{
				m_ScriptOLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f);
			}
		}

		public void ScriptOLEDragOver(ref object a, ref object b, ref object c, ref object d, ref object e, ref object f, ref object g)
		{
			if (m_ScriptOLEDragOverDelegate != null)
			{
				m_ScriptOLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
			}
		}

		public void ScriptOLEGiveFeedback(ref object a, ref object b)
		{
			if (m_ScriptOLEGiveFeedbackDelegate != null)
			{
				m_ScriptOLEGiveFeedbackDelegate(ref a, ref b);
			}
		}

		public void ScriptOLEStartDrag(ref object a, ref object b)
		{
			if (m_ScriptOLEStartDragDelegate != null)
			{
				m_ScriptOLEStartDragDelegate(ref a, ref b);
			}
		}

		public void ScriptBeforeUserSort(int a, int b, ref object c)
		{
			if (m_ScriptBeforeUserSortDelegate != null)
			{
				m_ScriptBeforeUserSortDelegate(a, b, ref c);
			}
		}

		public void ScriptKeyDown(ref object a, short b)
		{
			if (m_ScriptKeyDownDelegate != null)
			{
				m_ScriptKeyDownDelegate(ref a, b);
			}
		}

		public void ScriptKeyPress(ref object a)
		{
			if (m_ScriptKeyPressDelegate != null)
			{
				m_ScriptKeyPressDelegate(ref a);
			}
		}

		public void Advance(bool a)
		{
			if (m_AdvanceDelegate != null)
			{
				m_AdvanceDelegate(a);
			}
		}

		public void BlockSelected(int a, int b, int c, int d)
		{
			if (m_BlockSelectedDelegate != null)
			{
				m_BlockSelectedDelegate(a, b, c, d);
			}
		}

		public void ButtonClicked(int a, int b, short c)
		{
			if (m_ButtonClickedDelegate != null)
			{
				m_ButtonClickedDelegate(a, b, c);
			}
		}

		public void Change(int a, int b)
		{
			if (m_ChangeDelegate != null)
			{
				m_ChangeDelegate(a, b);
			}
		}

		public void Click(int a, int b)
		{
			if (m_ClickDelegate != null)
			{
				m_ClickDelegate(a, b);
			}
		}

		public void ColWidthChange(int a, int b)
		{
			if (m_ColWidthChangeDelegate != null)
			{
				m_ColWidthChangeDelegate(a, b);
			}
		}

		/// <summary>
		/// Counterpart of ScriptCustomFunction, with e typed as ref short instead of ref object.
		/// </summary>
		public void CustomFunction(string a, short b, int c, int d, ref short e)
		{
			if (m_CustomFunctionDelegate != null)
			{
				m_CustomFunctionDelegate(a, b, c, d, ref e);
			}
		}

		public void DataColConfig(int a, string b, short c)
		{
			if (m_DataColConfigDelegate != null)
			{
				m_DataColConfigDelegate(a, b, c);
			}
		}

		public void DataFill(int a, int b, short c, short d, ref short e)
		{
			if (m_DataFillDelegate != null)
			{
				m_DataFillDelegate(a, b, c, d, ref e);
			}
		}

		public void DblClick(int a, int b)
		{
			if (m_DblClickDelegate != null)
			{
				m_DblClickDelegate(a, b);
			}
		}

		/// <summary>
		/// Typed form of ScriptDragDropBlock: j is a ref short and k and l are ref bool, so a
		/// handler writes typed results rather than boxed ones.
		/// </summary>
		public void DragDropBlock(int a, int b, int c, int d, int e, int f, int g, int h, bool i, ref short j, ref bool k, ref bool l)
		{
			if (m_DragDropBlockDelegate != null)
			{
				m_DragDropBlockDelegate(a, b, c, d, e, f, g, h, i, ref j, ref k, ref l);
			}
		}

		public void DrawItem(int a, int b, int c, int d, int e, int f, int g, int h)
		{
			if (m_DrawItemDelegate != null)
			{
				m_DrawItemDelegate(a, b, c, d, e, f, g, h);
			}
		}

		public void EditError(int a, int b, short c)
		{
			if (m_EditErrorDelegate != null)
			{
				m_EditErrorDelegate(a, b, c);
			}
		}

		public void EditMode(int a, int b, short c, bool d)
		{
			if (m_EditModeDelegate != null)
			{
				m_EditModeDelegate(a, b, c, d);
			}
		}

		public void EnterRow(int a, int b)
		{
			if (m_EnterRowDelegate != null)
			{
				m_EnterRowDelegate(a, b);
			}
		}

		/// <summary>
		/// e is the only ref argument. If no handler is set, it keeps whatever the caller passed;
		/// for example, true stays true.
		/// </summary>
		public void LeaveCell(int a, int b, int c, int d, ref bool e)
		{
			if (m_LeaveCellDelegate != null)
			{
				m_LeaveCellDelegate(a, b, c, d, ref e);
			}
		}

		public void LeaveRow(int a, bool b, bool c, bool d, int e, int f, ref bool g)
		{
			if (m_LeaveRowDelegate != null)
			{
				m_LeaveRowDelegate(a, b, c, d, e, f, ref g);
			}
		}

		public void PrintAbort(ref bool a)
		{
			if (m_PrintAbortDelegate != null)
			{
				m_PrintAbortDelegate(ref a);
			}
		}

		public void QueryAdvance(bool a, ref bool b)
		{
			if (m_QueryAdvanceDelegate != null)
			{
				m_QueryAdvanceDelegate(a, ref b);
			}
		}

		/// <summary>
		/// c is a ref int and e and f are ref bool. d stays by value even though it sits between
		/// ref arguments.
		/// </summary>
		public void QueryData(int a, int b, ref int c, short d, ref bool e, ref bool f)
		{
			if (m_QueryDataDelegate != null)
			{
				m_QueryDataDelegate(a, b, ref c, d, ref e, ref f);
			}
		}

		public void RightClick(short a, int b, int c, int d, int e)
		{
			if (m_RightClickDelegate != null)
			{
				m_RightClickDelegate(a, b, c, d, e);
			}
		}

		public void RowHeightChange(int a, int b)
		{
			if (m_RowHeightChangeDelegate != null)
			{
				m_RowHeightChangeDelegate(a, b);
			}
		}

		public void SelChange(int a, int b, int c, int d, int e, int f)
		{
			if (m_SelChangeDelegate != null)
			{
				m_SelChangeDelegate(a, b, c, d, e, f);
			}
		}

		public void TopLeftChange(int a, int b, int c, int d)
		{
			if (m_TopLeftChangeDelegate != null)
			{
				m_TopLeftChangeDelegate(a, b, c, d);
			}
		}

		public void UserFormulaEntered(int a, int b)
		{
			if (m_UserFormulaEnteredDelegate != null)
			{
				m_UserFormulaEnteredDelegate(a, b);
			}
		}

		public void VirtualClearData(int a, int b)
		{
			if (m_VirtualClearDataDelegate != null)
			{
				m_VirtualClearDataDelegate(a, b);
			}
		}

		/// <summary>
		/// d is the only ref argument, and the string a goes by value.
		/// </summary>
		public void PrintMsgBox(string a, int b, bool c, ref bool d)
		{
			if (m_PrintMsgBoxDelegate != null)
			{
				m_PrintMsgBoxDelegate(a, b, c, ref d);
			}
		}

		public void ComboCloseUp(int a, int b, short c)
		{
			if (m_ComboCloseUpDelegate != null)
			{
				m_ComboCloseUpDelegate(a, b, c);
			}
		}

		public void ComboDropDown(int a, int b)
		{
			if (m_ComboDropDownDelegate != null)
			{
				m_ComboDropDownDelegate(a, b);
			}
		}

		public void ComboSelChange(int a, int b)
		{
			if (m_ComboSelChangeDelegate != null)
			{
				m_ComboSelChangeDelegate(a, b);
			}
		}

		/// <summary>
		/// e is a ref string, so a handler can hand a new string back. The by-value a and b only
		/// feed the handler.
		/// </summary>
		public void TextTipFetch(int a, int b, ref short c, ref int d, ref string e, ref bool f)
		{
			if (m_TextTipFetchDelegate != null)
			{
				m_TextTipFetchDelegate(a, b, ref c, ref d, ref e, ref f);
			}
		}

		public void EditChange(int a, int b)
		{
			if (m_EditChangeDelegate != null)
			{
				m_EditChangeDelegate(a, b);
			}
		}

		/// <summary>
		/// Internal, so only this assembly can create the helper. It puts m_dwCookie at 0 and every
		/// delegate field at null, so until a delegate is assigned, each event method above does
		/// nothing.
		/// </summary>
		internal _DSpreadEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_ScriptKeyUpDelegate = null;
			m_OLECompleteDragDelegate = null;
			m_OLEDragDropDelegate = null;
			m_OLEDragOverDelegate = null;
			m_OLEGiveFeedbackDelegate = null;
			m_OLESetDataDelegate = null;
			m_OLEStartDragDelegate = null;
			m_BeforeUserSortDelegate = null;
			m_AfterUserSortDelegate = null;
			m_KeyDownDelegate = null;
			m_KeyPressDelegate = null;
			m_KeyUpDelegate = null;
			m_MouseDownDelegate = null;
			m_MouseMoveDelegate = null;
			m_MouseUpDelegate = null;
			m_ScriptCustomFunctionDelegate = null;
			m_ScriptDataFillDelegate = null;
			m_ScriptDragDropBlockDelegate = null;
			m_ScriptLeaveCellDelegate = null;
			m_ScriptLeaveRowDelegate = null;
			m_ScriptPrintAbortDelegate = null;
			m_ScriptQueryAdvanceDelegate = null;
			m_ScriptQueryDataDelegate = null;
			m_ScriptPrintMsgBoxDelegate = null;
			m_ScriptTextTipFetchDelegate = null;
			m_ScriptOLECompleteDragDelegate = null;
			m_ScriptOLEDragDropDelegate = null;
			m_ScriptOLEDragOverDelegate = null;
			m_ScriptOLEGiveFeedbackDelegate = null;
			m_ScriptOLEStartDragDelegate = null;
			m_ScriptBeforeUserSortDelegate = null;
			m_ScriptKeyDownDelegate = null;
			m_ScriptKeyPressDelegate = null;
			m_AdvanceDelegate = null;
			m_BlockSelectedDelegate = null;
			m_ButtonClickedDelegate = null;
			m_ChangeDelegate = null;
			m_ClickDelegate = null;
			m_ColWidthChangeDelegate = null;
			m_CustomFunctionDelegate = null;
			m_DataColConfigDelegate = null;
			m_DataFillDelegate = null;
			m_DblClickDelegate = null;
			m_DragDropBlockDelegate = null;
			m_DrawItemDelegate = null;
			m_EditErrorDelegate = null;
			m_EditModeDelegate = null;
			m_EnterRowDelegate = null;
			m_LeaveCellDelegate = null;
			m_LeaveRowDelegate = null;
			m_PrintAbortDelegate = null;
			m_QueryAdvanceDelegate = null;
			m_QueryDataDelegate = null;
			m_RightClickDelegate = null;
			m_RowHeightChangeDelegate = null;
			m_SelChangeDelegate = null;
			m_TopLeftChangeDelegate = null;
			m_UserFormulaEnteredDelegate = null;
			m_VirtualClearDataDelegate = null;
			m_PrintMsgBoxDelegate = null;
			m_ComboCloseUpDelegate = null;
			m_ComboDropDownDelegate = null;
			m_ComboSelChangeDelegate = null;
			m_TextTipFetchDelegate = null;
			m_EditChangeDelegate = null;
		}
	}
}
