/*
 * Wraps a COM ActiveX map control as a Windows Forms control by deriving from AxHost. AxHost
 * creates the COM object from the class id given to the constructor. AttachInterfaces then casts
 * that object to MapPoint.IMappointCtrl and stores it in ocx, and every property and method
 * forwards to ocx after checking it is not null. Events take the opposite path: CreateSink
 * connects an AxMappointControlEventMulticaster to the control's _IMappointCtrlEvents connection
 * point, each callback wraps its arguments, and the control's matching internal RaiseOn method
 * invokes the public .NET event. For the two Before click callbacks, the cancel flag set by
 * handlers is copied back to the COM caller, and DetachSink disconnects the cookie to end the
 * event link.
 */
namespace AxMapPoint
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Security.Permissions;
    using System.Windows.Forms;

    /// <summary>
    /// DesignTimeVisible(true) lets designers show the control. The ClsidAttribute carries the same
    /// class id as the constructor argument, written with braces, and the two must name the same
    /// COM class.
    /// </summary>
    [DesignTimeVisible(true), AxHost.ClsidAttribute("{8f78d7fc-bae4-46a4-a79a-052356ab3dd4}")]
    public class AxMappointControl : AxHost
    {
        /// <summary>
        /// Hands the class id to AxHost, which uses it to create the COM object. No interface is
        /// available until AttachInterfaces has run, so any member used before then throws
        /// InvalidActiveXStateException.
        /// </summary>
        public AxMappointControl() : base("8f78d7fc-bae4-46a4-a79a-052356ab3dd4")
        {
        }

        #region Properties

        /// <summary>
        /// Every property below follows one pattern. A null ocx raises InvalidActiveXStateException
        /// tagged with the member name and whether it was a get or a set; otherwise the value goes
        /// straight to or from the COM interface, with no conversion or caching. Hidden
        /// serialization stops the designer from writing these values into generated code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-504)]
        public virtual int BorderStyle
        {
            get
            {
                // The check runs on every access, not once, because ocx is only set when the cast
                // in AttachInterfaces succeeds and stays null if it fails.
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
        /// Browsable(true) lists this in the Properties window, but as with the other properties
        /// its value is not serialized by the designer.
        /// </summary>
        [Browsable(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-516)]
        public virtual bool TabStop
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TabStop", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TabStop;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TabStop", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TabStop = value;
            }
        }

        /// <summary>
        /// The value is the COM library's GeoPointer enumeration, passed through as is in both
        /// directions.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-521)]
        public virtual MapPoint.GeoPointer MousePointer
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

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(-520)]
        public virtual short Appearance
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Appearance;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Appearance = value;
            }
        }

        /// <summary>
        /// There is no setter, so readiness can only be observed, either here or through the
        /// ReadyStateChange event.
        /// </summary>
        [DispId(-525), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapPoint.tagREADYSTATE ReadyState
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ReadyState", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ReadyState;
            }
        }

        /// <summary>
        /// Browsable(false) keeps this out of the Properties window, and Bindable marks it as a
        /// data-binding source. The string is returned exactly as the control gives it, with no
        /// null check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(2), Bindable(BindableSupport.Yes)]
        public virtual string FullMapName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FullMapName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FullMapName;
            }
        }

        /// <summary>
        /// Each read asks the control again for its current map, and nothing is cached in this
        /// wrapper, so callers always see the control's present map.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), Browsable(false)]
        public virtual MapPoint.Map ActiveMap
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ActiveMap", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ActiveMap;
            }
        }

        /// <summary>
        /// Reads and writes go straight to the control, so a value set here takes effect in the
        /// control at once rather than being stored in this wrapper.
        /// </summary>
        [Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(3)]
        public virtual MapPoint.GeoPaneState PaneState
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PaneState", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PaneState;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PaneState", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PaneState = value;
            }
        }

        /// <summary>
        /// The GeoUnits value is passed through unchanged; this wrapper does not check that it is
        /// in range.
        /// </summary>
        [Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(4)]
        public virtual MapPoint.GeoUnits Units
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Units", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Units;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Units", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Units = value;
            }
        }

        /// <summary>
        /// Build and Version are read-only strings supplied by the control on each read.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(5), Bindable(BindableSupport.Yes)]
        public virtual string Build
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Build", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Build;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Bindable(BindableSupport.Yes), DispId(6)]
        public virtual string Version
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Version", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Version;
            }
        }

        /// <summary>
        /// Hidden from the Properties window but still settable in code; the string is passed to
        /// the control unchanged.
        /// </summary>
        [Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(7), Browsable(false)]
        public virtual string ActivePrinter
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ActivePrinter", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ActivePrinter;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ActivePrinter", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ActivePrinter = value;
            }
        }

        /// <summary>
        /// Settable at run time only through code, since Browsable(false) keeps it off the property
        /// grid.
        /// </summary>
        [Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(8), Browsable(false)]
        public virtual bool ItineraryVisible
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ItineraryVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ItineraryVisible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ItineraryVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ItineraryVisible = value;
            }
        }

        [Browsable(false), DispId(9), Bindable(BindableSupport.Yes), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual MapPoint.Toolbars Toolbars
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Toolbars", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Toolbars;
            }
        }

        /// <summary>
        /// The name here is CtlRegion, but it reads the interface's Region member. The prefix keeps
        /// it distinct from the Region property that every Windows Forms Control already has.
        /// </summary>
        [DispId(10), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), Bindable(BindableSupport.Yes)]
        public virtual MapPoint.GeoMapRegion CtlRegion
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlRegion", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Region;
            }
        }

        /// <summary>
        /// Not marked Bindable, unlike most of the control-specific properties above, so it is not
        /// offered as a data-binding source.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(18)]
        public virtual bool ShowNavigation
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowNavigation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowNavigation;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ShowNavigation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowNavigation = value;
            }
        }

        #endregion

        #region Events

        /// <summary>
        /// These events fire only through the RaiseOn methods further down, which the multicaster
        /// calls from COM callbacks. With no subscribers, those callbacks do nothing.
        /// </summary>
        public event System.EventHandler AfterViewChange;

        public event System.EventHandler AfterRedraw;

        public event _IMappointCtrlEvents_RouteAfterCalculateEventHandler RouteAfterCalculate;

        public event _IMappointCtrlEvents_RouteAfterOptimizeEventHandler RouteAfterOptimize;

        public event _IMappointCtrlEvents_NewDataSetEventHandler NewDataSet;

        public event _IMappointCtrlEvents_DataMapChangeEventHandler DataMapChange;

        public event _IMappointCtrlEvents_SelectionChangeEventHandler SelectionChange;

        public event _IMappointCtrlEvents_BeforeDblClickEventHandler BeforeDblClick;

        /// <summary>
        /// Handlers may set e.cancel. Its value after all handlers have run is returned to the
        /// control through the callback's out parameter.
        /// </summary>
        public event _IMappointCtrlEvents_BeforeClickEventHandler BeforeClick;

        /// <summary>
        /// MouseDownEvent, MouseMoveEvent and MouseUpEvent carry an Event suffix, which keeps them
        /// distinct from the MouseDown, MouseMove and MouseUp events inherited from Control.
        /// </summary>
        public event _IMappointCtrlEvents_MouseDownEventHandler MouseDownEvent;

        public event _IMappointCtrlEvents_MouseMoveEventHandler MouseMoveEvent;

        public event _IMappointCtrlEvents_MouseUpEventHandler MouseUpEvent;

        public event System.EventHandler ReadyStateChange;

        #endregion

        #region Methods

        /// <summary>
        /// The template is passed to the control untouched as an object. The Map returned is
        /// whatever the control's NewMap yields.
        /// </summary>
        public virtual MapPoint.Map NewMap(object template)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("NewMap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            MapPoint.Map pRetMap;
            pRetMap = this.ocx.NewMap(template);
            return pRetMap;
        }

        /// <summary>
        /// The file name is passed through without validation, and the opened Map comes back from
        /// the control.
        /// </summary>
        public virtual MapPoint.Map OpenMap(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("OpenMap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            MapPoint.Map pRetMap;
            pRetMap = this.ocx.OpenMap(fileName);
            return pRetMap;
        }

        /// <summary>
        /// Acts on whatever map the control currently holds; there are no arguments to check here.
        /// </summary>
        public virtual void SaveMap()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SaveMap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SaveMap();
        }

        public virtual void SaveMapAs(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SaveMapAs", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SaveMapAs(fileName);
        }

        /// <summary>
        /// After this call, the map a caller obtained earlier from ActiveMap or OpenMap may no
        /// longer be the control's current map.
        /// </summary>
        public virtual void CloseMap()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CloseMap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CloseMap();
        }

        /// <summary>
        /// This overload takes no file name. Instead of calling the interface directly, it looks up
        /// ImportGPX on MapPoint.IMappointCtrl by reflection and invokes it on ocx. Because
        /// MethodBase.Invoke is used, an exception thrown by the control reaches the caller wrapped
        /// in TargetInvocationException, unlike the overload that takes a file name.
        /// </summary>
        public virtual void ImportGPX()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ImportGPX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The array length must match the target method's parameter count, one here, or Invoke
            // throws TargetParameterCountException.
            object[] paramsArray = new object[] {
                ""};
            typeof(MapPoint.IMappointCtrl).GetMethod("ImportGPX").Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Calls the interface directly, so errors from the control arrive without a reflection
        /// wrapper.
        /// </summary>
        public virtual void ImportGPX(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ImportGPX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ImportGPX(fileName);
        }

        /// <summary>
        /// Uses the same reflection path as the parameterless ImportGPX, with the same one-element
        /// argument array and the same wrapped exceptions.
        /// </summary>
        public virtual void ExportGPX()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExportGPX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // As in ImportGPX, the element count must equal the interface method's parameter count
            // for Invoke to proceed.
            object[] paramsArray = new object[] {
                ""};
            typeof(MapPoint.IMappointCtrl).GetMethod("ExportGPX").Invoke(this.ocx, paramsArray);
        }

        /// <summary>
        /// Direct interface call that mirrors the ImportGPX overload taking a file name.
        /// </summary>
        public virtual void ExportGPX(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ExportGPX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ExportGPX(fileName);
        }

        #endregion

        #region Interop_Only

        /// <summary>
        /// Set only by AttachInterfaces. It is null before that runs or if the cast fails, and
        /// every public member tests it before use.
        /// </summary>
        private MapPoint.IMappointCtrl ocx;
        /// <summary>
        /// Created by CreateSink with a back reference to this control; its methods are the COM
        /// event callbacks.
        /// </summary>
        private AxMappointControlEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the connection-point link; DetachSink calls Disconnect on it to stop the
        /// callbacks.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// AxHost calls this to hook up events. It builds the multicaster with this control as
        /// parent and advises it on the _IMappointCtrlEvents connection point of ocx, so it depends
        /// on AttachInterfaces having set ocx first. Any exception is discarded and cookie is left
        /// unassigned; the control still works, but no .NET events fire.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster is built before the cookie because the cookie registers this
                // exact object as the event sink.
                this.eventMulticaster = new AxMappointControlEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MapPoint._IMappointCtrlEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Ends the event link by disconnecting the cookie. If CreateSink never produced a cookie,
        /// the call throws on the null field, and that exception is discarded like any other here.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Casts the object from GetOcx to MapPoint.IMappointCtrl and stores it. If the object does
        /// not support that interface, the InvalidCastException is discarded and ocx stays null, so
        /// properties and methods throw InvalidActiveXStateException instead.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((MapPoint.IMappointCtrl)(this.GetOcx()));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Each RaiseOn method is internal, so only code in this assembly, such as the multicaster,
        /// can fire the public events. The null test skips the call when nothing is subscribed,
        /// since invoking a null delegate would throw.
        /// </summary>
        internal void RaiseOnAfterViewChange(object sender, System.EventArgs e)
        {
            if ((this.AfterViewChange != null))
            {
                this.AfterViewChange(sender, e);
            }
        }

        internal void RaiseOnAfterRedraw(object sender, System.EventArgs e)
        {
            if ((this.AfterRedraw != null))
            {
                this.AfterRedraw(sender, e);
            }
        }

        /// <summary>
        /// Both sender and the args object pass through unchanged; the multicaster always supplies
        /// this control as sender.
        /// </summary>
        internal void RaiseOnRouteAfterCalculate(object sender, _IMappointCtrlEvents_RouteAfterCalculateEvent e)
        {
            if ((this.RouteAfterCalculate != null))
            {
                this.RouteAfterCalculate(sender, e);
            }
        }

        internal void RaiseOnRouteAfterOptimize(object sender, _IMappointCtrlEvents_RouteAfterOptimizeEvent e)
        {
            if ((this.RouteAfterOptimize != null))
            {
                this.RouteAfterOptimize(sender, e);
            }
        }

        internal void RaiseOnNewDataSet(object sender, _IMappointCtrlEvents_NewDataSetEvent e)
        {
            if ((this.NewDataSet != null))
            {
                this.NewDataSet(sender, e);
            }
        }

        internal void RaiseOnDataMapChange(object sender, _IMappointCtrlEvents_DataMapChangeEvent e)
        {
            if ((this.DataMapChange != null))
            {
                this.DataMapChange(sender, e);
            }
        }

        internal void RaiseOnSelectionChange(object sender, _IMappointCtrlEvents_SelectionChangeEvent e)
        {
            if ((this.SelectionChange != null))
            {
                this.SelectionChange(sender, e);
            }
        }

        /// <summary>
        /// Handlers run in subscription order on one shared args object, so a later handler can
        /// overwrite a cancel value set by an earlier one. The multicaster reads the final value
        /// after this returns.
        /// </summary>
        internal void RaiseOnBeforeDblClick(object sender, _IMappointCtrlEvents_BeforeDblClickEvent e)
        {
            if ((this.BeforeDblClick != null))
            {
                this.BeforeDblClick(sender, e);
            }
        }

        internal void RaiseOnBeforeClick(object sender, _IMappointCtrlEvents_BeforeClickEvent e)
        {
            if ((this.BeforeClick != null))
            {
                this.BeforeClick(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _IMappointCtrlEvents_MouseDownEvent e)
        {
            if ((this.MouseDownEvent != null))
            {
                this.MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _IMappointCtrlEvents_MouseMoveEvent e)
        {
            if ((this.MouseMoveEvent != null))
            {
                this.MouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, _IMappointCtrlEvents_MouseUpEvent e)
        {
            if ((this.MouseUpEvent != null))
            {
                this.MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnReadyStateChange(object sender, System.EventArgs e)
        {
            if ((this.ReadyStateChange != null))
            {
                this.ReadyStateChange(sender, e);
            }
        }
        #endregion
    }

    #region Event_Args_Classes
    /// <summary>
    /// Carries the Route from the calculate callback in a public field. The constructor only stores
    /// the reference it is given, without checks.
    /// </summary>
    public class _IMappointCtrlEvents_RouteAfterCalculateEvent
    {
        public MapPoint.Route pRoute;

        public _IMappointCtrlEvents_RouteAfterCalculateEvent(MapPoint.Route pRoute)
        {
            this.pRoute = pRoute;
        }
    }

    public class _IMappointCtrlEvents_RouteAfterOptimizeEvent
    {
        public MapPoint.Route pRoute;

        public _IMappointCtrlEvents_RouteAfterOptimizeEvent(MapPoint.Route pRoute)
        {
            this.pRoute = pRoute;
        }
    }

    /// <summary>
    /// Holds the data set reported by the NewDataSet callback, stored as received.
    /// </summary>
    public class _IMappointCtrlEvents_NewDataSetEvent
    {
        public MapPoint.DataSet pNewDataSet;

        public _IMappointCtrlEvents_NewDataSetEvent(MapPoint.DataSet pNewDataSet)
        {
            this.pNewDataSet = pNewDataSet;
        }
    }

    /// <summary>
    /// Holds the data set reported by the DataMapChange callback, stored as received.
    /// </summary>
    public class _IMappointCtrlEvents_DataMapChangeEvent
    {
        public MapPoint.DataSet pChangedDataSet;

        public _IMappointCtrlEvents_DataMapChangeEvent(MapPoint.DataSet pChangedDataSet)
        {
            this.pChangedDataSet = pChangedDataSet;
        }
    }

    /// <summary>
    /// Both selections are typed object because the callback supplies them untyped. Nothing here
    /// checks either one for null.
    /// </summary>
    public class _IMappointCtrlEvents_SelectionChangeEvent
    {
        public object pNewSelection;

        public object pOldSelection;

        public _IMappointCtrlEvents_SelectionChangeEvent(object pNewSelection, object pOldSelection)
        {
            this.pNewSelection = pNewSelection;
            this.pOldSelection = pOldSelection;
        }
    }

    /// <summary>
    /// The constructor copies button, shift, x and y from the callback unchanged. cancel is not set
    /// there, so it starts false and is the only field the multicaster reads back after handlers
    /// run.
    /// </summary>
    public class _IMappointCtrlEvents_BeforeDblClickEvent
    {
        public System.Int32 button;

        public System.Int32 shift;

        public System.Int32 x;

        public System.Int32 y;

        public bool cancel;

        public _IMappointCtrlEvents_BeforeDblClickEvent(System.Int32 button, System.Int32 shift, System.Int32 x, System.Int32 y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Handler delegate for BeforeClick; when raised through the multicaster, sender is the
    /// AxMappointControl.
    /// </summary>
    public delegate void _IMappointCtrlEvents_BeforeClickEventHandler(object sender, _IMappointCtrlEvents_BeforeClickEvent e);

    /// <summary>
    /// Same shape as the double-click args: four copied inputs plus a cancel flag that starts
    /// false.
    /// </summary>
    public class _IMappointCtrlEvents_BeforeClickEvent
    {
        public System.Int32 button;

        public System.Int32 shift;

        public System.Int32 x;

        public System.Int32 y;

        public bool cancel;

        public _IMappointCtrlEvents_BeforeClickEvent(System.Int32 button, System.Int32 shift, System.Int32 x, System.Int32 y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// The mouse args have no cancel field. Their callbacks return nothing to the control, so
    /// changes handlers make to these fields have no effect on the control.
    /// </summary>
    public class _IMappointCtrlEvents_MouseDownEvent
    {
        public System.Int32 button;

        public System.Int32 shift;

        public System.Int32 x;

        public System.Int32 y;

        public _IMappointCtrlEvents_MouseDownEvent(System.Int32 button, System.Int32 shift, System.Int32 x, System.Int32 y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Built fresh for each move callback, so handlers cannot carry state between moves through
    /// this object.
    /// </summary>
    public class _IMappointCtrlEvents_MouseMoveEvent
    {
        public System.Int32 button;

        public System.Int32 shift;

        public System.Int32 x;

        public System.Int32 y;

        public _IMappointCtrlEvents_MouseMoveEvent(System.Int32 button, System.Int32 shift, System.Int32 x, System.Int32 y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Same four fields as the other mouse args, copied as received.
    /// </summary>
    public class _IMappointCtrlEvents_MouseUpEvent
    {
        public System.Int32 button;

        public System.Int32 shift;

        public System.Int32 x;

        public System.Int32 y;

        public _IMappointCtrlEvents_MouseUpEvent(System.Int32 button, System.Int32 shift, System.Int32 x, System.Int32 y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    #endregion

    #region Event_Router_Class

    /// <summary>
    /// ClassInterfaceType.None exposes no generated class interface, so COM reaches this object
    /// only through _IMappointCtrlEvents, the interface it implements. Each callback wraps its
    /// arguments and forwards them to the parent's RaiseOn method, with parent as sender.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMappointControlEventMulticaster : MapPoint._IMappointCtrlEvents
    {
        /// <summary>
        /// Set once by the constructor and dereferenced by every callback, so a null parent would
        /// make each callback throw.
        /// </summary>
        private AxMappointControl parent;

        public AxMappointControlEventMulticaster(AxMappointControl parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Callbacks without arguments send a new empty EventArgs each time.
        /// </summary>
        public virtual void AfterViewChange()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnAfterViewChange(parent, e);
        }

        public virtual void AfterRedraw()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnAfterRedraw(parent, e);
        }

        public virtual void RouteAfterCalculate(MapPoint.Route pRoute)
        {
            _IMappointCtrlEvents_RouteAfterCalculateEvent e = new _IMappointCtrlEvents_RouteAfterCalculateEvent(pRoute);
            parent.RaiseOnRouteAfterCalculate(parent, e);
        }

        public virtual void RouteAfterOptimize(MapPoint.Route pRoute)
        {
            _IMappointCtrlEvents_RouteAfterOptimizeEvent e = new _IMappointCtrlEvents_RouteAfterOptimizeEvent(pRoute);
            parent.RaiseOnRouteAfterOptimize(parent, e);
        }

        public virtual void NewDataSet(MapPoint.DataSet pNewDataSet)
        {
            _IMappointCtrlEvents_NewDataSetEvent e = new _IMappointCtrlEvents_NewDataSetEvent(pNewDataSet);
            parent.RaiseOnNewDataSet(parent, e);
        }

        public virtual void DataMapChange(MapPoint.DataSet pChangedDataSet)
        {
            _IMappointCtrlEvents_DataMapChangeEvent e = new _IMappointCtrlEvents_DataMapChangeEvent(pChangedDataSet);
            parent.RaiseOnDataMapChange(parent, e);
        }

        public virtual void SelectionChange(object pNewSelection, object pOldSelection)
        {
            _IMappointCtrlEvents_SelectionChangeEvent e = new _IMappointCtrlEvents_SelectionChangeEvent(pNewSelection, pOldSelection);
            parent.RaiseOnSelectionChange(parent, e);
        }

        /// <summary>
        /// The out parameter must be assigned before returning, and it takes e.cancel after every
        /// handler has run. For example, if one handler sets e.cancel to true and none resets it,
        /// cancel returns true to the control; with no handlers it stays false.
        /// </summary>
        public virtual void BeforeDblClick(int button, int shift, int x, int y, out bool cancel)
        {
            _IMappointCtrlEvents_BeforeDblClickEvent e = new _IMappointCtrlEvents_BeforeDblClickEvent(button, shift, x, y);
            parent.RaiseOnBeforeDblClick(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// Same round trip as BeforeDblClick, using the single-click args type.
        /// </summary>
        public virtual void BeforeClick(int button, int shift, int x, int y, out bool cancel)
        {
            _IMappointCtrlEvents_BeforeClickEvent e = new _IMappointCtrlEvents_BeforeClickEvent(button, shift, x, y);
            parent.RaiseOnBeforeClick(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// The COM name MouseDown maps to the parent's MouseDownEvent; nothing is returned to the
        /// control.
        /// </summary>
        public virtual void MouseDown(int button, int shift, int x, int y)
        {
            _IMappointCtrlEvents_MouseDownEvent e = new _IMappointCtrlEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }

        public virtual void MouseMove(int button, int shift, int x, int y)
        {
            _IMappointCtrlEvents_MouseMoveEvent e = new _IMappointCtrlEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }

        public virtual void MouseUp(int button, int shift, int x, int y)
        {
            _IMappointCtrlEvents_MouseUpEvent e = new _IMappointCtrlEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }

        /// <summary>
        /// Forwards a readiness change with empty args; subscribers can read ReadyState on the
        /// control to get the new value.
        /// </summary>
        public virtual void ReadyStateChange()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnReadyStateChange(parent, e);
        }
    }

    #endregion
}
