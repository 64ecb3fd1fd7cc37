/*
 * Hosts a COM ActiveX preview control on a Windows Forms surface and exposes its dispatch
 * properties, two methods and its events as ordinary .NET members. The base AxHost creates the COM
 * object from the class id given to the constructor. AttachInterfaces then casts that object to
 * the _DSpreadPreview interface held in ocx, and CreateSink connects an event multicaster to the
 * control's _DSpreadPreviewEvents connection point; DetachSink drops that connection. Every
 * property getter and setter and both methods forward to ocx and throw
 * InvalidActiveXStateException while it is null, except Enabled, which falls back to the base
 * Control value. The multicaster is given this instance, and the internal RaiseOn methods run the
 * delegate lists that the synchronized add and remove accessors build in the on...Event fields.
 */
namespace AxFPSpread
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// DefaultEvent makes PageChange the event a designer wires up when the control is
    /// double-clicked. The Clsid attribute carries the same class id that the constructor hands to
    /// AxHost, and DesignTimeVisible lets the control appear on design surfaces.
    /// </summary>
    [DefaultEvent("PageChange")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{41f841c7-ae16-11d5-8817-0050da6ef5e5}"), DesignTimeVisible(true)]
    public class AxvaSpreadPreview : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Typed view of the live COM object, assigned only by AttachInterfaces. It is null before
        /// the object exists and also after a failed cast, because that exception is swallowed, so
        /// every member tests it before use.
        /// </summary>
        private FPSpread._DSpreadPreview ocx;
        /// <summary>
        /// Sink object handed to the connection point in CreateSink. Holding it in a field keeps it
        /// reachable for as long as the COM side may call into it.
        /// </summary>
        private AxvaSpreadPreviewEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle on the connection point subscription, which DetachSink needs in order to
        /// disconnect. If CreateSink threw before assigning it, it can still be null, and the
        /// Disconnect call then throws into DetachSink's empty catch.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Each of these fields is the backing delegate list for one public event below. It is null
        /// while no handler is attached, which is the case the RaiseOn methods test for before
        /// invoking.
        /// </summary>
        private _DSpreadPreviewEvents_PageChangeEventHandler onPageChangeEvent;
        /// <summary>
        /// Zoom, ClickEvent and DblClick carry plain EventArgs, so their lists use the standard
        /// EventHandler type rather than a control-specific delegate.
        /// </summary>
        private EventHandler onZoomEvent;
        private _DSpreadPreviewEvents_OLECompleteDragEventHandler onOLECompleteDragEvent;
        private _DSpreadPreviewEvents_OLEDragDropEventHandler onOLEDragDropEvent;
        private _DSpreadPreviewEvents_OLEDragOverEventHandler onOLEDragOverEvent;
        private _DSpreadPreviewEvents_OLEGiveFeedbackEventHandler onOLEGiveFeedbackEvent;
        private _DSpreadPreviewEvents_OLESetDataEventHandler onOLESetDataEvent;
        private _DSpreadPreviewEvents_OLEStartDragEventHandler onOLEStartDragEvent;
        private _DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler onScriptOLECompleteDragEvent;
        private _DSpreadPreviewEvents_ScriptOLEDragDropEventHandler onScriptOLEDragDropEvent;
        private _DSpreadPreviewEvents_ScriptOLEDragOverEventHandler onScriptOLEDragOverEvent;
        private _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler onScriptOLEGiveFeedbackEvent;
        private _DSpreadPreviewEvents_ScriptOLEStartDragEventHandler onScriptOLEStartDragEvent;
        /// <summary>
        /// Backs ClickEvent, which is separate from the Click event inherited from Control.
        /// Handlers added to one list are not reached by raising the other through this code.
        /// </summary>
        private EventHandler onClickEventEvent;
        private EventHandler onDblClickEvent;
        /// <summary>
        /// The key and mouse lists back the events whose names end in Event. Their argument types
        /// come from the control's event interface rather than from Windows Forms key and mouse
        /// args.
        /// </summary>
        private _DSpreadPreviewEvents_KeyDownEventHandler onKeyDownEventEvent;
        private _DSpreadPreviewEvents_KeyPressEventHandler onKeyPressEventEvent;
        private _DSpreadPreviewEvents_KeyUpEventHandler onKeyUpEventEvent;
        private _DSpreadPreviewEvents_MouseDownEventHandler onMouseDownEventEvent;
        private _DSpreadPreviewEvents_MouseMoveEventHandler onMouseMoveEventEvent;
        private _DSpreadPreviewEvents_MouseUpEventHandler onMouseUpEventEvent;
        
        /// <summary>
        /// The class id string goes to AxHost, which uses it to create the COM object. Nothing here
        /// touches ocx, so it stays null until the base class reaches AttachInterfaces.
        /// </summary>
        public AxvaSpreadPreview() : 
                base("41f841c7-ae16-11d5-8817-0050da6ef5e5")
        {
            // Registers AboutBox as the routine the base class calls for its About box. Asking for
            // the box before ocx is set therefore raises InvalidActiveXStateException from inside
            // AboutBox.
            this.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }
        
        /// <summary>
        /// DispId 1 ties this property to the matching dispatch member of the control. Hidden keeps
        /// the designer from writing the property into form initialization code, so that code never
        /// restores its value. The bool passes straight through in both directions.
        /// </summary>
        [DispIdAttribute(1)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AllowUserZoom
        {
            get
            {
                // Without this check, a read before the COM object is attached would dereference
                // null. The check instead throws InvalidActiveXStateException naming the property
                // and the PropertyGet kind, which tells the caller which member was used too
                // early.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AllowUserZoom", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AllowUserZoom;
            }
            set
            {
                if ((this.ocx == null))
                {
                    // Same guard for writes, reported as PropertySet so the exception tells a
                    // failed write apart from a failed read.
                    throw new AxHost.InvalidActiveXStateException("AllowUserZoom", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AllowUserZoom = value;
            }
        }
        
        /// <summary>
        /// The COM side stores this colour as an unsigned 32-bit OLE colour, as the ComAliasName
        /// records, while callers see System.Drawing.Color. The two accessors translate in each
        /// direction.
        /// </summary>
        [DispIdAttribute(2)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color GrayAreaColor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Converts the OLE value to a Color. With the usual 0x00BBGGRR layout, 0x000000FF
                // reads back as pure red. OLE values with the high bit set name system colours and
                // come back as system Color values.
                return AxHost.GetColorFromOleColor(this.ocx.GrayAreaColor);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Converts the Color back to an OLE value and stores it as uint. Pure blue, for
                // example, becomes 0x00FF0000.
                this.ocx.GrayAreaColor = ((uint)(AxHost.GetOleColorFromColor(value)));
            }
        }
        
        /// <summary>
        /// An int that this wrapper hands over unchanged in both directions. No range check or unit
        /// conversion happens here, so the only limits are whatever the control itself applies.
        /// </summary>
        [DispIdAttribute(3)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int GrayAreaMarginH
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginH", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GrayAreaMarginH;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginH", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GrayAreaMarginH = value;
            }
        }
        
        /// <summary>
        /// Typed with the control's PVGrayAreaMarginTypeConstants enum. The value is forwarded as
        /// given with no check that it is a defined member of the enum.
        /// </summary>
        [DispIdAttribute(4)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PVGrayAreaMarginTypeConstants GrayAreaMarginType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GrayAreaMarginType;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GrayAreaMarginType = value;
            }
        }
        
        /// <summary>
        /// Forwarded like GrayAreaMarginH: the int crosses unchanged, and only the null guard runs
        /// first.
        /// </summary>
        [DispIdAttribute(5)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int GrayAreaMarginV
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginV", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GrayAreaMarginV;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaMarginV", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GrayAreaMarginV = value;
            }
        }
        
        /// <summary>
        /// Kept as a plain int on both sides. No IntPtr conversion takes place in either accessor.
        /// </summary>
        [DispIdAttribute(6)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int hWndSpread
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("hWndSpread", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hWndSpread;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("hWndSpread", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hWndSpread = value;
            }
        }
        
        /// <summary>
        /// A second OLE colour property, converted exactly as GrayAreaColor is on read and write.
        /// </summary>
        [DispIdAttribute(7)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color PageBorderColor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageBorderColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The raw uint from the control goes through the same OLE-to-Color translation, so
                // system colour codes come back as system colours rather than fixed RGB values.
                return AxHost.GetColorFromOleColor(this.ocx.PageBorderColor);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageBorderColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageBorderColor = ((uint)(AxHost.GetOleColorFromColor(value)));
            }
        }
        
        /// <summary>
        /// A short on both sides, so callers can only pass values from -32768 to 32767. The wrapper
        /// adds no further limit.
        /// </summary>
        [DispIdAttribute(8)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PageBorderWidth
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageBorderWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageBorderWidth;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageBorderWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageBorderWidth = value;
            }
        }
        
        /// <summary>
        /// A third OLE colour property, with the same two-way Color conversion and the same null
        /// guards.
        /// </summary>
        [DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color PageShadowColor
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageShadowColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.PageShadowColor);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageShadowColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Ordinary named colours are written by their RGB value, so Color.White is stored
                // as 0x00FFFFFF.
                this.ocx.PageShadowColor = ((uint)(AxHost.GetOleColorFromColor(value)));
            }
        }
        
        /// <summary>
        /// Another short forwarded without conversion. Reads and writes fail identically when ocx
        /// is null.
        /// </summary>
        [DispIdAttribute(10)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PageShadowWidth
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageShadowWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageShadowWidth;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageShadowWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageShadowWidth = value;
            }
        }
        
        /// <summary>
        /// The percentage is a short that passes straight through. This wrapper neither clamps nor
        /// scales it, so 150 reaches the control as 150.
        /// </summary>
        [DispIdAttribute(11)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PageViewPercentage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageViewPercentage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageViewPercentage;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageViewPercentage", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageViewPercentage = value;
            }
        }
        
        /// <summary>
        /// Enum-typed and forwarded unchanged. Without a cast, callers can only pass values of
        /// PVPageViewTypeConstants.
        /// </summary>
        [DispIdAttribute(12)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PVPageViewTypeConstants PageViewType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageViewType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageViewType;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageViewType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageViewType = value;
            }
        }
        
        /// <summary>
        /// ScrollBarH and ScrollBarV share the PVScrollBarConstants enum, and each is guarded and
        /// forwarded independently of the other.
        /// </summary>
        [DispIdAttribute(13)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PVScrollBarConstants ScrollBarH
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollBarH", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBarH;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollBarH", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollBarH = value;
            }
        }
        
        [DispIdAttribute(14)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PVScrollBarConstants ScrollBarV
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollBarV", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBarV;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollBarV", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollBarV = value;
            }
        }
        
        /// <summary>
        /// Int value handed over as is; the null guard is the only step before the call.
        /// </summary>
        [DispIdAttribute(15)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ScrollIncH
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollIncH", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollIncH;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollIncH", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollIncH = value;
            }
        }
        
        [DispIdAttribute(16)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ScrollIncV
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollIncV", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollIncV;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScrollIncV", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollIncV = value;
            }
        }
        
        /// <summary>
        /// Both properties with MultiCnt in their names are shorts, so the parameter type alone
        /// limits each setting to the short range.
        /// </summary>
        [DispIdAttribute(17)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PageMultiCntH
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageMultiCntH", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageMultiCntH;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageMultiCntH", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageMultiCntH = value;
            }
        }
        
        [DispIdAttribute(18)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PageMultiCntV
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageMultiCntV", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageMultiCntV;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageMultiCntV", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageMultiCntV = value;
            }
        }
        
        /// <summary>
        /// Gutter values are ints passed through untouched. Nothing in this wrapper relates them to
        /// the page counts or margins.
        /// </summary>
        [DispIdAttribute(19)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PageGutterH
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageGutterH", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageGutterH;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageGutterH", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageGutterH = value;
            }
        }
        
        [DispIdAttribute(20)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PageGutterV
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageGutterV", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageGutterV;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageGutterV", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageGutterV = value;
            }
        }
        
        /// <summary>
        /// The ZoomState enum is forwarded as given. Reading it needs ocx just like every other
        /// property here.
        /// </summary>
        [DispIdAttribute(21)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PVZoomStateConstants ZoomState
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ZoomState", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ZoomState;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ZoomState", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ZoomState = value;
            }
        }
        
        /// <summary>
        /// An int forwarded both ways. This wrapper does not bound it by any page count, so
        /// whatever value is set reaches the control unchanged.
        /// </summary>
        [DispIdAttribute(22)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PageCurrent
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageCurrent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageCurrent;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PageCurrent", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageCurrent = value;
            }
        }
        
        /// <summary>
        /// A short forwarded without conversion. Its setter and getter use the same null guards as
        /// the rest.
        /// </summary>
        [DispIdAttribute(23)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PagesPerScreen
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PagesPerScreen", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PagesPerScreen;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PagesPerScreen", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PagesPerScreen = value;
            }
        }
        
        /// <summary>
        /// Writable here and passed through like the others. The wrapper does not compute it from
        /// PageViewPercentage or any other property.
        /// </summary>
        [DispIdAttribute(24)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PagePercentageActual
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PagePercentageActual", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PagePercentageActual;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PagePercentageActual", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PagePercentageActual = value;
            }
        }
        
        /// <summary>
        /// The dispatch ids jump to 50 here. They only have to match the control's dispatch table,
        /// not run without gaps.
        /// </summary>
        [DispIdAttribute(50)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.MousePointerConstants MousePointer
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MousePointer;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MousePointer = value;
            }
        }
        
        /// <summary>
        /// The COM side holds a stdole.StdPicture. The accessors translate between that and
        /// System.Drawing.Image using AxHost's static picture helpers.
        /// </summary>
        [DispIdAttribute(51)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("stdole.StdPicture")]
        public virtual System.Drawing.Image MouseIcon
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetPictureFromIPicture builds a .NET image from the COM picture, and the cast
                // narrows its object result to Image.
                return ((System.Drawing.Image)(AxHost.GetPictureFromIPicture(this.ocx.MouseIcon)));
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // GetIPictureFromPicture wraps the Image as a COM picture object, which is then
                // cast to the StdPicture type that the interface property expects.
                this.ocx.MouseIcon = ((stdole.StdPicture)(AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Enum forwarded unchanged, with the same null guards as the other properties.
        /// </summary>
        [DispIdAttribute(52)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.OLEDropModeConstants OLEDropMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OLEDropMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDropMode = value;
            }
        }
        
        /// <summary>
        /// Bool forwarded unchanged in both directions.
        /// </summary>
        [DispIdAttribute(54)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ScriptEnhanced
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScriptEnhanced", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScriptEnhanced;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScriptEnhanced", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScriptEnhanced = value;
            }
        }
        
        /// <summary>
        /// DispId -514 is the standard OLE dispatch id for Enabled, so this override maps to the
        /// control's stock Enabled property. Browsable(true) keeps it visible in the property grid
        /// even though its serialization is hidden.
        /// </summary>
        [DispIdAttribute(-514)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(true)]
        public override bool Enabled
        {
            get
            {
                // The value is read from the COM object only when the object exists and AxHost's
                // PropsValid reports its properties usable. Otherwise the base Control answers, so
                // this getter never throws the state exception.
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The base value is set first and unconditionally. A value assigned before the COM
                // object exists is therefore still kept by the Control, and the getter returns it
                // until ocx becomes usable.
                base.Enabled = value;
                // Once the object is attached, the same value is mirrored into it so both sides
                // agree. Unlike the other setters, this one skips a null ocx silently instead of
                // throwing.
                if ((this.ocx != null))
                {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// DispId -504 is the standard OLE dispatch id for BorderStyle. Unlike Enabled, this
        /// property has no base fallback and throws while ocx is null.
        /// </summary>
        [DispIdAttribute(-504)]
        [System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.BorderStyleConstants BorderStyle
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BorderStyle;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BorderStyle = value;
            }
        }

        /// <summary>
        /// The add and remove accessors are synchronized, which for instance members locks this
        /// object. Two threads subscribing at once therefore cannot overwrite each other's combined
        /// list.
        /// </summary>
        public event _DSpreadPreviewEvents_PageChangeEventHandler PageChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine treats a null list as empty. Adding h1 then h2 yields [h1, h2],
                // and adding h1 again yields [h1, h2, h1], so a duplicate handler is invoked
                // twice.
                this.onPageChangeEvent = ((_DSpreadPreviewEvents_PageChangeEventHandler)(System.Delegate.Combine(this.onPageChangeEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Delegate.Remove drops the last occurrence of the handler. From [h1, h2, h1],
                // removing h1 leaves [h1, h2]. Removing a handler that is not present leaves the
                // list as it was, and removing the only handler returns null.
                this.onPageChangeEvent = ((_DSpreadPreviewEvents_PageChangeEventHandler)(System.Delegate.Remove(this.onPageChangeEvent, value)));
            }
        }
        
        /// <summary>
        /// Zoom uses the plain EventHandler signature. Its accessors follow the same locked combine
        /// and remove pattern as PageChange.
        /// </summary>
        public event EventHandler Zoom
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onZoomEvent = ((EventHandler)(System.Delegate.Combine(this.onZoomEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onZoomEvent = ((EventHandler)(System.Delegate.Remove(this.onZoomEvent, value)));
            }
        }

        /// <summary>
        /// The six OLE drag events each have their own delegate type and backing field, so adding
        /// to one list never affects another.
        /// </summary>
        public event _DSpreadPreviewEvents_OLECompleteDragEventHandler OLECompleteDrag
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLECompleteDragEvent = ((_DSpreadPreviewEvents_OLECompleteDragEventHandler)(System.Delegate.Combine(this.onOLECompleteDragEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLECompleteDragEvent = ((_DSpreadPreviewEvents_OLECompleteDragEventHandler)(System.Delegate.Remove(this.onOLECompleteDragEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_OLEDragDropEventHandler OLEDragDrop
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLEDragDropEvent = ((_DSpreadPreviewEvents_OLEDragDropEventHandler)(System.Delegate.Combine(this.onOLEDragDropEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLEDragDropEvent = ((_DSpreadPreviewEvents_OLEDragDropEventHandler)(System.Delegate.Remove(this.onOLEDragDropEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_OLEDragOverEventHandler OLEDragOver
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLEDragOverEvent = ((_DSpreadPreviewEvents_OLEDragOverEventHandler)(System.Delegate.Combine(this.onOLEDragOverEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLEDragOverEvent = ((_DSpreadPreviewEvents_OLEDragOverEventHandler)(System.Delegate.Remove(this.onOLEDragOverEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLEGiveFeedbackEvent = ((_DSpreadPreviewEvents_OLEGiveFeedbackEventHandler)(System.Delegate.Combine(this.onOLEGiveFeedbackEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLEGiveFeedbackEvent = ((_DSpreadPreviewEvents_OLEGiveFeedbackEventHandler)(System.Delegate.Remove(this.onOLEGiveFeedbackEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_OLESetDataEventHandler OLESetData
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLESetDataEvent = ((_DSpreadPreviewEvents_OLESetDataEventHandler)(System.Delegate.Combine(this.onOLESetDataEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLESetDataEvent = ((_DSpreadPreviewEvents_OLESetDataEventHandler)(System.Delegate.Remove(this.onOLESetDataEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_OLEStartDragEventHandler OLEStartDrag
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onOLEStartDragEvent = ((_DSpreadPreviewEvents_OLEStartDragEventHandler)(System.Delegate.Combine(this.onOLEStartDragEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onOLEStartDragEvent = ((_DSpreadPreviewEvents_OLEStartDragEventHandler)(System.Delegate.Remove(this.onOLEStartDragEvent, value)));
            }
        }
        
        /// <summary>
        /// The Script-prefixed drag events keep lists separate from the OLE ones above. A handler
        /// added to OLEDragDrop is not called for ScriptOLEDragDrop, and the reverse also holds.
        /// </summary>
        public event _DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler ScriptOLECompleteDrag
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onScriptOLECompleteDragEvent = ((_DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler)(System.Delegate.Combine(this.onScriptOLECompleteDragEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onScriptOLECompleteDragEvent = ((_DSpreadPreviewEvents_ScriptOLECompleteDragEventHandler)(System.Delegate.Remove(this.onScriptOLECompleteDragEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_ScriptOLEDragDropEventHandler ScriptOLEDragDrop
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onScriptOLEDragDropEvent = ((_DSpreadPreviewEvents_ScriptOLEDragDropEventHandler)(System.Delegate.Combine(this.onScriptOLEDragDropEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onScriptOLEDragDropEvent = ((_DSpreadPreviewEvents_ScriptOLEDragDropEventHandler)(System.Delegate.Remove(this.onScriptOLEDragDropEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_ScriptOLEDragOverEventHandler ScriptOLEDragOver
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onScriptOLEDragOverEvent = ((_DSpreadPreviewEvents_ScriptOLEDragOverEventHandler)(System.Delegate.Combine(this.onScriptOLEDragOverEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onScriptOLEDragOverEvent = ((_DSpreadPreviewEvents_ScriptOLEDragOverEventHandler)(System.Delegate.Remove(this.onScriptOLEDragOverEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler ScriptOLEGiveFeedback
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onScriptOLEGiveFeedbackEvent = ((_DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler)(System.Delegate.Combine(this.onScriptOLEGiveFeedbackEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onScriptOLEGiveFeedbackEvent = ((_DSpreadPreviewEvents_ScriptOLEGiveFeedbackEventHandler)(System.Delegate.Remove(this.onScriptOLEGiveFeedbackEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_ScriptOLEStartDragEventHandler ScriptOLEStartDrag
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onScriptOLEStartDragEvent = ((_DSpreadPreviewEvents_ScriptOLEStartDragEventHandler)(System.Delegate.Combine(this.onScriptOLEStartDragEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onScriptOLEStartDragEvent = ((_DSpreadPreviewEvents_ScriptOLEStartDragEventHandler)(System.Delegate.Remove(this.onScriptOLEStartDragEvent, value)));
            }
        }
        
        /// <summary>
        /// Named ClickEvent, distinct from the Click that Control already defines. This list is
        /// filled only through these accessors and run only by RaiseOnClickEvent.
        /// </summary>
        public event EventHandler ClickEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onClickEventEvent = ((EventHandler)(System.Delegate.Combine(this.onClickEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onClickEventEvent = ((EventHandler)(System.Delegate.Remove(this.onClickEventEvent, value)));
            }
        }
        
        /// <summary>
        /// DblClick uses EventHandler with plain EventArgs. It is unrelated to the inherited
        /// DoubleClick event.
        /// </summary>
        public event EventHandler DblClick
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onDblClickEvent = ((EventHandler)(System.Delegate.Combine(this.onDblClickEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onDblClickEvent = ((EventHandler)(System.Delegate.Remove(this.onDblClickEvent, value)));
            }
        }
        
        /// <summary>
        /// The key events carry the control's own argument types, not KeyEventArgs or
        /// KeyPressEventArgs, so handlers read key data from those objects.
        /// </summary>
        public event _DSpreadPreviewEvents_KeyDownEventHandler KeyDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onKeyDownEventEvent = ((_DSpreadPreviewEvents_KeyDownEventHandler)(System.Delegate.Combine(this.onKeyDownEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onKeyDownEventEvent = ((_DSpreadPreviewEvents_KeyDownEventHandler)(System.Delegate.Remove(this.onKeyDownEventEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_KeyPressEventHandler KeyPressEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onKeyPressEventEvent = ((_DSpreadPreviewEvents_KeyPressEventHandler)(System.Delegate.Combine(this.onKeyPressEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onKeyPressEventEvent = ((_DSpreadPreviewEvents_KeyPressEventHandler)(System.Delegate.Remove(this.onKeyPressEventEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_KeyUpEventHandler KeyUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onKeyUpEventEvent = ((_DSpreadPreviewEvents_KeyUpEventHandler)(System.Delegate.Combine(this.onKeyUpEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onKeyUpEventEvent = ((_DSpreadPreviewEvents_KeyUpEventHandler)(System.Delegate.Remove(this.onKeyUpEventEvent, value)));
            }
        }
        
        /// <summary>
        /// The mouse events likewise take the control's argument types. Subscribing to the
        /// inherited MouseDown, MouseMove or MouseUp adds nothing to these lists.
        /// </summary>
        public event _DSpreadPreviewEvents_MouseDownEventHandler MouseDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onMouseDownEventEvent = ((_DSpreadPreviewEvents_MouseDownEventHandler)(System.Delegate.Combine(this.onMouseDownEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onMouseDownEventEvent = ((_DSpreadPreviewEvents_MouseDownEventHandler)(System.Delegate.Remove(this.onMouseDownEventEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_MouseMoveEventHandler MouseMoveEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onMouseMoveEventEvent = ((_DSpreadPreviewEvents_MouseMoveEventHandler)(System.Delegate.Combine(this.onMouseMoveEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onMouseMoveEventEvent = ((_DSpreadPreviewEvents_MouseMoveEventHandler)(System.Delegate.Remove(this.onMouseMoveEventEvent, value)));
            }
        }
        
        public event _DSpreadPreviewEvents_MouseUpEventHandler MouseUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onMouseUpEventEvent = ((_DSpreadPreviewEvents_MouseUpEventHandler)(System.Delegate.Combine(this.onMouseUpEventEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onMouseUpEventEvent = ((_DSpreadPreviewEvents_MouseUpEventHandler)(System.Delegate.Remove(this.onMouseUpEventEvent, value)));
            }
        }
        
        /// <summary>
        /// Forwards to the control's OLEDrag. When ocx is null it throws the state exception with
        /// the MethodInvoke kind, which tells method failures apart from property failures.
        /// </summary>
        public virtual void OLEDrag()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("OLEDrag", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.OLEDrag();
        }
        
        /// <summary>
        /// Also reached through the delegate registered in the constructor, so the same null check
        /// covers both direct calls and the base class's About request.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// AxHost calls this to subscribe to the control's events. It reads ocx, so it depends on
        /// AttachInterfaces having already set that field.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // A fresh multicaster bound to this instance becomes the sink. Because it receives
                // this object, it can reach the internal RaiseOn methods.
                this.eventMulticaster = new AxvaSpreadPreviewEventMulticaster(this);
                // Creating the cookie connects the sink to the connection point for
                // _DSpreadPreviewEvents. If ocx is null or offers no such connection point, the
                // constructor throws and the catch absorbs the exception. The events then never
                // fire, and nothing else reports the failure.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FPSpread._DSpreadPreviewEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Undoes CreateSink by disconnecting the cookie. Any exception, including one from a
        /// cookie that was never created, is swallowed so teardown can continue.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // Disconnect ends the COM subscription, after which the control no longer calls
                // the multicaster.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM object exists. It stores the typed interface that every
        /// property and method here relies on.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object, and the cast asks it for
                // _DSpreadPreview. If the cast fails, the exception is dropped and ocx stays null,
                // so later member calls throw InvalidActiveXStateException instead.
                this.ocx = ((FPSpread._DSpreadPreview)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// If no handler is attached, the null test skips the call. Otherwise each PageChange
        /// handler runs synchronously in subscription order and receives exactly the sender and
        /// args passed in.
        /// </summary>
        internal void RaiseOnPageChange(object sender, _DSpreadPreviewEvents_PageChangeEvent e)
        {
            if ((this.onPageChangeEvent != null))
            {
                // A handler that throws stops the rest of the list, and the exception propagates
                // to whoever called this method.
                this.onPageChangeEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the Zoom list with plain EventArgs. It returns at once when no handler is attached.
        /// </summary>
        internal void RaiseOnZoom(object sender, System.EventArgs e)
        {
            if ((this.onZoomEvent != null))
            {
                this.onZoomEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLECompleteDrag list under the same null guard, passing sender and args through
        /// untouched.
        /// </summary>
        internal void RaiseOnOLECompleteDrag(object sender, _DSpreadPreviewEvents_OLECompleteDragEvent e)
        {
            if ((this.onOLECompleteDragEvent != null))
            {
                this.onOLECompleteDragEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLEDragDrop list. With no subscribers the call is a no-op.
        /// </summary>
        internal void RaiseOnOLEDragDrop(object sender, _DSpreadPreviewEvents_OLEDragDropEvent e)
        {
            if ((this.onOLEDragDropEvent != null))
            {
                this.onOLEDragDropEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLEDragOver list in subscription order, and only when at least one handler is
        /// attached.
        /// </summary>
        internal void RaiseOnOLEDragOver(object sender, _DSpreadPreviewEvents_OLEDragOverEvent e)
        {
            if ((this.onOLEDragOverEvent != null))
            {
                this.onOLEDragOverEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLEGiveFeedback list; a missing list means nothing happens.
        /// </summary>
        internal void RaiseOnOLEGiveFeedback(object sender, _DSpreadPreviewEvents_OLEGiveFeedbackEvent e)
        {
            if ((this.onOLEGiveFeedbackEvent != null))
            {
                this.onOLEGiveFeedbackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLESetData list with the args object it was given.
        /// </summary>
        internal void RaiseOnOLESetData(object sender, _DSpreadPreviewEvents_OLESetDataEvent e)
        {
            if ((this.onOLESetDataEvent != null))
            {
                this.onOLESetDataEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the OLEStartDrag list. A throwing handler prevents the later ones from running.
        /// </summary>
        internal void RaiseOnOLEStartDrag(object sender, _DSpreadPreviewEvents_OLEStartDragEvent e)
        {
            if ((this.onOLEStartDragEvent != null))
            {
                this.onOLEStartDragEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs only the ScriptOLECompleteDrag list. The OLECompleteDrag subscribers are not called
        /// from here.
        /// </summary>
        internal void RaiseOnScriptOLECompleteDrag(object sender, _DSpreadPreviewEvents_ScriptOLECompleteDragEvent e)
        {
            if ((this.onScriptOLECompleteDragEvent != null))
            {
                this.onScriptOLECompleteDragEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs only the ScriptOLEDragDrop list, kept apart from OLEDragDrop.
        /// </summary>
        internal void RaiseOnScriptOLEDragDrop(object sender, _DSpreadPreviewEvents_ScriptOLEDragDropEvent e)
        {
            if ((this.onScriptOLEDragDropEvent != null))
            {
                this.onScriptOLEDragDropEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the ScriptOLEDragOver list under the usual null guard.
        /// </summary>
        internal void RaiseOnScriptOLEDragOver(object sender, _DSpreadPreviewEvents_ScriptOLEDragOverEvent e)
        {
            if ((this.onScriptOLEDragOverEvent != null))
            {
                this.onScriptOLEDragOverEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the ScriptOLEGiveFeedback list under the usual null guard.
        /// </summary>
        internal void RaiseOnScriptOLEGiveFeedback(object sender, _DSpreadPreviewEvents_ScriptOLEGiveFeedbackEvent e)
        {
            if ((this.onScriptOLEGiveFeedbackEvent != null))
            {
                this.onScriptOLEGiveFeedbackEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the ScriptOLEStartDrag list under the usual null guard.
        /// </summary>
        internal void RaiseOnScriptOLEStartDrag(object sender, _DSpreadPreviewEvents_ScriptOLEStartDragEvent e)
        {
            if ((this.onScriptOLEStartDragEvent != null))
            {
                this.onScriptOLEStartDragEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs only the ClickEvent list. Control.OnClick is not called here, so handlers on the
        /// inherited Click do not run from this path.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e)
        {
            if ((this.onClickEventEvent != null))
            {
                this.onClickEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the DblClick list with plain EventArgs.
        /// </summary>
        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((this.onDblClickEvent != null))
            {
                this.onDblClickEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the KeyDownEvent list. The inherited KeyDown event is not raised from here.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, _DSpreadPreviewEvents_KeyDownEvent e)
        {
            if ((this.onKeyDownEventEvent != null))
            {
                this.onKeyDownEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the KeyPressEvent list, passing the control's own key press args.
        /// </summary>
        internal void RaiseOnKeyPressEvent(object sender, _DSpreadPreviewEvents_KeyPressEvent e)
        {
            if ((this.onKeyPressEventEvent != null))
            {
                this.onKeyPressEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the KeyUpEvent list under the same null guard.
        /// </summary>
        internal void RaiseOnKeyUpEvent(object sender, _DSpreadPreviewEvents_KeyUpEvent e)
        {
            if ((this.onKeyUpEventEvent != null))
            {
                this.onKeyUpEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the MouseDownEvent list. The inherited MouseDown event is not raised from here.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, _DSpreadPreviewEvents_MouseDownEvent e)
        {
            if ((this.onMouseDownEventEvent != null))
            {
                this.onMouseDownEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the MouseMoveEvent list each time it is called, and only when handlers exist.
        /// </summary>
        internal void RaiseOnMouseMoveEvent(object sender, _DSpreadPreviewEvents_MouseMoveEvent e)
        {
            if ((this.onMouseMoveEventEvent != null))
            {
                this.onMouseMoveEventEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Runs the MouseUpEvent list, the last of the forwarding methods, with the same null test
        /// and synchronous order as the others.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _DSpreadPreviewEvents_MouseUpEvent e)
        {
            if ((this.onMouseUpEventEvent != null))
            {
                this.onMouseUpEventEvent(sender, e);
            }
        }
    }
}
