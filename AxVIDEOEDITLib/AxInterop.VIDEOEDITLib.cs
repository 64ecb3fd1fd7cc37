namespace AxVIDEOEDITLib
{
    using System;
    using System.Windows.Forms;
    using VIDEOEDITLib;

    /// <summary>
    /// Windows Forms host for the VideoEdit ActiveX control. The string passed to AxHost is the
    /// CLSID of the VideoEditClass coclass. AxVideoEditEventMulticaster forwards the control's
    /// events to the RaiseOn methods below, which pass them on to the subscribers.
    /// </summary>
    public class AxVideoEdit : AxHost
    {
        // Events
        public event EventHandler ClickEvent;
        public event EventHandler Complete;
        public event EventHandler DblClick;
        public event _DVideoEditEvents_OnPlayingEventHandler OnPlaying;
        public event _DVideoEditEvents_ProcessingEventHandler Processing;

        // Methods
        public AxVideoEdit() : base("57d9af4c-23ba-47ec-a40b-2da79641b285")
        {
        }

        /// <summary>
        /// Each RaiseOn method passes one control event to the subscribers. With no subscriber
        /// attached the event is simply discarded.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, EventArgs e)
        {
            if (this.ClickEvent != null)
            {
                this.ClickEvent(sender, e);
            }
        }

        internal void RaiseOnComplete(object sender, EventArgs e)
        {
            if (this.Complete != null)
            {
                this.Complete(sender, e);
            }
        }

        internal void RaiseOnDblClick(object sender, EventArgs e)
        {
            if (this.DblClick != null)
            {
                this.DblClick(sender, e);
            }
        }

        internal void RaiseOnOnPlaying(object sender, _DVideoEditEvents_OnPlayingEvent e)
        {
            if (this.OnPlaying != null)
            {
                this.OnPlaying(sender, e);
            }
        }

        internal void RaiseOnProcessing(object sender, _DVideoEditEvents_ProcessingEvent e)
        {
            if (this.Processing != null)
            {
                this.Processing(sender, e);
            }
        }
    }
}
