/*
 * Exposes the text annotation tool's default attributes as typed properties that read and write an
 * external engine through WorkerImports on every access. Each property follows one pattern: when
 * Connected is false it reports error 3100 and returns a fixed fallback; otherwise LayerBased
 * chooses between a per-layer entry point that also takes LayerId and an engine-wide default entry
 * point. A nonzero hr from either goes to ErrorHandler.HandleNotateError. Values cross the
 * boundary as long, bool, string or GDI font handle, with colors and enums converted on the way in
 * and out. NotateId, LayerId, Connected and LayerBased are inherited, and Toolbar passes the ids
 * on to this object.
 */
using System;
using System.Drawing;
namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// The class declares no fields, so nothing is cached here: a setter called while disconnected
	/// reports error 3100 and the value is dropped, and a getter always asks the engine again.
	/// </summary>
	public class TextToolbarDefaults : BaseToolbarDefaults
	{
		/// <summary>
		/// Pen width is attribute 5. Each engine call in this class passes 4097 in the slot before
		/// the attribute number, and only the attribute number changes from property to property.
		/// </summary>
		public int PenWidth
		{
			get
			{
				long lParam = 0;
				if (this.Connected)
				{
					int hr;
					// The per-layer functions take LayerId as an extra argument, so one property
					// can address either the layer's own settings or the engine-wide defaults
					// depending on LayerBased at the moment of the call.
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 5, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 5, out lParam);
					}
					// A failed read is reported, but if the handler returns, execution still
					// reaches the return below and gives back whatever lParam holds rather than a
					// fallback.
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					// The cast keeps only the low 32 bits of the long in C#'s default unchecked
					// context.
					return (int)lParam;
				}
				// Disconnected reads report error 3100 and return 0; every getter below repeats
				// this with its own fallback value.
				ErrorHandler.HandleNotateError(3100);
				return 0;
			}
			set
			{
				// The value is sent unchanged: no range check is made before the engine call, so
				// any rejection comes back as a nonzero hr.
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 5, value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 5, value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		public string Text
		{
			get
			{
				// Text is attribute 10, read through the string functions, which take lclText by
				// ref so the engine can replace it.
				string lclText = "";
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeString(this.NotateId, this.LayerId, 4097, 10, ref lclText);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttributeString(this.NotateId, 4097, 10, ref lclText);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return lclText;
				}
				// Disconnected reads give an empty string after error 3100 is reported.
				ErrorHandler.HandleNotateError(3100);
				return "";
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeString(this.NotateId, this.LayerId, 4097, 10, value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttributeString(this.NotateId, 4097, 10, value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		public Font TextFont
		{
			get
			{
				// This Courier New 12pt font is the fallback when disconnected or when the engine
				// call fails. Otherwise it is disposed before the engine font is returned.
				Font lclFont = new Font("Courier New", 12f);
				if (this.Connected)
				{
					IntPtr hFont;
					int hr;
					if (this.LayerBased)
					{
						// The layer font call passes 4097 like the attribute calls, while the
						// default font call takes only the instance id.
						hr = WorkerImports.WrkrGetLayerFont(this.NotateId, this.LayerId, 4097, out hFont);
					}
					else
					{
						hr = WorkerImports.WrkrGetDefaultTextFont(this.NotateId, out hFont);
					}
					// On failure the fallback font made above is returned and hFont is neither
					// wrapped nor deleted.
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return lclFont;
					}
					lclFont.Dispose();
					// The Font is built from the handle first and the handle is deleted
					// afterwards. Deleting first would leave FromHfont an invalid handle.
					Font result = Font.FromHfont(hFont);
					WorkerImports.DeleteObject(hFont);
					return result;
				}
				ErrorHandler.HandleNotateError(3100);
				return lclFont;
			}
			set
			{
				// Null is rejected before the connection check, so it throws even when
				// disconnected and never reaches ToHfont.
				if (value == null)
				{
					throw new ArgumentNullException("value", "TextFont");
				}
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						// Each branch makes its own GDI handle with ToHfont and deletes it right
						// after the engine call, before hr is examined, so the handle is freed
						// when the call fails too.
						IntPtr hFont = value.ToHfont();
						hr = WorkerImports.WrkrSetLayerFont(this.NotateId, this.LayerId, 4097, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					else
					{
						IntPtr hFont = value.ToHfont();
						hr = WorkerImports.WrkrSetDefaultTextFont(this.NotateId, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Attribute 8, read and written through the bool functions; false is the disconnected
		/// fallback.
		/// </summary>
		public bool HighlightBack
		{
			get
			{
				bool bValue = false;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, 4097, 8, out bValue);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, 4097, 8, out bValue);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return bValue;
				}
				ErrorHandler.HandleNotateError(3100);
				return false;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, 4097, 8, value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, 4097, 8, value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Attribute 36864 uses the same bool pattern as HighlightBack, with false as the
		/// disconnected fallback.
		/// </summary>
		public bool TMSNote
		{
			get
			{
				bool bValue = false;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, 4097, 36864, out bValue);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, 4097, 36864, out bValue);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return bValue;
				}
				ErrorHandler.HandleNotateError(3100);
				return false;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, 4097, 36864, value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, 4097, 36864, value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Pen color is attribute 1. Colors travel as an int in Win32 BGR order: ToWin32 on a color
		/// with R 255, G 0, B 0 gives 0x000000FF (255), and FromOle(255) reads it back with R 255,
		/// G 0, B 0. The alpha of the set value is not sent.
		/// </summary>
		public Color PenColor
		{
			get
			{
				long lParam = 0;
				Color result = Color.Black;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 1, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 1, out lParam);
					}
					// The conversion runs before hr is checked, so a failed read still returns the
					// color made from lParam; Color.Black is returned only when disconnected.
					Color result2 = ColorTranslator.FromOle((int)lParam);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return result2;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 1, ColorTranslator.ToWin32(value));
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 1, ColorTranslator.ToWin32(value));
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Text color is attribute 2 and uses the same BGR conversion as PenColor.
		/// </summary>
		public Color TextColor
		{
			get
			{
				long lParam = 0;
				Color result = Color.Black;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 2, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 2, out lParam);
					}
					// As in PenColor, a failed read still returns the converted lParam, not
					// Color.Black.
					Color result2 = ColorTranslator.FromOle((int)lParam);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return result2;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 2, ColorTranslator.ToWin32(value));
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 2, ColorTranslator.ToWin32(value));
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Back color is attribute 3, with the same conversion and the same Color.Black fallback
		/// when disconnected.
		/// </summary>
		public Color BackColor
		{
			get
			{
				long lParam = 0;
				Color result = Color.Black;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 3, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 3, out lParam);
					}
					Color result2 = ColorTranslator.FromOle((int)lParam);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return result2;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 3, ColorTranslator.ToWin32(value));
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 3, ColorTranslator.ToWin32(value));
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Hatch color is attribute 39, converted like the other colors.
		/// </summary>
		public Color HatchColor
		{
			get
			{
				long lParam = 0;
				Color result = Color.Black;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 39, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 39, out lParam);
					}
					Color result2 = ColorTranslator.FromOle((int)lParam);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return result2;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 39, ColorTranslator.ToWin32(value));
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 39, ColorTranslator.ToWin32(value));
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Back style is attribute 16; the disconnected fallback is Transparent.
		/// </summary>
		public BackStyle BackStyle
		{
			get
			{
				long lParam = 0;
				BackStyle result = BackStyle.Transparent;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 16, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 16, out lParam);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					// Casting the long to the enum passes any number through, so a value that
					// matches no named BackStyle member is returned as is.
					return (BackStyle)lParam;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						// (int)value sends the enum's underlying number, which is the number read
						// back by the getter's cast.
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 16, (int)value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 16, (int)value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Hatch style is attribute 38. When disconnected, Horizontal is returned.
		/// </summary>
		public HatchStyle HatchStyle
		{
			get
			{
				long lParam = 0;
				HatchStyle result = HatchStyle.Horizontal;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 38, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 38, out lParam);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					// As with BackStyle, the enum cast returns unnamed numbers unchanged.
					return (HatchStyle)lParam;
				}
				ErrorHandler.HandleNotateError(3100);
				return result;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 38, (int)value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 38, (int)value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Auto size is attribute 20; None is the disconnected fallback.
		/// </summary>
		public AutoSize AutoSize
		{
			get
			{
				long lParam = 0;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 20, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 20, out lParam);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return (AutoSize)lParam;
				}
				ErrorHandler.HandleNotateError(3100);
				return AutoSize.None;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 20, (int)value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 20, (int)value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Justification is attribute 41; Left is the disconnected fallback.
		/// </summary>
		public TextJustification TextJustification
		{
			get
			{
				long lParam = 0;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 41, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 41, out lParam);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return (TextJustification)lParam;
				}
				ErrorHandler.HandleNotateError(3100);
				return TextJustification.Left;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 41, (int)value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 41, (int)value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Attribute 36719 holds this enum; WangNotTyped is the disconnected fallback.
		/// </summary>
		public WangType WangType
		{
			get
			{
				long lParam = 0;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4097, 36719, out lParam);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4097, 36719, out lParam);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return (WangType)lParam;
				}
				ErrorHandler.HandleNotateError(3100);
				return WangType.WangNotTyped;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4097, 36719, (int)value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4097, 36719, (int)value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		/// <summary>
		/// Attribute 37, handled through the bool functions like HighlightBack.
		/// </summary>
		public bool TextLocked
		{
			get
			{
				bool bValue = false;
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, 4097, 37, out bValue);
					}
					else
					{
						hr = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, 4097, 37, out bValue);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
					return bValue;
				}
				ErrorHandler.HandleNotateError(3100);
				return false;
			}
			set
			{
				if (this.Connected)
				{
					int hr;
					if (this.LayerBased)
					{
						hr = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, 4097, 37, value);
					}
					else
					{
						hr = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, 4097, 37, value);
					}
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
						return;
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
	}
}
