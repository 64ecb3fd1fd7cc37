/*
 * Forwards callbacks received through the _DVideoEditEvents interface to an AxVideoEdit control,
 * which raises them as .NET events. Each interface method builds an argument object and calls the
 * parent's matching Raise method, passing the parent as sender. Click, Complete and DblClick carry
 * no data, while OnPlaying and Processing wrap their double values in small event classes with
 * matching handler delegates.
 */
namespace AxVIDEOEDITLib
{
    using System;
    using System.ComponentModel.Design;
    using System.ComponentModel.Design.Serialization;
    using System.Configuration.Assemblies;
    using System.Drawing.Design;
    using System.Resources;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security;
    using System.Security.Permissions;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;
    using VIDEOEDITLib;

    /// <summary>
    /// ClassInterfaceType.None keeps COM from seeing a generated class interface, so only the
    /// implemented _DVideoEditEvents interface is exposed.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxVideoEditEventMulticaster : _DVideoEditEvents
    {
        // Fields
        private AxVideoEdit parent;

        // Methods
        public AxVideoEditEventMulticaster(AxVideoEdit parent)
        {
            // The parent is both the target of every Raise call and the sender handlers see, so it
            // must be non-null before any callback arrives.
            this.parent = parent;
        }

        public virtual void Click()
        {
            // Click carries no data, so a fresh empty EventArgs is passed.
            EventArgs e = new EventArgs();
            this.parent.RaiseOnClickEvent(this.parent, e);
        }

        public virtual void Complete()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnComplete(this.parent, e);
        }

        public virtual void DblClick()
        {
            EventArgs e = new EventArgs();
            this.parent.RaiseOnDblClick(this.parent, e);
        }

        public virtual void OnPlaying(double iCurrent)
        {
            // Handlers read the playback position as e.iCurrent.
            _DVideoEditEvents_OnPlayingEvent e = new _DVideoEditEvents_OnPlayingEvent(iCurrent);
            this.parent.RaiseOnOnPlaying(this.parent, e);
        }

        public virtual void Processing(double iCurPos, double iDuration)
        {
            // Both values keep their argument order, so handlers read e.iCurPos and e.iDuration.
            _DVideoEditEvents_ProcessingEvent e = new _DVideoEditEvents_ProcessingEvent(iCurPos, iDuration);
            this.parent.RaiseOnProcessing(this.parent, e);
        }
    }

    public class _DVideoEditEvents_OnPlayingEvent
    {
        // Fields
        public double iCurrent;

        // Methods
        public _DVideoEditEvents_OnPlayingEvent(double iCurrent)
        {
            this.iCurrent = iCurrent;
        }
    }

    public class _DVideoEditEvents_ProcessingEvent
    {
        // Fields
        public double iCurPos;
        public double iDuration;

        // Methods
        public _DVideoEditEvents_ProcessingEvent(double iCurPos, double iDuration)
        {
            this.iCurPos = iCurPos;
            this.iDuration = iDuration;
        }
    }

    /// <summary>
    /// Handlers receive the AxVideoEdit parent as sender.
    /// </summary>
    public delegate void _DVideoEditEvents_OnPlayingEventHandler(object sender, _DVideoEditEvents_OnPlayingEvent e);

    public delegate void _DVideoEditEvents_ProcessingEventHandler(object sender, _DVideoEditEvents_ProcessingEvent e);
}
