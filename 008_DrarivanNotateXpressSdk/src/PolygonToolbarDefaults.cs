/*
 * Reads and writes the default pen width, pen colour, fill colour, back style, hatch style and
 * hatch colour of the polygon tool, holding none of them locally. Each accessor checks Connected,
 * then uses LayerBased to choose between the polygon tool attribute stored for LayerId and the
 * engine-wide tool default for the polygon element type. A nonzero status goes to ErrorHandler.
 * When disconnected, error 3100 is reported instead: getters hand back a fixed fallback and
 * setters store nothing.
 */
namespace Drarivan.NotateXpressSdk
{
	using System;
	using System.Drawing;
	using System.Runtime;

	
	public class PolygonToolbarDefaults : BaseToolbarDefaults
	{
		#region PenWidth
		public Int32 PenWidth
		{
			get
			{
				if (Connected)
				{
					Int32 retVal;
					Int64 newPenWidth = 0;
					// LayerBased picks the per-layer tool attribute for this.LayerId; otherwise
					// the global default for LNK_ELE_POLYGON is read.
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, out newPenWidth);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, out newPenWidth);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Narrowed from Int64 to Int32, keeping the low 32 bits.
					return (Int32)newPenWidth;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					// Zero is the width reported when not connected.
					return 0;
				}
			}
			set
			{
				// No field backs these properties, so a value set while disconnected is dropped
				// after the error is reported.
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, value);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
				
			}
		}
		#endregion

		#region PenColor
		public Color PenColor
		{
			get
			{
				Int64 newPenColor = 0;
				// Black is returned when not connected.
				Color temPenColor = Color.Black;
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, out newPenColor);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, out newPenColor);
					}
					
					// Decoded before the status check, so a failing call still produces a colour
					// from the out value.
					temPenColor = ColorTranslator.FromOle((Int32)newPenColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					return temPenColor;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					return temPenColor;
				}

			}
			set
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// Sent as a Win32 COLORREF, for example (0, 255, 255) becomes 0xFFFF00.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(value));
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(value));
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
			}
		}
		#endregion

		#region FillColor
		public Color FillColor
		{
			get
			{
				Int64 newFillColor = 0;
				// Black is also the fill colour fallback when not connected.
				Color temFillColor = Color.Black;
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, out newFillColor);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, out newFillColor);
					}
					
					// As with the pen colour, the value is decoded first and the status checked
					// afterwards.
					temFillColor = ColorTranslator.FromOle((Int32)newFillColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					return temFillColor;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					return temFillColor;
				}
			}
			set
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// The fill colour goes to the layer store or the global default according
						// to LayerBased, encoded with ToWin32.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, ColorTranslator.ToWin32(value));
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, ColorTranslator.ToWin32(value));
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
			}
		}
		#endregion

		#region BackStyle
		public BackStyle BackStyle
		{
			get
			{
				if (Connected)
				{
					Int64 newBackStyle = 0;
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE, out newBackStyle);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE, out newBackStyle);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Unchecked cast: an engine value outside BackStyle comes back as an unnamed
					// enum value.
					return (BackStyle)newBackStyle;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					// The fallback is the enum's zero value.
					return (BackStyle)0;
				}
			}
			set
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// The enum's underlying integer is what the engine receives.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE, (Int32)value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE, (Int32)value);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
			}
		}
		#endregion

		#region HatchStyle
		public HatchStyle HatchStyle
		{
			get
			{
				if (Connected)
				{
					Int64 newHatchStyle = 0;
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, out newHatchStyle);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, out newHatchStyle);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Same unchecked cast as BackStyle, applied to HatchStyle.
					return (HatchStyle)newHatchStyle;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					// The enum's zero value is the fallback when not connected.
					return (HatchStyle)0;
				}
			}
			set
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// The hatch style is written to whichever store LayerBased selects.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, (Int32)value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, (Int32)value);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
			}
		}
		#endregion

		#region HatchColor
		public Color HatchColor
		{
			get
			{
				Int64 newHatchColor = 0;
				// The hatch colour fallback is Black, the same as the other colour getters.
				Color temHatchColor = Color.Black;
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, out newHatchColor);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, out newHatchColor);
					}
					
					// Decoded before the status is examined, like the other colour getters here.
					temHatchColor = ColorTranslator.FromOle((Int32)newHatchColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					return temHatchColor;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					return temHatchColor;
				}
			}
			set
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// The hatch colour is sent as a COLORREF, for example Color.Black becomes
						// 0.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, ColorTranslator.ToWin32(value));
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYGON, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, ColorTranslator.ToWin32(value));
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					// Disconnected: error 3100 is reported and the hatch colour is not kept.
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
				}
			}
		}
		#endregion
	}
}
