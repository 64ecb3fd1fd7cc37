/*
 * Exposes a block of cell-type settings of the hosted ActiveX spreadsheet control as .NET
 * properties on the AxHost wrapper. Every property forwards its get and set to the ocx field,
 * which holds the control's COM interface. Only the picture is converted: it is mapped between
 * System.Drawing.Image and stdole.StdPicture through AxHost helpers. When ocx is null, each
 * accessor throws InvalidActiveXStateException instead of returning a default, so callers must
 * touch these properties only while ocx is set. The wrapper caches no values and checks no ranges,
 * so all storage and validation happen inside the ocx.
 */
namespace AxFPSpread
{
    using FPSpread;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    public partial class AxvaSpread : AxHost
    {
        /// <summary>
        /// All 38 properties here share this attribute pattern. Hidden keeps the Windows Forms
        /// designer from writing the value into generated InitializeComponent code, so nothing set
        /// here is saved as designer code. DispId gives the COM dispatch number. The numbers run
        /// without gaps from 148 (0x94) to 185 (0xb9) in declaration order, written sometimes in
        /// hex and sometimes in decimal; DispId(150), for example, sits between 0x95 and 0x97. A
        /// property added to this block must carry the dispatch number that ocx's interface assigns
        /// to it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x94)]
        public virtual string TypeComboBoxList
        {
            get
            {
                // The null test runs on every access because this class keeps no copy of the value
                // that could answer in the control's place.
                if (ocx != null)
                {
                    // The list string comes back exactly as the ocx returns it. Nothing on the
                    // .NET side splits it or parses it into items.
                    return ocx.TypeComboBoxList;
                }
                // The exception carries the property name and PropertyGet, so a failure report
                // shows which member was read and that the failure was a read. Returning a default
                // instead would hide the fact that no control was attached.
                throw new AxHost.InvalidActiveXStateException("TypeComboBoxList", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    // The value goes through unchanged, including null or an empty string. Any
                    // format the control expects for the list is the control's own to enforce.
                    ocx.TypeComboBoxList = value;
                }
                else
                {
                    // PropertySet separates a failed write from a failed read of the same member.
                    // The assigned value is dropped here; nothing queues it to be applied later.
                    throw new AxHost.InvalidActiveXStateException("TypeComboBoxList", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// Forwarded the same way as TypeComboBoxList, but as a separate dispatch member (0x95
        /// against 0x94). This wrapper does nothing to keep the two strings consistent with each
        /// other, so any link between them lives in the ocx.
        /// </summary>
        [DispId(0x95), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string TypeComboBoxString
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeComboBoxString;
                }
                throw new AxHost.InvalidActiveXStateException("TypeComboBoxString", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeComboBoxString = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeComboBoxString", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The Boolean is forwarded in both directions without change. Reading it while ocx is null
        /// throws; it does not yield false.
        /// </summary>
        [DispId(150), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TypeDateCentury
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeDateCentury;
                }
                throw new AxHost.InvalidActiveXStateException("TypeDateCentury", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeDateCentury = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeDateCentury", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The enum type comes from the FPSpread namespace and is passed unchanged. C# accepts any
        /// integer cast to an enum, such as (TypeDateFormatConstants)99, and no Enum.IsDefined
        /// check is made here, so values outside the declared members reach the ocx as given.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x97)]
        public virtual TypeDateFormatConstants TypeDateFormat
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeDateFormat;
                }
                throw new AxHost.InvalidActiveXStateException("TypeDateFormat", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeDateFormat = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeDateFormat", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The bound is a string, not a DateTime, so its text goes to the ocx with no culture
        /// conversion on the .NET side. The wrapper neither parses it nor compares it with
        /// TypeDateMin.
        /// </summary>
        [DispId(0x98), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string TypeDateMax
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeDateMax;
                }
                throw new AxHost.InvalidActiveXStateException("TypeDateMax", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeDateMax = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeDateMax", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// At this layer the minimum is independent of TypeDateMax. Setting a minimum later than
        /// the maximum is not rejected here, and what follows depends on the ocx alone. Code that
        /// sets both bounds cannot rely on this wrapper to order or check them.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x99)]
        public virtual string TypeDateMin
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeDateMin;
                }
                throw new AxHost.InvalidActiveXStateException("TypeDateMin", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeDateMin = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeDateMin", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The value is a short, not a char. Code holding a character must cast it, so (short)'/'
        /// is 47. A read likewise returns a number that needs a (char) cast before it can be shown
        /// as text.
        /// </summary>
        [DispId(0x9a), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short TypeDateSeparator
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeDateSeparator;
                }
                throw new AxHost.InvalidActiveXStateException("TypeDateSeparator", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeDateSeparator = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeDateSeparator", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// Each get goes back to ocx. The result therefore reflects the control's current state,
        /// not the last value assigned through this wrapper. The enum is passed without any range
        /// check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x9b)]
        public virtual TypeEditCharCaseConstants TypeEditCharCase
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeEditCharCase;
                }
                throw new AxHost.InvalidActiveXStateException("TypeEditCharCase", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeEditCharCase = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeEditCharCase", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This is another FPSpread enum passed straight through. Because the property is virtual,
        /// a subclass can override it to filter values, but an override that skips ocx cuts the
        /// property off from the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x9c)]
        public virtual TypeEditCharSetConstants TypeEditCharSet
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeEditCharSet;
                }
                throw new AxHost.InvalidActiveXStateException("TypeEditCharSet", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeEditCharSet = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeEditCharSet", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This is a plain int with no range check here. Zero or negative lengths are forwarded as
        /// given, and what they mean is decided by the ocx.
        /// </summary>
        [DispId(0x9d), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TypeEditLen
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeEditLen;
                }
                throw new AxHost.InvalidActiveXStateException("TypeEditLen", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeEditLen = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeEditLen", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The getter and setter use the same guard, so no path sets the value while ocx is null.
        /// </summary>
        [DispId(0x9e), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TypeEditMultiLine
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeEditMultiLine;
                }
                throw new AxHost.InvalidActiveXStateException("TypeEditMultiLine", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeEditMultiLine = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeEditMultiLine", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// Only a Boolean flag travels through this property; no text is read or written by it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0x9f)]
        public virtual bool TypeEditPassword
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeEditPassword;
                }
                throw new AxHost.InvalidActiveXStateException("TypeEditPassword", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeEditPassword = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeEditPassword", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// Like TypeDateSeparator, this is a 16-bit integer rather than a char, so (short)'$' is
        /// 36. In an unchecked context, casting a char above 32767 to short gives a negative
        /// number, for example (short)(char)0x8000 is -32768. Such a value is forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(160)]
        public virtual short TypeFloatCurrencyChar
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatCurrencyChar;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatCurrencyChar", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatCurrencyChar = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatCurrencyChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// (short)'.' is 46 and (short)',' is 44. This wrapper does not check that this character
        /// differs from TypeFloatSepChar; any such rule belongs to the ocx.
        /// </summary>
        [DispId(0xa1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short TypeFloatDecimalChar
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatDecimalChar;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatDecimalChar", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatDecimalChar = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatDecimalChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The short is passed unchanged with no range enforced here, so a value such as -1 reaches
        /// the ocx as -1.
        /// </summary>
        [DispId(0xa2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short TypeFloatDecimalPlaces
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatDecimalPlaces;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatDecimalPlaces", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatDecimalPlaces = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatDecimalPlaces", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The double is forwarded as is, including NaN and the infinities, which this wrapper does
        /// not filter out.
        /// </summary>
        [DispId(0xa3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double TypeFloatMax
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatMax;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatMax", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatMax = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatMax", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This bound is paired with TypeFloatMax only by name. No comparison is made here, so a
        /// minimum greater than the maximum passes through to the ocx.
        /// </summary>
        [DispId(0xa4), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double TypeFloatMin
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatMin;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatMin", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatMin = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatMin", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The Boolean is forwarded without change and uses the same guard and exception pattern as
        /// every other member of the block.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xa5)]
        public virtual bool TypeFloatMoney
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatMoney;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatMoney", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatMoney = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatMoney", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This member is a bool, while TypeFloatSepChar below is a short. They are distinct
        /// dispatch members (0xa6 and 0xa7), each sent to the ocx on its own.
        /// </summary>
        [DispId(0xa6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TypeFloatSeparator
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatSeparator;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatSeparator", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatSeparator = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatSeparator", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// (short)',' is 44. Assigning this does not change TypeFloatSeparator, and that flag is
        /// not consulted here either.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xa7)]
        public virtual short TypeFloatSepChar
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeFloatSepChar;
                }
                throw new AxHost.InvalidActiveXStateException("TypeFloatSepChar", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeFloatSepChar = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeFloatSepChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The alignment enum is forwarded unchanged. The property call reaches the ocx directly,
        /// so a set followed at once by a get returns whatever the control then reports.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xa8)]
        public virtual TypeHAlignConstants TypeHAlign
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeHAlign;
                }
                throw new AxHost.InvalidActiveXStateException("TypeHAlign", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeHAlign = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeHAlign", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The int is not checked against TypeIntegerMin, and int.MaxValue or int.MinValue pass
        /// through unchanged.
        /// </summary>
        [DispId(0xa9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TypeIntegerMax
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeIntegerMax;
                }
                throw new AxHost.InvalidActiveXStateException("TypeIntegerMax", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeIntegerMax = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeIntegerMax", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The DispId is written as 170 in decimal, between 0xa9 (169) and 0xab (171). As with the
        /// maximum, no comparison with TypeIntegerMax happens at this layer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(170)]
        public virtual int TypeIntegerMin
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeIntegerMin;
                }
                throw new AxHost.InvalidActiveXStateException("TypeIntegerMin", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeIntegerMin = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeIntegerMin", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The step size is not validated here. Zero or a negative step reaches the ocx unchanged.
        /// </summary>
        [DispId(0xab), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TypeIntegerSpinInc
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeIntegerSpinInc;
                }
                throw new AxHost.InvalidActiveXStateException("TypeIntegerSpinInc", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeIntegerSpinInc = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeIntegerSpinInc", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The flag is forwarded as given. The wrapper does not link it to TypeIntegerSpinInc or
        /// TypeSpin.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xac)]
        public virtual bool TypeIntegerSpinWrap
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeIntegerSpinWrap;
                }
                throw new AxHost.InvalidActiveXStateException("TypeIntegerSpinWrap", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeIntegerSpinWrap = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeIntegerSpinWrap", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This is a plain int rather than an enum, so the wrapper imposes no set of allowed values
        /// and forwards any number.
        /// </summary>
        [DispId(0xad), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TypeOwnerDrawStyle
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeOwnerDrawStyle;
                }
                throw new AxHost.InvalidActiveXStateException("TypeOwnerDrawStyle", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeOwnerDrawStyle = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeOwnerDrawStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The string is passed through unchanged. The wrapper does not check it against
        /// TypePicMask, so text that does not fit the mask still reaches the ocx.
        /// </summary>
        [DispId(0xae), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string TypePicDefaultText
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypePicDefaultText;
                }
                throw new AxHost.InvalidActiveXStateException("TypePicDefaultText", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypePicDefaultText = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePicDefaultText", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The mask string goes to the ocx as is. How its characters are interpreted is left
        /// entirely to the control.
        /// </summary>
        [DispId(0xaf), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string TypePicMask
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypePicMask;
                }
                throw new AxHost.InvalidActiveXStateException("TypePicMask", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypePicMask = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePicMask", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This flag is a Boolean and, unlike TypePictPicture, needs no conversion between .NET and
        /// COM types.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb0)]
        public virtual bool TypePictCenter
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypePictCenter;
                }
                throw new AxHost.InvalidActiveXStateException("TypePictCenter", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypePictCenter = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePictCenter", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The Boolean is forwarded without change. This wrapper does not tie it to TypePictStretch
        /// or TypePictCenter; each is a separate dispatch member.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb1)]
        public virtual bool TypePictMaintainScale
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypePictMaintainScale;
                }
                throw new AxHost.InvalidActiveXStateException("TypePictMaintainScale", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypePictMaintainScale = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePictMaintainScale", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This is the only member with a conversion step and a ComAliasName, which records
        /// stdole.StdPicture as the COM type behind the Image. The get turns the COM picture into a
        /// System.Drawing.Image with AxHost's GetPictureFromIPicture. The set goes the other way
        /// with GetIPictureFromPicture and casts the result to stdole.StdPicture, the type the ocx
        /// property uses.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb2), ComAliasName("stdole.StdPicture")]
        public virtual Image TypePictPicture
        {
            get
            {
                if (ocx != null)
                {
                    // The conversion runs only after the null check. A missing control therefore
                    // throws InvalidActiveXStateException before any picture helper is called.
                    return GetPictureFromIPicture(ocx.TypePictPicture);
                }
                throw new AxHost.InvalidActiveXStateException("TypePictPicture", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    // The cast is required because GetIPictureFromPicture returns object, while
                    // the ocx property is typed as stdole.StdPicture.
                    ocx.TypePictPicture = (stdole.StdPicture) GetIPictureFromPicture(value);
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePictPicture", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The Boolean is forwarded as is, with no interplay with TypePictMaintainScale enforced
        /// here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb3)]
        public virtual bool TypePictStretch
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypePictStretch;
                }
                throw new AxHost.InvalidActiveXStateException("TypePictStretch", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypePictStretch = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypePictStretch", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The DispId is written as 180 in decimal, between 0xb3 and 0xb5. The flag goes to the ocx
        /// unchanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(180)]
        public virtual bool TypeSpin
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeSpin;
                }
                throw new AxHost.InvalidActiveXStateException("TypeSpin", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeSpin = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeSpin", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The vertical alignment enum is passed straight through. As with the other enums, no
        /// check is made that the value is a declared member.
        /// </summary>
        [DispId(0xb5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TypeTextAlignVertConstants TypeTextAlignVert
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeTextAlignVert;
                }
                throw new AxHost.InvalidActiveXStateException("TypeTextAlignVert", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeTextAlignVert = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeTextAlignVert", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The Boolean is forwarded unchanged, and reading it while ocx is null throws; it does not
        /// yield false.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb6)]
        public virtual bool TypeTextPrefix
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeTextPrefix;
                }
                throw new AxHost.InvalidActiveXStateException("TypeTextPrefix", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeTextPrefix = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeTextPrefix", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// TypeTextShadow (0xb7) and TypeTextShadowIn (0xb8) are separate members. Setting one here
        /// does not touch the other.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb7)]
        public virtual bool TypeTextShadow
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeTextShadow;
                }
                throw new AxHost.InvalidActiveXStateException("TypeTextShadow", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeTextShadow = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeTextShadow", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// The flag is forwarded as given. Any combined effect with TypeTextShadow is decided by
        /// the ocx.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xb8)]
        public virtual bool TypeTextShadowIn
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeTextShadowIn;
                }
                throw new AxHost.InvalidActiveXStateException("TypeTextShadowIn", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeTextShadowIn = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeTextShadowIn", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }

        /// <summary>
        /// This is the last member of the block, at 185 (0xb9). The flag is forwarded unchanged
        /// under the same null guard.
        /// </summary>
        [DispId(0xb9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool TypeTextWordWrap
        {
            get
            {
                if (ocx != null)
                {
                    return ocx.TypeTextWordWrap;
                }
                throw new AxHost.InvalidActiveXStateException("TypeTextWordWrap", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            set
            {
                if (ocx != null)
                {
                    ocx.TypeTextWordWrap = value;
                }
                else
                {
                    throw new AxHost.InvalidActiveXStateException("TypeTextWordWrap", AxHost.ActiveXInvokeKind.PropertySet);
                }
            }
        }
    }
}
