/*
 * Exposes the hosted spreadsheet ActiveX control's appearance, number-format, header and selection
 * settings as managed properties, and several of its scripting, drag-and-drop and sorting
 * notifications as managed events. Every property goes through the ocx reference. The five that
 * override Control members (BackColor, Enabled, Font, ForeColor, Text) also keep the base Control
 * value, so they still answer while ocx is null. All the others throw InvalidActiveXStateException
 * when ocx is null. Each event keeps its subscribers in its own delegate field, updated under a
 * lock on the wrapper instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Design;
using System.Drawing;
using stdole;

namespace AxFPSpread
{
	public partial class AxvaSpread : AxHost
	{
		/// <summary>
		/// Overrides Control.BackColor so reads and writes reach the ActiveX control's member with
		/// the same dispatch ID. Hidden keeps the designer from writing this value into form code.
		/// ComAliasName records that the COM side carries the color as an unsigned 32-bit OLE
		/// color.
		/// </summary>
		[DispId(-501)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		public override Color BackColor
		{
			get
			{
				// The control is asked only when it exists and PropsValid reports its properties
				// usable. Otherwise the value stored in the base Control is returned, so a color
				// assigned before the control was created still reads back.
				if (ocx != null && PropsValid() == true)
				{
					// GetColorFromOleColor unpacks the OLE value, whose red byte is the lowest:
					// 0x000000FF comes back as opaque red.
					return GetColorFromOleColor(this.ocx.BackColor);
				}
				return base.BackColor;
			}
			set
			{
				// The base value is written first and on every call, so the getter's fallback
				// matches the last assignment even while ocx is null.
				base.BackColor = value;
				if (ocx != null)
				{
					// GetOleColorFromColor packs red, green and blue from the low byte upward and
					// drops alpha, so Color.FromArgb(128, 255, 0, 0) is sent as 0x000000FF.
					this.ocx.BackColor = GetOleColorFromColor(value);
				}
			}
		}

		/// <summary>
		/// There is no base Control member to fall back on here. Both accessors therefore require
		/// the control to exist and otherwise throw InvalidActiveXStateException, naming the
		/// property and whether it was a get or a set.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-504)]
		public virtual FPSpread.BorderStyleConstants BorderStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("BorderStyle", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BorderStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("BorderStyle", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BorderStyle = value;
			}
		}

		/// <summary>
		/// Follows the same pattern as BackColor. When ocx is missing or PropsValid fails, the
		/// getter reports the managed Control's own enabled state.
		/// </summary>
		[DispId(-514)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override bool Enabled
		{
			get
			{
				if (this.ocx != null && PropsValid() == true)
				{
					return this.ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// Assigning base.Enabled changes the managed host's enabled state as well as the
				// fallback value, before the control is told.
				base.Enabled = value;
				if (this.ocx != null)
				{
					this.ocx.Enabled = value;
				}
			}
		}

		/// <summary>
		/// Bridges System.Drawing.Font and the OLE font object the control uses. The conversion
		/// runs in both directions on every access, so no font is cached in the wrapper.
		/// </summary>
		[DispId(-512)]
		[ComAliasName("stdole.StdFont")]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override System.Drawing.Font Font
		{
			get
			{
				if (this.ocx != null && PropsValid() == true)
				{
					// GetFontFromIFont builds a managed Font from the control's current OLE font.
					return (System.Drawing.Font)GetFontFromIFont(this.ocx.Font);
				}
				return base.Font;
			}
			set
			{
				base.Font = value;
				if (this.ocx != null)
				{
					// GetIFontFromFont returns an untyped object, so it is cast to StdFont to
					// match the control's Font member.
					this.ocx.Font = (stdole.StdFont)GetIFontFromFont(value);
				}
			}
		}

		/// <summary>
		/// Same color handling as BackColor: OLE value on read through GetColorFromOleColor, alpha
		/// dropped on write through GetOleColorFromColor.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		[DispId(-513)]
		[Browsable(true)]
		public override Color ForeColor
		{
			get
			{
				if (this.ocx != null && PropsValid() == true)
				{
					return GetColorFromOleColor(this.ocx.ForeColor);
				}
				return base.ForeColor;
			}
			set
			{
				// Kept in the base first so the fallback in the getter matches the last value
				// assigned.
				base.ForeColor = value;
				if (this.ocx != null)
				{
					this.ocx.ForeColor = GetOleColorFromColor(value);
				}
			}
		}

		/// <summary>
		/// Browsable(false) also hides the window handle from the property grid. The handle travels
		/// as a 32-bit int, and it cannot be read until the control exists, because both accessors
		/// throw when ocx is null.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-515)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("hWnd", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.hWnd;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("hWnd", ActiveXInvokeKind.PropertySet);
				}
				// The value is handed to the control with no check in the wrapper.
				this.ocx.hWnd = value;
			}
		}

		/// <summary>
		/// Same fallback pattern as the other overridden members: base.Text is updated on every set
		/// and returned whenever the control is absent or PropsValid fails.
		/// </summary>
		[DispId(-517)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public override string Text
		{
			get
			{
				if (this.ocx != null && PropsValid() == true)
				{
					return this.ocx.Text;
				}
				return base.Text;
			}
			set
			{
				base.Text = value;
				if (this.ocx != null)
				{
					this.ocx.Text = value;
				}
			}
		}

		/// <summary>
		/// The short is forwarded as given. The wrapper applies no range check, so a negative or
		/// large count reaches the control unchanged.
		/// </summary>
		[DispId(355)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short TypeCurrencyDecPlaces
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyDecPlaces", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeCurrencyDecPlaces;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyDecPlaces", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeCurrencyDecPlaces = value;
			}
		}

		/// <summary>
		/// The enum is forwarded as given; a cast integer that matches no named constant is not
		/// rejected here.
		/// </summary>
		[DispId(356)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeCurrencyNegStyleConstants TypeCurrencyNegStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyNegStyle", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeCurrencyNegStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyNegStyle", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeCurrencyNegStyle = value;
			}
		}

		/// <summary>
		/// Pass-through like the negative style: no validation, and an exception when ocx is null.
		/// </summary>
		[DispId(357)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeCurrencyPosStyleConstants TypeCurrencyPosStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyPosStyle", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeCurrencyPosStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyPosStyle", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeCurrencyPosStyle = value;
			}
		}

		/// <summary>
		/// Flag forwarded directly; the setter does not read the current value first.
		/// </summary>
		[DispId(358)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool TypeCurrencyShowSep
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyShowSep", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeCurrencyShowSep;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyShowSep", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeCurrencyShowSep = value;
			}
		}

		/// <summary>
		/// Same pass-through as the other currency flags.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(359)]
		public virtual bool TypeCurrencyShowSymbol
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyShowSymbol", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeCurrencyShowSymbol;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeCurrencyShowSymbol", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeCurrencyShowSymbol = value;
			}
		}

		/// <summary>
		/// Minimum and maximum are set independently. Nothing here checks that TypeNumberMin stays
		/// at or below TypeNumberMax, so setting the minimum to 10 while the maximum is 5 is
		/// forwarded unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(360)]
		public virtual double TypeNumberMin
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberMin", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberMin;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberMin", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberMin = value;
			}
		}

		/// <summary>
		/// Counterpart of TypeNumberMin. Set either in any order; the wrapper holds no copy of the
		/// other bound.
		/// </summary>
		[DispId(361)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double TypeNumberMax
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberMax", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberMax;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberMax", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberMax = value;
			}
		}

		/// <summary>
		/// The decimal marker travels as a string, and any string given is forwarded with no length
		/// check.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(362)]
		public virtual string TypeNumberDecimal
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberDecimal", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberDecimal;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberDecimal", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberDecimal = value;
			}
		}

		/// <summary>
		/// Same string pass-through as TypeNumberDecimal; the two values are not compared against
		/// each other here.
		/// </summary>
		[DispId(363)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string TypeNumberSeparator
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberSeparator", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberSeparator;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberSeparator", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberSeparator = value;
			}
		}

		/// <summary>
		/// Uses the same enum type as TypePercentLeadingZero, but the two are separate members of
		/// the control and are set independently.
		/// </summary>
		[DispId(364)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeLeadingZeroConstants TypeNumberLeadingZero
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberLeadingZero", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberLeadingZero;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberLeadingZero", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberLeadingZero = value;
			}
		}

		/// <summary>
		/// Forwarded unchanged as a short; the wrapper enforces no limit.
		/// </summary>
		[DispId(365)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short TypeNumberDecPlaces
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberDecPlaces", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberDecPlaces;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberDecPlaces", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberDecPlaces = value;
			}
		}

		/// <summary>
		/// Enum forwarded without validation, like the currency and percent negative styles.
		/// </summary>
		[DispId(366)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeNumberNegStyleConstants TypeNumberNegStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberNegStyle", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberNegStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberNegStyle", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberNegStyle = value;
			}
		}

		/// <summary>
		/// Separate from TypeCurrencyShowSep. Changing one does not touch the other in this
		/// wrapper.
		/// </summary>
		[DispId(367)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool TypeNumberShowSep
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberShowSep", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeNumberShowSep;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeNumberShowSep", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeNumberShowSep = value;
			}
		}

		/// <summary>
		/// As with the number range, no ordering check against TypePercentMax is made before
		/// forwarding.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(368)]
		public virtual double TypePercentMin
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentMin", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentMin;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentMin", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentMin = value;
			}
		}

		/// <summary>
		/// Forwarded as given; pairs with TypePercentMin.
		/// </summary>
		[DispId(369)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double TypePercentMax
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentMax", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentMax;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentMax", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentMax = value;
			}
		}

		/// <summary>
		/// String forwarded without inspection.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(370)]
		public virtual string TypePercentDecimal
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentDecimal", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentDecimal;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentDecimal", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentDecimal = value;
			}
		}

		/// <summary>
		/// Short forwarded with no range check.
		/// </summary>
		[DispId(371)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short TypePercentDecPlaces
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentDecPlaces", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentDecPlaces;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentDecPlaces", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentDecPlaces = value;
			}
		}

		/// <summary>
		/// Enum forwarded without validation.
		/// </summary>
		[DispId(372)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypePercentNegStyleConstants TypePercentNegStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentNegStyle", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentNegStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentNegStyle", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentNegStyle = value;
			}
		}

		/// <summary>
		/// Orientation enum forwarded as given.
		/// </summary>
		[DispId(373)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeTextOrientConstants TypeTextOrient
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeTextOrient", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypeTextOrient;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypeTextOrient", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypeTextOrient = value;
			}
		}

		/// <summary>
		/// Whatever string is assigned reaches the control unchanged, and reads return the
		/// control's current value rather than a copy kept here.
		/// </summary>
		[DispId(374)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string CellTag
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("CellTag", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CellTag;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("CellTag", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CellTag = value;
			}
		}

		/// <summary>
		/// Flag forwarded directly to the control.
		/// </summary>
		[DispId(375)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool AllowEditOverflow
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("AllowEditOverflow", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AllowEditOverflow;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("AllowEditOverflow", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AllowEditOverflow = value;
			}
		}

		/// <summary>
		/// Shares HeaderDisplayConstants with RowHeadersAutoText, but column and row settings are
		/// separate members on the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(376)]
		public virtual FPSpread.HeaderDisplayConstants ColHeadersAutoText
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("ColHeadersAutoText", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ColHeadersAutoText;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("ColHeadersAutoText", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ColHeadersAutoText = value;
			}
		}

		/// <summary>
		/// Forwarded like every non-overridden property; it throws if the control is not yet
		/// created.
		/// </summary>
		[DispId(377)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool ColHeadersShow
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("ColHeadersShow", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ColHeadersShow;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("ColHeadersShow", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ColHeadersShow = value;
			}
		}

		/// <summary>
		/// Row counterpart of ColHeadersAutoText.
		/// </summary>
		[DispId(378)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.HeaderDisplayConstants RowHeadersAutoText
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("RowHeadersAutoText", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.RowHeadersAutoText;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("RowHeadersAutoText", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.RowHeadersAutoText = value;
			}
		}

		/// <summary>
		/// Row counterpart of ColHeadersShow.
		/// </summary>
		[DispId(379)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool RowHeadersShow
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("RowHeadersShow", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.RowHeadersShow;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("RowHeadersShow", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.RowHeadersShow = value;
			}
		}

		/// <summary>
		/// Same enum as TypeNumberLeadingZero, applied to the percent format.
		/// </summary>
		[DispId(380)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual FPSpread.TypeLeadingZeroConstants TypePercentLeadingZero
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentLeadingZero", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TypePercentLeadingZero;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("TypePercentLeadingZero", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TypePercentLeadingZero = value;
			}
		}

		/// <summary>
		/// Has a setter as well as a getter. Both forward to the control's member with dispatch ID
		/// 489 and throw when ocx is null.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(489)]
		public virtual int SelectionCount
		{
			get
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("SelectionCount", ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SelectionCount;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new InvalidActiveXStateException("SelectionCount", ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SelectionCount = value;
			}
		}

		/// <summary>
		/// Both accessors are Synchronized, so they lock on the wrapper instance. Two threads
		/// subscribing at once therefore cannot lose a handler during the read, combine and write
		/// of the backing field.
		/// </summary>
		public event _DSpreadEvents_ScriptKeyUpEventHandler ScriptKeyUp
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				// Delegate.Combine returns value itself when the field is still null, and
				// otherwise returns a new multicast delegate. Its result is typed Delegate, hence
				// the cast. Subscribing the same handler twice puts it in the list twice.
				a = (_DSpreadEvents_ScriptKeyUpEventHandler)System.Delegate.Combine(a, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Delegate.Remove drops the last matching occurrence. Removing a handler that was
				// never added leaves the field as it was, and removing the only handler leaves
				// null.
				a = (_DSpreadEvents_ScriptKeyUpEventHandler)System.Delegate.Remove(a, value);
			}
		}

		/// <summary>
		/// Same locked combine-and-remove scheme as ScriptKeyUp, with its own backing field.
		/// </summary>
		public event _DSpreadEvents_OLECompleteDragEventHandler OLECompleteDrag
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				b = (_DSpreadEvents_OLECompleteDragEventHandler)System.Delegate.Combine(b, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				b = (_DSpreadEvents_OLECompleteDragEventHandler)System.Delegate.Remove(b, value);
			}
		}

		/// <summary>
		/// Each drag-and-drop event keeps a separate field, so subscribing to one never affects
		/// another.
		/// </summary>
		public event _DSpreadEvents_OLEDragDropEventHandler OLEDragDrop
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				c = (_DSpreadEvents_OLEDragDropEventHandler)System.Delegate.Combine(c, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				c = (_DSpreadEvents_OLEDragDropEventHandler)System.Delegate.Remove(c, value);
			}
		}

		public event _DSpreadEvents_OLEDragOverEventHandler OLEDragOver
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				d = (_DSpreadEvents_OLEDragOverEventHandler)System.Delegate.Combine(d, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				d = (_DSpreadEvents_OLEDragOverEventHandler)System.Delegate.Remove(d, value);
			}
		}

		/// <summary>
		/// Same accessor pattern; a removal that does not match leaves the field unchanged.
		/// </summary>
		public event _DSpreadEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				f = (_DSpreadEvents_OLEGiveFeedbackEventHandler)System.Delegate.Combine(f, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				f = (_DSpreadEvents_OLEGiveFeedbackEventHandler)System.Delegate.Remove(f, value);
			}
		}

		public event _DSpreadEvents_OLESetDataEventHandler OLESetData
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				g = (_DSpreadEvents_OLESetDataEventHandler)System.Delegate.Combine(g, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				g = (_DSpreadEvents_OLESetDataEventHandler)System.Delegate.Remove(g, value);
			}
		}

		/// <summary>
		/// Same scheme; the lock makes this event's add and remove exclude each other, and exclude
		/// those of every other event on this instance.
		/// </summary>
		public event _DSpreadEvents_OLEStartDragEventHandler OLEStartDrag
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				h = (_DSpreadEvents_OLEStartDragEventHandler)System.Delegate.Combine(h, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				h = (_DSpreadEvents_OLEStartDragEventHandler)System.Delegate.Remove(h, value);
			}
		}

		/// <summary>
		/// Sorting notifications use the same storage pattern, one field for the event before the
		/// sort and one for the event after.
		/// </summary>
		public event _DSpreadEvents_BeforeUserSortEventHandler BeforeUserSort
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				i = (_DSpreadEvents_BeforeUserSortEventHandler)System.Delegate.Combine(i, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				i = (_DSpreadEvents_BeforeUserSortEventHandler)System.Delegate.Remove(i, value);
			}
		}

		/// <summary>
		/// Separate from BeforeUserSort. A handler must be subscribed to each event on its own to
		/// hear both.
		/// </summary>
		public event _DSpreadEvents_AfterUserSortEventHandler AfterUserSort
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				j = (_DSpreadEvents_AfterUserSortEventHandler)System.Delegate.Combine(j, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Removing the last subscriber sets this field to null rather than to an empty
				// delegate.
				j = (_DSpreadEvents_AfterUserSortEventHandler)System.Delegate.Remove(j, value);
			}
		}
	}
}
