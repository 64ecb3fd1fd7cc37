/*
 * Relays preview-control events into managed delegates. Each public method checks whether its
 * matching delegate field is set; if it is, the method calls that delegate with the same
 * arguments, and if not it returns with no effect. The constructor starts every delegate field at
 * null and m_dwCookie at 0, so no handler runs until a delegate is assigned. Arguments passed by
 * ref go straight into the delegate call, so any value a handler writes is what the caller reads
 * back. The class carries the FHidden type-library flag and exposes no generated class interface.
 */
namespace FPSpread
{
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed partial class _DSpreadPreviewEvents_SinkHelper
    {
        /// <summary>
        /// Internal, so only code in this assembly can create the helper. It starts with no
        /// handlers attached, and every event method below does nothing until its delegate field is
        /// assigned.
        /// </summary>
        internal _DSpreadPreviewEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PageChangeDelegate = null;
            this.m_ZoomDelegate = null;
            this.m_OLECompleteDragDelegate = null;
            this.m_OLEDragDropDelegate = null;
            this.m_OLEDragOverDelegate = null;
            this.m_OLEGiveFeedbackDelegate = null;
            this.m_OLESetDataDelegate = null;
            this.m_OLEStartDragDelegate = null;
            this.m_ScriptOLECompleteDragDelegate = null;
            this.m_ScriptOLEDragDropDelegate = null;
            this.m_ScriptOLEDragOverDelegate = null;
            this.m_ScriptOLEGiveFeedbackDelegate = null;
            this.m_ScriptOLEStartDragDelegate = null;
            this.m_ClickDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
        }
        /// <summary>
        /// The null test chooses between forwarding and doing nothing. A missing handler is not an
        /// error; the event is simply dropped and the caller gets no signal about it.
        /// </summary>
        public void PageChange(int a)
        {
            if ((null != this.m_PageChangeDelegate))
            {
                this.m_PageChangeDelegate(a) ;
                return ;
            }
        }
        public void Zoom()
        {
            if ((null != this.m_ZoomDelegate))
            {
                this.m_ZoomDelegate() ;
                return ;
            }
        }
        /// <summary>
        /// With no handler, a stays as the caller passed it. With a handler, whatever it stores in
        /// a is written back, so a handler that sets a to 0 makes the caller see 0.
        /// </summary>
        public void OLECompleteDrag(ref int a)
        {
            if ((null != this.m_OLECompleteDragDelegate))
            {
                this.m_OLECompleteDragDelegate(ref a) ;
                return ;
            }
        }
        /// <summary>
        /// All six arguments are by ref, including the fpDataObject, so a handler can replace the
        /// data-object reference itself and not only change what it holds.
        /// </summary>
        public void OLEDragDrop(ref global::FPSpread.fpDataObject a, ref int b, ref short c, ref short d, ref float e, ref float f)
        {
            if ((null != this.m_OLEDragDropDelegate))
            {
                this.m_OLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f) ;
                return ;
            }
        }
        /// <summary>
        /// Same shape as OLEDragDrop plus a seventh ref short g, forwarded in the same last
        /// position.
        /// </summary>
        public void OLEDragOver(ref global::FPSpread.fpDataObject a, ref int b, ref short c, ref short d, ref float e, ref float f, ref short g)
        {
            if ((null != this.m_OLEDragOverDelegate))
            {
                this.m_OLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g) ;
                return ;
            }
        }
        public void OLEGiveFeedback(ref int a, ref bool b)
        {
            if ((null != this.m_OLEGiveFeedbackDelegate))
            {
                this.m_OLEGiveFeedbackDelegate(ref a, ref b) ;
                return ;
            }
        }
        public void OLESetData(ref global::FPSpread.fpDataObject a, ref short b)
        {
            if ((null != this.m_OLESetDataDelegate))
            {
                this.m_OLESetDataDelegate(ref a, ref b) ;
                return ;
            }
        }
        public void OLEStartDrag(ref global::FPSpread.fpDataObject a, ref int b)
        {
            if ((null != this.m_OLEStartDragDelegate))
            {
                this.m_OLEStartDragDelegate(ref a, ref b) ;
                return ;
            }
        }
        /// <summary>
        /// Takes a ref object where OLECompleteDrag takes a ref int, so the handler receives a
        /// boxed value and may write back a boxed value of any type.
        /// </summary>
        public void ScriptOLECompleteDrag(ref object a)
        {
            if ((null != this.m_ScriptOLECompleteDragDelegate))
            {
                this.m_ScriptOLECompleteDragDelegate(ref a) ;
                return ;
            }
        }
        public void ScriptOLEDragDrop(ref object a, ref object b, ref object c, ref object d, ref object e, ref object f)
        {
            if ((null != this.m_ScriptOLEDragDropDelegate))
            {
                this.m_ScriptOLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f) ;
                return ;
            }
        }
        public void ScriptOLEDragOver(ref object a, ref object b, ref object c, ref object d, ref object e, ref object f, ref object g)
        {
            if ((null != this.m_ScriptOLEDragOverDelegate))
            {
                this.m_ScriptOLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g) ;
                return ;
            }
        }
        public void ScriptOLEGiveFeedback(ref object a, ref object b)
        {
            if ((null != this.m_ScriptOLEGiveFeedbackDelegate))
            {
                this.m_ScriptOLEGiveFeedbackDelegate(ref a, ref b) ;
                return ;
            }
        }
        public void ScriptOLEStartDrag(ref object a, ref object b)
        {
            if ((null != this.m_ScriptOLEStartDragDelegate))
            {
                this.m_ScriptOLEStartDragDelegate(ref a, ref b) ;
                return ;
            }
        }
        public void Click()
        {
            if ((null != this.m_ClickDelegate))
            {
                this.m_ClickDelegate() ;
                return ;
            }
        }
        public void DblClick()
        {
            if ((null != this.m_DblClickDelegate))
            {
                this.m_DblClickDelegate() ;
                return ;
            }
        }
        /// <summary>
        /// Only a is by ref and b is by value. A handler can change a for the caller, but any
        /// change it makes to b stays inside the handler.
        /// </summary>
        public void KeyDown(ref short a, short b)
        {
            if ((null != this.m_KeyDownDelegate))
            {
                this.m_KeyDownDelegate(ref a, b) ;
                return ;
            }
        }
        /// <summary>
        /// If a handler is attached and sets a to 0, the caller reads 0. Without a handler, a value
        /// such as 13 comes back as 13.
        /// </summary>
        public void KeyPress(ref short a)
        {
            if ((null != this.m_KeyPressDelegate))
            {
                this.m_KeyPressDelegate(ref a) ;
                return ;
            }
        }
        public void KeyUp(ref short a, short b)
        {
            if ((null != this.m_KeyUpDelegate))
            {
                this.m_KeyUpDelegate(ref a, b) ;
                return ;
            }
        }
        /// <summary>
        /// All four arguments are by value, so nothing a handler does flows back to the caller.
        /// MouseMove and MouseUp follow the same shape.
        /// </summary>
        public void MouseDown(short a, short b, int c, int d)
        {
            if ((null != this.m_MouseDownDelegate))
            {
                this.m_MouseDownDelegate(a, b, c, d) ;
                return ;
            }
        }
        public void MouseMove(short a, short b, int c, int d)
        {
            if ((null != this.m_MouseMoveDelegate))
            {
                this.m_MouseMoveDelegate(a, b, c, d) ;
                return ;
            }
        }
        public void MouseUp(short a, short b, int c, int d)
        {
            if ((null != this.m_MouseUpDelegate))
            {
                this.m_MouseUpDelegate(a, b, c, d) ;
                return ;
            }
        }
    }
}
