/*
 * Reads and writes the default pen width, pen colour, pen style and pen fill style of the polyline
 * tool, with no local copy of any value. Each accessor first checks Connected. If LayerBased is
 * set, it addresses the polyline tool attribute stored for LayerId; otherwise it addresses the
 * engine-wide tool default for the polyline element type. When not connected, each accessor
 * reports error 3100 through ErrorHandler, getters return a fallback, and setters leave nothing
 * behind.
 */
namespace Drarivan.NotateXpressSdk
{
	using System;
	using System.Drawing;
	using System.Runtime;

	
	public class PolyLineToolbarDefaults : BaseToolbarDefaults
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
					// The same property reaches two different stores: the per-layer tool attribute
					// keyed by this.LayerId, or the global default for LNK_ELE_POLYLINE.
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, out newPenWidth);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, out newPenWidth);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// The Int64 result is narrowed to Int32, keeping its low 32 bits.
					return (Int32)newPenWidth;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					// Zero is the width returned when not connected.
					return 0;
				}
			}
			set
			{
				// Nothing is cached in this class, so a value set while disconnected is lost once
				// the error has been reported.
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, value);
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
				// Black is the colour returned when not connected.
				Color temPenColor = Color.Black;
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, out newPenColor);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, out newPenColor);
					}
					
					// Decoded before the status check, so even a failed call yields a colour built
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
						// The colour goes over as a Win32 COLORREF, for example (0, 0, 255)
						// becomes 0xFF0000, since blue sits in the third byte.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(value));
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(value));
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

		#region PenStyle
		public PenStyle PenStyle 
		{
			get 
			{
				if (Connected)
				{
					Int64 newPenStyle = 0;

					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE , out newPenStyle);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE , out newPenStyle);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Cast without a range check; an engine value outside PenStyle comes back as
					// an unnamed enum value.
					return (PenStyle)newPenStyle;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					// The fallback is the enum's zero value.
					return (PenStyle)0;
				}
			}
			set 
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE , (Int32)value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE , (Int32)value);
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

		#region PenFillStyle
		public PenFillStyle PenFillStyle 
		{
			get 
			{
				if (Connected)
				{
					Int64 newPenFillStyle = 0;
					Int32 retVal;
					if(LayerBased)
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE, out newPenFillStyle);
					}
					else
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE, out newPenFillStyle);
					}
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Same unchecked cast as PenStyle, applied to the fill style.
					return (PenFillStyle)newPenFillStyle;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100); //returns ERR_NOT_CONNECTED
					return (PenFillStyle)0;
				}
			}
			set 
			{
				if (Connected)
				{
					Int32 retVal;
					if(LayerBased)
					{
						// As in the other setters, the enum's underlying integer is sent, to the
						// layer store or the global default depending on LayerBased.
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId, this.LayerId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE , (Int32)value);
					}
					else
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (Int32)ElementType.LNK_ELE_POLYLINE, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE, (Int32)value);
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
	}
}
