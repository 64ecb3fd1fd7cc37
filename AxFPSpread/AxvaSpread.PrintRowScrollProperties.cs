/*
 * Exposes forty properties of the hosted grid control on the AxHost-derived wrapper, with dispatch
 * ids running without gaps from 72 to 111. Every getter and setter takes the same path: it tests
 * the shared ocx field and throws AxHost's invalid-state exception naming the property and the
 * access kind if that field is null. Otherwise it forwards to the same-named member of the grid's
 * interop interface. Apart from ocx, no state is shared, and nothing is cached, validated or
 * converted on the way through. The grid must be attached before any access, and the wrapper
 * requires no order among the properties themselves.
 */
namespace AxFPSpread
{
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    public partial class AxvaSpread : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Each property here is a plain pass-through to the grid's COM interface held in ocx. The
        /// wrapper stores no copy, so every read returns the grid's current value and every write
        /// goes straight to the grid.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(72)]
        public virtual int MultiSelCount
        {
            // The guard below and the forwarded call make up the whole getter. The value comes
            // from the grid at the moment of the call and is never stored in the wrapper.
            get
            {
                // ocx is null until the grid instance has been created and its interfaces
                // attached, for example before the handle exists or after disposal. Testing first
                // turns a NullReferenceException into the AxHost exception that names this
                // property and the kind of access.
                if (this.ocx == null)
                {
                    // The string passed must match the property name, so the error message points
                    // at the member that was actually touched. Keep it in step if the property is
                    // renamed.
                    throw new InvalidActiveXStateException("MultiSelCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Nothing wraps the interop call, so an exception the grid raises during a read
                // reaches the caller unchanged.
                return this.ocx.MultiSelCount;
            }
            // Each assignment makes one COM call, even when the new value equals the current one,
            // because no comparison skips redundant writes.
            set
            {
                if (this.ocx == null)
                {
                    // Setters use the same check, but report PropertySet so callers can tell a
                    // failed write from a failed read.
                    throw new InvalidActiveXStateException("MultiSelCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Range checking is left to the grid. An out-of-range value surfaces as an
                // exception raised by the COM call, not by this wrapper.
                this.ocx.MultiSelCount = value;
            }
        }

        /// <summary>
        /// Reads and writes go through the grid each time, so a value read here reflects any change
        /// the grid made itself since the last access.
        /// </summary>
        [DispId(73), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MultiSelIndex
        {
            // Every property below repeats the template of MultiSelCount: a null test on ocx, a
            // throw naming the property, then a forward to the same-named interface member.
            get
            {
                // The test runs on every access, so a property that worked earlier starts throwing
                // once ocx is null again.
                if (this.ocx == null)
                {
                    // InvalidActiveXStateException is the exception type nested in AxHost, and it
                    // is reachable unqualified because this class derives from AxHost.
                    throw new InvalidActiveXStateException("MultiSelIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The returned int is not compared with MultiSelCount, so any relation between the
                // two is the grid's to maintain.
                return this.ocx.MultiSelIndex;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("MultiSelIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The int goes to the grid unchanged, with no check against MultiSelCount on the
                // way in.
                this.ocx.MultiSelIndex = value;
            }
        }

        /// <summary>
        /// Hidden stops the Windows Forms designer from writing this property into generated code,
        /// so generated code never assigns it and any assignment has to come from code running
        /// after the grid exists.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(74)]
        public virtual bool NoBeep
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("NoBeep", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Because nothing is cached, a change made through ocx by other members of this
                // class shows up here on the next read.
                return this.ocx.NoBeep;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("NoBeep", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // No previous value is kept, so if the grid rejects the write there is nothing in
                // the wrapper to roll back.
                this.ocx.NoBeep = value;
            }
        }

        /// <summary>
        /// DispId ties this property to dispatch member 75 of the grid. Across this set the ids run
        /// from 72 to 111 and are written sometimes in hex and sometimes in decimal.
        /// </summary>
        [DispId(75), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool NoBorder
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("NoBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The bool is returned exactly as the interop interface delivers it.
                return this.ocx.NoBorder;
            }
            // Because the property is public and virtual, a subclass override that does not call
            // the base setter skips both the guard and the forward to the grid.
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("NoBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.NoBorder = value;
            }
        }

        /// <summary>
        /// The enum type comes from the FPSpread interop assembly. Its numeric values are what
        /// cross into the grid, so a value cast from an arbitrary int is passed on unchecked.
        /// </summary>
        [DispId(76), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.OperationModeConstants OperationMode
        {
            // An undefined number returned by the grid would still come back typed as the enum,
            // since a C# enum holds any value of its underlying type.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("OperationMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OperationMode;
            }
            // The null test runs before the enum value is looked at. A detached grid is therefore
            // reported as a state error, never as a problem with the value.
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("OperationMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OperationMode = value;
            }
        }

        /// <summary>
        /// 0x4d is 77, the id directly after OperationMode's 76. Hex and decimal ids in these
        /// attributes mean the same thing.
        /// </summary>
        [DispId(0x4d), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PositionConstants Position
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Position is handled like OperationMode: an enum from the FPSpread interop
                // assembly, returned and accepted without validation.
                return this.ocx.Position;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A value cast from an int, such as (FPSpread.PositionConstants)5, is forwarded as
                // 5 whether or not the enum names that number.
                this.ocx.Position = value;
            }
        }

        /// <summary>
        /// String properties hand the managed string to COM as-is. What an empty string or null
        /// does is up to the grid.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x4e)]
        public virtual string PrintAbortMsg
        {
            // The string returned is the one the COM call yields, not the one last assigned here,
            // because the wrapper holds no copy.
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintAbortMsg", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintAbortMsg;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintAbortMsg", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Null is not replaced with an empty string here, so the value reaches the interop
                // layer exactly as given.
                this.ocx.PrintAbortMsg = value;
            }
        }

        /// <summary>
        /// Each print setting is an independent forward. The wrapper neither groups them nor
        /// requires them to be assigned in any order.
        /// </summary>
        [DispId(0x4f), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PrintBorder
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintBorder;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintBorder", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The flag reaches the grid as soon as it is assigned and does not wait for any
                // other print setting to be set.
                this.ocx.PrintBorder = value;
            }
        }

        /// <summary>
        /// DispId 80 is written in decimal while its neighbours 0x4f and 0x51 are hex. The three
        /// are the consecutive ids 79, 80 and 81.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(80)]
        public virtual bool PrintColHeaders
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintColHeaders", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintColHeaders;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintColHeaders", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Changing this flag does not touch PrintRowHeaders, which is a separate dispatch
                // member forwarded separately.
                this.ocx.PrintColHeaders = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x51)]
        public virtual bool PrintColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // No default is supplied here for a grid that was never configured, so the getter
                // returns whatever the grid holds.
                return this.ocx.PrintColor;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrintColor = value;
            }
        }

        /// <summary>
        /// As with PrintAbortMsg, no length or format check is applied before the string crosses to
        /// the grid.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x52)]
        public virtual string PrintFooter
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintFooter", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintFooter;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintFooter", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Footer and PrintHeader are separate members, so setting one leaves the other as
                // the grid holds it.
                this.ocx.PrintFooter = value;
            }
        }

        [DispId(0x53), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PrintGrid
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Each read of PrintGrid is its own COM call, so a loop that reads it repeatedly
                // crosses into the grid once per iteration.
                return this.ocx.PrintGrid;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrintGrid = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x54)]
        public virtual string PrintHeader
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintHeader", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintHeader;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintHeader", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The header string is passed through without trimming, escaping or substitution
                // by the wrapper.
                this.ocx.PrintHeader = value;
            }
        }

        [DispId(0x55), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string PrintJobName
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintJobName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintJobName;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintJobName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any limit on the job name belongs to the grid, since none is applied here.
                this.ocx.PrintJobName = value;
            }
        }

        /// <summary>
        /// The margin value is passed through without unit conversion. It must already be in
        /// whatever unit the grid expects.
        /// </summary>
        [DispId(0x56), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PrintMarginBottom
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginBottom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The margin returned is in the grid's own unit. Code comparing it with Windows
                // Forms pixel sizes must convert it first.
                return this.ocx.PrintMarginBottom;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginBottom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Negative margins are not rejected before the call.
                this.ocx.PrintMarginBottom = value;
            }
        }

        /// <summary>
        /// The four margins are separate members, 0x56 through 0x59 (86 to 89). Setting all of them
        /// takes four COM calls, and the wrapper does not apply them as a unit.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x57)]
        public virtual int PrintMarginLeft
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintMarginLeft;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The left margin, like the others, is an int in and an int out with no scaling in
                // between.
                this.ocx.PrintMarginLeft = value;
            }
        }

        [DispId(0x58), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PrintMarginRight
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginRight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintMarginRight;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginRight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Writes to the right margin are not checked against PrintMarginLeft, so nothing
                // here ensures that a printable width remains.
                this.ocx.PrintMarginRight = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x59)]
        public virtual int PrintMarginTop
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintMarginTop;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintMarginTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The top margin is forwarded as is, like the other three margins.
                this.ocx.PrintMarginTop = value;
            }
        }

        /// <summary>
        /// The type is short, so values above 32767 cannot be expressed here even if the grid would
        /// accept them. Callers holding an int must narrow it explicitly.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(90)]
        public virtual short PrintPageEnd
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintPageEnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The short comes back unwidened. Storing it in an int is an implicit widening
                // with no loss.
                return this.ocx.PrintPageEnd;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintPageEnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A caller narrowing an int with an unchecked cast, such as (short)40000, passes
                // -25536 here, since 40000 - 65536 = -25536. In a checked context the same cast
                // throws OverflowException before this setter runs.
                this.ocx.PrintPageEnd = value;
            }
        }

        /// <summary>
        /// Also short, with the same 32767 ceiling as PrintPageEnd. The wrapper does not check
        /// whether start is after end. Any such rule is the grid's to enforce.
        /// </summary>
        [DispId(0x5b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PrintPageStart
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintPageStart", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The start page has the same short type as PrintPageEnd, so comparing the two
                // needs no cast.
                return this.ocx.PrintPageStart;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintPageStart", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // A start after the end, such as start 5 with end 3, is forwarded as given, and
                // any rejection comes from the grid.
                this.ocx.PrintPageStart = value;
            }
        }

        [DispId(0x5c), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool PrintRowHeaders
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintRowHeaders", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintRowHeaders;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintRowHeaders", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The bool is forwarded at once, independently of PrintColHeaders.
                this.ocx.PrintRowHeaders = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x5d)]
        public virtual bool PrintShadows
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintShadows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintShadows;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintShadows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The guard is the only code that runs before the grid sees the value.
                this.ocx.PrintShadows = value;
            }
        }

        [DispId(0x5e), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.PrintTypeConstants PrintType
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // PrintType is an interop enum like OperationMode. The getter returns whatever
                // number the grid holds, typed as PrintTypeConstants.
                return this.ocx.PrintType;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Writing the print type neither reads nor adjusts PrintPageStart or PrintPageEnd
                // through this wrapper.
                this.ocx.PrintType = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x5f)]
        public virtual bool PrintUseDataMax
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintUseDataMax", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintUseDataMax;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("PrintUseDataMax", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The flag is forwarded unchanged, with no interaction with the margin or
                // page-range properties here.
                this.ocx.PrintUseDataMax = value;
            }
        }

        [DispId(0x60), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ProcessTab
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ProcessTab", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value is the grid's alone, and no AxHost keyboard state is consulted to
                // produce it.
                return this.ocx.ProcessTab;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ProcessTab", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Setting it changes only what the grid holds. No AxHost key-processing setting is
                // adjusted alongside it.
                this.ocx.ProcessTab = value;
            }
        }

        [DispId(0x61), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Protect
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Protect", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // No setter in this class checks Protect before forwarding, so this flag does not
                // stop writes made through the wrapper.
                return this.ocx.Protect;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Protect", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Protect = value;
            }
        }

        /// <summary>
        /// Because the write reaches the grid immediately, turning this off and back on brackets a
        /// batch of other property writes made through this wrapper.
        /// </summary>
        [DispId(0x62), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ReDraw
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ReDraw", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Reading the current flag lets a caller save it before turning drawing off and
                // later restore the same value rather than assume true.
                return this.ocx.ReDraw;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ReDraw", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // If code between turning this off and back on throws, nothing here turns it back
                // on. A try/finally around the batch is the caller's to write.
                this.ocx.ReDraw = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x63)]
        public virtual bool RestrictCols
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RestrictCols", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RestrictCols;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RestrictCols", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // RestrictCols and RestrictRows are independent flags, and setting one leaves the
                // other unchanged.
                this.ocx.RestrictCols = value;
            }
        }

        /// <summary>
        /// DispId 100 is decimal, sitting between 0x63 (99) and 0x65 (101).
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(100)]
        public virtual bool RestrictRows
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RestrictRows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RestrictRows;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RestrictRows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RestrictRows = value;
            }
        }

        [DispId(0x65), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool RetainSelBlock
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RetainSelBlock", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RetainSelBlock;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RetainSelBlock", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The bool is forwarded with no link to Row or Row2 in this wrapper.
                this.ocx.RetainSelBlock = value;
            }
        }

        /// <summary>
        /// Row and Row2 are separate dispatch members (0x66 and 0x67). Setting one never changes
        /// the other through this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x66)]
        public virtual int Row
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Row", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The row number is returned without any offset applied by the wrapper.
                return this.ocx.Row;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Row", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The int is not clamped, so a negative or very large row number reaches the grid
                // unchanged.
                this.ocx.Row = value;
            }
        }

        /// <summary>
        /// Row2 is read and written independently of Row. No ordering between the two is enforced
        /// here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x67)]
        public virtual int Row2
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Row2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Reading Row and then Row2 makes two separate COM calls, so the pair is not read
                // as one atomic step.
                return this.ocx.Row2;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("Row2", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // As with Row, the value is not clamped before the call.
                this.ocx.Row2 = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x68)]
        public virtual FPSpread.HeaderDisplayConstants RowHeaderDisplay
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowHeaderDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // RowHeaderDisplay is an interop enum passed through, and an undefined member
                // value is not caught here.
                return this.ocx.RowHeaderDisplay;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowHeaderDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RowHeaderDisplay = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x69)]
        public virtual bool RowHidden
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowHidden", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // No row argument is passed, so the grid decides which row this flag describes.
                return this.ocx.RowHidden;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowHidden", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Writing the flag makes one COM call, and the wrapper neither refreshes nor
                // re-reads anything afterwards.
                this.ocx.RowHidden = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x6a)]
        public virtual bool RowPageBreak
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowPageBreak", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // RowPageBreak, like RowHidden, carries no row index of its own through this
                // wrapper.
                return this.ocx.RowPageBreak;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowPageBreak", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RowPageBreak = value;
            }
        }

        /// <summary>
        /// The count is an int handed over unchanged. Negative or oversized values are not filtered
        /// before the COM call.
        /// </summary>
        [DispId(0x6b), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int RowsFrozen
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowsFrozen", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The frozen count is returned exactly as the grid reports it, with no adjustment
                // for hidden rows or headers.
                return this.ocx.RowsFrozen;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("RowsFrozen", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RowsFrozen = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x6c)]
        public virtual bool ScrollBarExtMode
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarExtMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // ScrollBarExtMode, ScrollBarMaxAlign and ScrollBarShowMax are three separate bool
                // members forwarded one by one.
                return this.ocx.ScrollBarExtMode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarExtMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScrollBarExtMode = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x6d)]
        public virtual bool ScrollBarMaxAlign
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarMaxAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBarMaxAlign;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarMaxAlign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Changing this flag does not touch the other scroll-bar flags through the
                // wrapper.
                this.ocx.ScrollBarMaxAlign = value;
            }
        }

        /// <summary>
        /// Like the other enum-typed properties, this passes the interop enum value straight to the
        /// grid with no validation of defined members.
        /// </summary>
        [DispId(110), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.ScrollBarsConstants ScrollBars
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBars", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBars;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBars", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The write is not coordinated with ScrollBarExtMode or the other scroll-bar
                // flags, each of which is assigned separately.
                this.ocx.ScrollBars = value;
            }
        }

        /// <summary>
        /// 0x6f is 111, the last id in the contiguous run that began at MultiSelCount's 72.
        /// </summary>
        [DispId(0x6f), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ScrollBarShowMax
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarShowMax", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBarShowMax;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new InvalidActiveXStateException("ScrollBarShowMax", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // As everywhere else here, the value goes straight to the grid with only the null
                // guard in front of it.
                this.ocx.ScrollBarShowMax = value;
            }
        }
    }
}
