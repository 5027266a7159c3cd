using System;

namespace Drarivan.NotateXpressSdk
{

	//************************************************************
	// Defaults Class for StampToolbar
	//************************************************************
	/// <summary>
	/// Class <b>StampToolbarDefaults</b> extends the <see cref="BaseToolbarDefaults"/> class.
	/// </summary>
	/// <remarks>This class sets or gets the default settings for the Stamp Toolbar.</remarks>
	public class StampToolbarDefaults : BaseToolbarDefaults
	{
		/// <summary>
		/// <b>PenWidth</b> sets or gets the default thickness of the pen border (in mils) for rubber stamp objects in the active layer.
		/// </summary>
		public int PenWidth
		{
			// Every default property follows one pattern: when not connected the getter reports
			// error 3100 and returns a fixed fallback, and the setter sends nothing.
			get
			{
				// The native call writes a 64-bit value that is narrowed to int on return, so only
				// the low 32 bits reach the caller.
				long value = 0;
				int rc;
				if (Connected == true)
				{ 
					// LayerBased chooses the target: false reads the global tool default, true
					// reads the value stored for LayerId. Both calls use tool 4104 and attribute
					// 5.
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 5, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 5, out value);
					// A nonzero rc goes to the error handler, but value is still returned
					// afterwards, so a failed read yields whatever the native side left in it, or
					// 0.
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return (int)value;
				}
				// Reached only when Connected is false.
				ErrorHandler.HandleNotateError(3100);
				return 0;
			}


			set
			{
				// The setter has no range check on value; the native layer is left to validate it
				// and signal any rejection through rc.
				if (Connected == true)
				{	
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 5, value);
					else						
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 5, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>TextOrientation</b> sets or gets the orientation of the text within the Stamp.
		/// </summary>
		public TextOrientation TextOrientation
		{
			get
			{
				long value = 0;
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 28, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 28, out value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					// The stored number is cast to the enum without validation, so an unknown code
					// gives an unnamed TextOrientation value.
					return (TextOrientation)((int)value);
				}
				ErrorHandler.HandleNotateError(3100);
				return TextOrientation.Degree0;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 28, (int)value);
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 28, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>Text</b> sets or gets the default text for a rubber stamp, in ASCII.  This is the text that the 
		/// rubber stamp will display if no text is explicitly specified.
		/// </summary>
		public string Text
		{
			get
			{
				// value starts empty and is passed by ref, so a failed native read can return an
				// empty string.
				string value = "";
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttributeString(
							NotateId, 4104, 10, ref value);
					else
						rc = WorkerImports.WrkrGetToolAttributeString(
							NotateId, LayerId, 4104, 10, ref value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return value;
				}
				ErrorHandler.HandleNotateError(3100);
				return "";
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					// Attribute 10 carries the text for both the global and the per-layer target.
					// A null value is passed through to the native call without a check.
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttributeString(NotateId, 4104, 10, value);
					else
						rc = WorkerImports.WrkrSetToolAttributeString(NotateId, LayerId, 4104, 10, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>TextFont</b> sets or gets the default font used for displaying a rubber stamp`s own text.
		/// </summary>
		public System.Drawing.Font TextFont
		{
			get
			{
				// This Courier New 12 font is the fallback returned when not connected or when the
				// native call fails. Else it is disposed and replaced by the native font.
				System.Drawing.Font valFont = new System.Drawing.Font("Courier New", 12);
				IntPtr hFont = new IntPtr(0);
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetDefaultStampFont(NotateId, out hFont);
					else
						rc = WorkerImports.WrkrGetLayerFont(NotateId, LayerId, 4104, out hFont);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
						return valFont;
					}
					// A GDI font handle is copied into a managed Font and the handle is then
					// deleted, so the returned Font does not depend on hFont.
					valFont.Dispose();
					valFont = System.Drawing.Font.FromHfont(hFont);
					// Deleting the handle after the copy keeps each get from leaking a GDI object.
					WorkerImports.DeleteObject(hFont);
					return valFont;
				}
				ErrorHandler.HandleNotateError(3100);
				return valFont;
			}


			set
			{
				// Null is rejected before the connection check, so it throws even when
				// disconnected.
				if (value == null)
					throw new System.ArgumentNullException("value", "TextFont");
				if (Connected == true)
				{	
					int rc;
					if (LayerBased == true)
					{
						// ToHfont creates a new GDI handle that this code owns. It is deleted
						// right after the native call, so the native side must copy the font
						// rather than keep the handle.
						IntPtr hFont = value.ToHfont();
						rc = WorkerImports.WrkrSetLayerFont(NotateId, LayerId, 4104, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					else
					{
						IntPtr hFont = value.ToHfont();
						rc = WorkerImports.WrkrSetDefaultStampFont(NotateId, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>HighlightBack</b> "highlights" or "backs-out" a Stamp object. 
		/// </summary>
		/// <remarks>If set to <b>true</b>, each character in the Stamp may be highlighted or backed-out. 
		/// The display of highlighting is attribute dependant. That is, if a character would 
		/// normally be displayed in black, highlighting it will cause it to be displayed in white. 
		/// Only BLACK, DARK GRAY, GREEN, RED, and BLUE attributes are affected. Text that can be set with the
		/// <b>TextFont</b>, <b>PenColor</b>, or <b>HatchColor</b> properties will only be
		/// affected by highlight when those properties are set to <b>Color.Black</b>, <b>Color.DarkGray</b>, <b>Color.Green</b>, <b>Color.Red</b>, or <b>Color.Blue</b>.
		/// </remarks>
		public bool HighlightBack
		{
			get
			{
				bool value = false;
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, 4104, 8, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, 4104, 8, out value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return value;
				}
				ErrorHandler.HandleNotateError(3100);
				return false;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, 4104, 8, value);
					else
						rc = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, 4104, 8, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>PenColor</b> sets or gets the default color of the pen border for a rubber stamp object in the active layer.
		/// </summary>
		public System.Drawing.Color PenColor
		{
			get
			{
				long value = 0;
				int rc;
				System.Drawing.Color color = System.Drawing.Color.Black;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 1, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 1, out value);
					// Colors travel as Win32 COLORREF integers. FromOle converts them back, and
					// this happens before rc is checked, so a failed read still yields a color
					// from the unchanged value, black for 0.
					System.Drawing.Color valPenColor = System.Drawing.ColorTranslator.FromOle((int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return valPenColor;
				}
				ErrorHandler.HandleNotateError(3100);
				return color;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 1, System.Drawing.ColorTranslator.ToWin32(value));
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 1, System.Drawing.ColorTranslator.ToWin32(value));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>TextColor</b> sets or gets the default color of the text within the rubber stamp.
		/// </summary>
		public System.Drawing.Color TextColor
		{
			get
			{
				long value = 0;
				int rc;
				System.Drawing.Color color = System.Drawing.Color.Black;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 2, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 2, out value);
					System.Drawing.Color valTextColor = System.Drawing.ColorTranslator.FromOle((int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return valTextColor;
				}
				ErrorHandler.HandleNotateError(3100);
				return color;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 2, System.Drawing.ColorTranslator.ToWin32(value));
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 2, System.Drawing.ColorTranslator.ToWin32(value));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>BackColor</b> sets or gets the default background color of the stamp when transparent is set to 0 in the active layer.
		/// </summary>
		public System.Drawing.Color BackColor
		{
			get
			{
				long value = 0;
				int rc;
				System.Drawing.Color color = System.Drawing.Color.Black;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 3, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 3, out value);
					System.Drawing.Color valBackColor = System.Drawing.ColorTranslator.FromOle((int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return valBackColor;
				}
				ErrorHandler.HandleNotateError(3100);
				return color;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 3, System.Drawing.ColorTranslator.ToWin32(value));
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 3, System.Drawing.ColorTranslator.ToWin32(value));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>HatchColor</b> sets or gets the default hatch color of the stamp in the active layer.
		/// </summary>
		public System.Drawing.Color HatchColor
		{
			get
			{
				long value = 0;
				int rc;
				System.Drawing.Color color = System.Drawing.Color.Black;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 39, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 39, out value);
					System.Drawing.Color valHatchColor = System.Drawing.ColorTranslator.FromOle((int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return valHatchColor;
				}
				ErrorHandler.HandleNotateError(3100);
				return color;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 39, System.Drawing.ColorTranslator.ToWin32(value));
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 39, System.Drawing.ColorTranslator.ToWin32(value));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// Sets or gets the pattern for drawing the background rectangle of a rubber stamp. <seealso cref="Drarivan.NotateXpressSdk.BackStyle"/>
		/// </summary>
		public BackStyle BackStyle
		{
			get
			{
				long value = 0;
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 16, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 16, out value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					// If disconnected, the getter returns 0 cast to BackStyle, which is whatever
					// member has the value 0.
					return (BackStyle)((int)value);
				}
				ErrorHandler.HandleNotateError(3100);
				return 0;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 16, (int)value);
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 16, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// Sets or gets the Hatch pattern used in rendering a rubber stamp. <seealso cref="Drarivan.NotateXpressSdk.HatchStyle"/>
		/// </summary>
		public HatchStyle HatchStyle
		{
			get
			{
				long value = 0;
				int rc;
				if (Connected == true)
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 38, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 38, out value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					return (HatchStyle)((int)value);
				}
				ErrorHandler.HandleNotateError(3100);
				return 0;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 38, (int)value);
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 38, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}


		/// <summary>
		/// <b>AutoSize</b> sets or gets the default AutoSize property that determines how a selected rubber stamp is re-sized when new text is inserted into the selected rubber stamp.
		/// </summary>
		public AutoSize AutoSize
		{
			get
			{
				long value = 0;
				int rc;
				if (Connected == true) 
				{
					if (LayerBased == false)
						rc = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4104, 20, out value);
					else
						rc = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4104, 20, out value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
					// AutoSize codes are attribute 20 of tool 4104 and are stored as plain
					// integers.
					return (AutoSize)((int)value);
				}
				ErrorHandler.HandleNotateError(3100);
				return AutoSize.None;
			}


			set
			{
				if (Connected == true)
				{
					int rc;
					if (LayerBased == false)
						rc = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4104, 20, (int)value);
					else
						rc = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4104, 20, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
				}
			}
		}
		// End StampToolbarDefoults Class
	}
}
