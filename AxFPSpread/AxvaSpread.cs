/*
 * Exposes a block of spreadsheet-control settings to Windows Forms code as .NET properties, each
 * forwarding a get or set to the same-named member of the ocx field, except CtlEditMode, which
 * maps to EditMode. Every accessor first checks that ocx is non-null and throws
 * InvalidActiveXStateException otherwise, so these properties work only once the hosted control
 * exists. The colour properties convert between System.Drawing.Color and OLE colour values through
 * AxHost helpers. All other values pass through unchanged, and the wrapper neither caches nor
 * validates them. Each property carries a DispId tying it to a dispatch member and Hidden
 * serialization keeping it out of designer-generated code.
 */
namespace AxFPSpread
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    public partial class AxvaSpread : AxHost
    {
        /// <summary>
        /// DispId is the member's number on the component's dispatch interface. It must match the
        /// component's own numbering, so do not renumber it when reordering or renaming properties.
        /// </summary>
        [DispId(0x22), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DataRowCnt
        {
            // Hidden serialization keeps the designer from writing this property into generated
            // form code. A value set here at design time is not replayed as a code assignment.
            get
            {
                // The ocx field is null until the underlying ActiveX control has been created and
                // attached. Every accessor checks it first, so an early call fails with a named
                // error instead of a NullReferenceException.
                if (this.ocx == null)
                {
                    // The exception carries the property name and whether a get or a set was
                    // attempted. Keep the string equal to the wrapper property's name so the
                    // message points at what the caller used.
                    throw new AxHost.InvalidActiveXStateException("DataRowCnt", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The getter reads from the component on every call and keeps no cached copy, so
                // two reads can differ if the component's value changed between them. Nothing here
                // catches errors, so any failure the component raises passes out to the caller
                // unchanged.
                return this.ocx.DataRowCnt;
            }
            // The setter repeats the null check instead of relying on the getter's, because either
            // accessor may be the first member a caller touches.
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DataRowCnt", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The count goes to the component exactly as given. The wrapper keeps no record of
                // the last value set, so reading DataRowCnt afterwards reports what the component
                // holds, not what was assigned.
                this.ocx.DataRowCnt = value;
            }
        }

        /// <summary>
        /// Browsable(false) together with Hidden keeps the cursor object out of the property grid
        /// and out of generated code. It can only be assigned at run time, after the control
        /// exists.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x23), Browsable(false)]
        public virtual FPSpread._DSpreadCursor DataSource
        {
            // The getter returns whatever cursor reference the component reports. No null check is
            // made on the returned reference, so callers that use it directly must handle null
            // themselves.
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DataSource", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSource;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DataSource", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The wrapper stores no field of its own for the cursor and forwards a null
                // assignment without checking it. Whether null is accepted is left to the
                // component.
                this.ocx.DataSource = value;
            }
        }

        /// <summary>
        /// DAutoCellTypes, DAutoFill, DAutoHeadings and DAutoSave are four independent boolean
        /// switches with consecutive DispIds 0x24 to 0x27, which are 36 to 39 in decimal. Nothing
        /// here enforces any order for setting them.
        /// </summary>
        [DispId(0x24), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DAutoCellTypes
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoCellTypes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A .NET bool is returned as is. The interop layer handles conversion from the
                // component's own boolean representation, so no mapping code is needed here.
                return this.ocx.DAutoCellTypes;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoCellTypes", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAutoCellTypes = value;
            }
        }

        /// <summary>
        /// Like every property here this one is virtual. An override that does not call base must
        /// do its own ocx null check, or it will fail with a NullReferenceException instead of the
        /// named state error.
        /// </summary>
        [DispId(0x25), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DAutoFill
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoFill", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DAutoFill;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoFill", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAutoFill = value;
            }
        }

        /// <summary>
        /// Here the attributes are listed Hidden first and DispId second, the reverse of some
        /// neighbours. Attribute order in C# carries no meaning, so the mixed ordering has no
        /// effect on behaviour.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x26)]
        public virtual bool DAutoHeadings
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoHeadings", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DAutoHeadings;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoHeadings", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAutoHeadings = value;
            }
        }

        /// <summary>
        /// Only the flag is written. The wrapper does nothing else on assignment, so any effect of
        /// setting DAutoSave happens entirely inside the component.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x27)]
        public virtual bool DAutoSave
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoSave", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DAutoSave;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoSave", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAutoSave = value;
            }
        }

        /// <summary>
        /// DispId(40) is written in decimal while its neighbours use hex. 40 equals 0x28, which
        /// fills the slot between 0x27 and 0x29, so the numbering runs unbroken from 0x22 (34) to
        /// 0x47 (71). The decimal 50, 60 and 70 elsewhere likewise equal 0x32, 0x3C and 0x46.
        /// </summary>
        [DispId(40), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual FPSpread.DAutoSizeColsConstants DAutoSizeCols
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoSizeCols", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes back typed as the FPSpread enum. No translation table exists
                // here, so the numeric values are the component's own.
                return this.ocx.DAutoSizeCols;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DAutoSizeCols", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // C# allows any integer to be cast to an enum type, so a value outside the defined
                // DAutoSizeColsConstants members reaches the component unchecked. For example,
                // (DAutoSizeColsConstants)99 is passed on, and only the component can reject it.
                this.ocx.DAutoSizeCols = value;
            }
        }

        /// <summary>
        /// DestCol and DestRow are separate properties, and each makes its own call to the
        /// component. Setting both takes two separate assignments, and nothing here makes the pair
        /// change together as one step.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x29)]
        public virtual int DestCol
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DestCol", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The column index is returned as the component reports it. The wrapper adds no
                // offset, so it uses whatever numbering base the component uses.
                return this.ocx.DestCol;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DestCol", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DestCol = value;
            }
        }

        /// <summary>
        /// DestRow mirrors DestCol, with DispId 0x2a (42) directly after DestCol's 0x29 (41).
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2a)]
        public virtual int DestRow
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DestRow", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DestRow;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DestRow", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DestRow = value;
            }
        }

        /// <summary>
        /// The boolean is forwarded without side effects in the wrapper. Whether setting it changes
        /// how the component raises notifications is decided entirely by the component.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2b)]
        public virtual bool DInformActiveRowChange
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DInformActiveRowChange", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DInformActiveRowChange;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DInformActiveRowChange", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DInformActiveRowChange = value;
            }
        }

        /// <summary>
        /// DisplayColHeaders and DisplayRowHeaders are independent. Hiding one does not touch the
        /// other, because each setter writes only its own component member.
        /// </summary>
        [DispId(0x2c), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DisplayColHeaders
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DisplayColHeaders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DisplayColHeaders;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DisplayColHeaders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DisplayColHeaders = value;
            }
        }

        /// <summary>
        /// DispId 0x2d (45) follows DisplayColHeaders' 0x2c (44), and the two accessors are
        /// otherwise identical in shape.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2d)]
        public virtual bool DisplayRowHeaders
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DisplayRowHeaders", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DisplayRowHeaders;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DisplayRowHeaders", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DisplayRowHeaders = value;
            }
        }

        /// <summary>
        /// The EditEnterActionConstants value passes through with no range check in either
        /// direction. An integer cast to this enum that matches no defined member is sent to the
        /// component as is.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2e)]
        public virtual FPSpread.EditEnterActionConstants EditEnterAction
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditEnterAction", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EditEnterAction;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditEnterAction", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Assignment of an enum is a plain forward. The wrapper raises no event of its own
                // when the action changes.
                this.ocx.EditEnterAction = value;
            }
        }

        /// <summary>
        /// This property is exposed as CtlEditMode but forwards to the component's EditMode member.
        /// The exception strings below use the wrapper name, not the component's.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x2f)]
        public virtual bool CtlEditMode
        {
            get
            {
                if (this.ocx == null)
                {
                    // The state error names CtlEditMode, the name callers see, even though the
                    // value comes from ocx.EditMode.
                    throw new AxHost.InvalidActiveXStateException("CtlEditMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The getter reads ocx.EditMode. Renaming this wrapper property must leave this
                // member reference alone, or it would no longer reach the component's edit-mode
                // value.
                return this.ocx.EditMode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("CtlEditMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The setter writes the same EditMode member that the getter reads. If either
                // accessor were changed to target a different member, reads and writes would stop
                // agreeing.
                this.ocx.EditMode = value;
            }
        }

        /// <summary>
        /// Unlike CtlEditMode, EditModePermanent forwards to a component member of the same name,
        /// so no name mapping applies here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x30)]
        public virtual bool EditModePermanent
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditModePermanent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EditModePermanent;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditModePermanent", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EditModePermanent = value;
            }
        }

        /// <summary>
        /// EditModeReplace also keeps a one-to-one name mapping. Its DispId 0x31 (49) sits directly
        /// before FileNum's decimal 50.
        /// </summary>
        [DispId(0x31), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EditModeReplace
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditModeReplace", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EditModeReplace;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EditModeReplace", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EditModeReplace = value;
            }
        }

        /// <summary>
        /// FileNum is passed through as a 16-bit value with no range check. Whatever the component
        /// rejects surfaces as its own error from the assignment.
        /// </summary>
        [DispId(50), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FileNum
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FileNum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileNum;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FileNum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Assigning an int to FileNum needs an explicit (short) cast. In a checked context
                // a value above 32767 throws OverflowException, while in an unchecked context it
                // wraps: 40000 becomes 40000 − 65536 = −25536.
                this.ocx.FileNum = value;
            }
        }

        /// <summary>
        /// The FloatDef*Char properties hold a character code as a short, not a char. For example,
        /// '.' is 46 and ',' is 44. Cast explicitly when assigning from a char.
        /// </summary>
        [DispId(0x33), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FloatDefCurrencyChar
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefCurrencyChar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FloatDefCurrencyChar;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefCurrencyChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FloatDefCurrencyChar = value;
            }
        }

        /// <summary>
        /// FloatDefDecimalChar and FloatDefSepChar are written independently. The wrapper does not
        /// stop both from being set to the same code, such as 46 for each.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x34)]
        public virtual short FloatDefDecimalChar
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefDecimalChar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FloatDefDecimalChar;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefDecimalChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FloatDefDecimalChar = value;
            }
        }

        /// <summary>
        /// DispId 0x35 (53) completes the run of three FloatDef character codes, 0x33 to 0x35.
        /// </summary>
        [DispId(0x35), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FloatDefSepChar
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefSepChar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FloatDefSepChar;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FloatDefSepChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FloatDefSepChar = value;
            }
        }

        /// <summary>
        /// The formula text is forwarded as a plain string. The wrapper performs no parsing or null
        /// check, so any syntax error is reported only by the component.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x36)]
        public virtual string Formula
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Formula", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Because a .NET string is immutable, the text returned here cannot be changed by
                // the caller in a way that alters the component's formula. A change requires
                // assigning to Formula again.
                return this.ocx.Formula;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Formula", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Formula = value;
            }
        }

        /// <summary>
        /// ComAliasName marks the component side as an unsigned 32-bit OLE colour. The wrapper
        /// exposes it as System.Drawing.Color and converts on every get and set.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.UInt32"), DispId(0x37)]
        public virtual Color GrayAreaBackColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // OLE colours are laid out as 0x00BBGGRR. For example, Color.Red round-trips as
                // 0x000000FF. The conversion also maps system-colour values back to the matching
                // system Color.
                return AxHost.GetColorFromOleColor(this.ocx.GrayAreaBackColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GrayAreaBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The Color is converted to the OLE form before assignment. A Color's alpha
                // channel does not survive the round trip.
                this.ocx.GrayAreaBackColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// GridColor uses the same two-way OLE conversion as GrayAreaBackColor. The component only
        /// ever receives the unsigned OLE value, and callers only ever receive a Color.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x38), ComAliasName("System.UInt32")]
        public virtual Color GridColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Conversion runs on every read, so a new Color value is produced from the
                // component's current OLE colour each time. Nothing remembers the Color that was
                // last assigned.
                return AxHost.GetColorFromOleColor(this.ocx.GridColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// GridShowHoriz and GridShowVert toggle separately. Turning both off takes two
        /// assignments, each a separate call into the component.
        /// </summary>
        [DispId(0x39), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool GridShowHoriz
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridShowHoriz", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridShowHoriz;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridShowHoriz", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridShowHoriz = value;
            }
        }

        /// <summary>
        /// DispId 0x3a (58) directly follows GridShowHoriz's 0x39 (57).
        /// </summary>
        [DispId(0x3a), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool GridShowVert
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridShowVert", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridShowVert;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridShowVert", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridShowVert = value;
            }
        }

        /// <summary>
        /// GridSolid is a third, independent grid flag. Setting it does not alter GridShowHoriz or
        /// GridShowVert through the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3b)]
        public virtual bool GridSolid
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridSolid", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridSolid;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("GridSolid", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridSolid = value;
            }
        }

        /// <summary>
        /// The printer device-context handle is carried as a plain 32-bit int, so the property is
        /// hidden from both the property grid and the designer. A value read here is only
        /// meaningful while the device context it came from is still valid.
        /// </summary>
        [DispId(60), ComAliasName("System.Int32"), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual int hDCPrinter
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("hDCPrinter", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The handle comes back as an int with no conversion to IntPtr. Code that needs an
                // IntPtr must convert it explicitly.
                return this.ocx.hDCPrinter;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("hDCPrinter", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hDCPrinter = value;
            }
        }

        /// <summary>
        /// InterfaceDesigner is a 16-bit value forwarded unchecked. An int argument needs an
        /// explicit short cast, with the same overflow rules as FileNum.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3d)]
        public virtual short InterfaceDesigner
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("InterfaceDesigner", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.InterfaceDesigner;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("InterfaceDesigner", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.InterfaceDesigner = value;
            }
        }

        /// <summary>
        /// IsBlockSelected has a setter as well as a getter, and both forward unchanged. The
        /// wrapper does not treat it as read-only.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x3e)]
        public virtual bool IsBlockSelected
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IsBlockSelected", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsBlockSelected;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IsBlockSelected", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IsBlockSelected = value;
            }
        }

        /// <summary>
        /// LeftCol is forwarded with no clamp against MaxCols. A column index past the limit
        /// reaches the component as given.
        /// </summary>
        [DispId(0x3f), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LeftCol
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LeftCol", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LeftCol;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LeftCol", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LeftCol = value;
            }
        }

        /// <summary>
        /// Lock only sets a flag on the component. The colours used for locked cells come from
        /// LockBackColor and LockForeColor, which are set separately.
        /// </summary>
        [DispId(0x40), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Lock
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Lock", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Lock;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Lock", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Lock = value;
            }
        }

        /// <summary>
        /// LockBackColor and LockForeColor use the same OLE colour conversion as the grid colours,
        /// with DispIds 0x41 (65) and 0x42 (66).
        /// </summary>
        [DispId(0x41), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), ComAliasName("System.UInt32")]
        public virtual Color LockBackColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LockBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LockBackColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LockBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockBackColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Because the back and fore colours are separate properties, setting both to the same
        /// colour is not prevented here.
        /// </summary>
        [ComAliasName("System.UInt32"), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x42)]
        public virtual Color LockForeColor
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LockForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LockForeColor);
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("LockForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockForeColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// The row and column limits are forwarded unchanged. The wrapper does no bounds or sign
        /// checking, so invalid counts are handled only by the component.
        /// </summary>
        [DispId(0x43), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MaxCols
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxCols", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaxCols;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxCols", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MaxCols = value;
            }
        }

        /// <summary>
        /// MaxRows accepts the full int range up to 2147483647. Negative values are also passed on,
        /// because only the component decides what is valid.
        /// </summary>
        [DispId(0x44), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MaxRows
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxRows", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaxRows;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxRows", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Changing the row limit is a single forward. The wrapper does not adjust
                // DataRowCnt, LeftCol or any other value in response.
                this.ocx.MaxRows = value;
            }
        }

        /// <summary>
        /// Cell text limits are doubles passed straight through. Their units are whatever the
        /// component uses, and no conversion happens here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x45)]
        public virtual double MaxTextCellHeight
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxTextCellHeight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaxTextCellHeight;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxTextCellHeight", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MaxTextCellHeight = value;
            }
        }

        /// <summary>
        /// DispId(70) is decimal for 0x46, placing MaxTextCellWidth between MaxTextCellHeight's
        /// 0x45 and MoveActiveOnFocus's 0x47.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(70)]
        public virtual double MaxTextCellWidth
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxTextCellWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MaxTextCellWidth;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MaxTextCellWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The double is sent unchanged, including NaN or infinity if given. No filtering
                // of special floating-point values happens in the wrapper.
                this.ocx.MaxTextCellWidth = value;
            }
        }

        /// <summary>
        /// MoveActiveOnFocus ends the unbroken DispId run at 0x47 (71). A property added after it
        /// would normally take the component's next number, not a value chosen here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x47)]
        public virtual bool MoveActiveOnFocus
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MoveActiveOnFocus", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MoveActiveOnFocus;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("MoveActiveOnFocus", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Like every setter in this class, this one does nothing after the forward. It
                // raises no PropertyChanged-style notification, so a UI bound to these values must
                // be refreshed by the caller.
                this.ocx.MoveActiveOnFocus = value;
            }
        }
    }
}
