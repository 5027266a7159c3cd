/*
 * Wraps one polygon annotation element. Its pen width, pen colour, fill colour, hatch colour, back
 * style, hatch style and vertex list are kept in local fields, and also in the native engine
 * reached through WorkerImports while NotateId is nonzero. While attached, a getter re-reads the
 * engine and refreshes its field; a setter stores into the field first and then pushes to the
 * engine. SetSpecificElement copies every field onto an element under the id it is given, sending
 * the attributes before the points. Every nonzero status from the engine goes to
 * ErrorHandler.HandleNotateError.
 */
namespace Drarivan.NotateXpressSdk
{
	using System;
	using System.Drawing;
	using System.Runtime;

	public class PolygonTool : Element
	{
		/// <summary>
		/// Sends the six cached attributes under the passed-in id rather than NotateId, then
		/// appends the vertices, so values set before attachment reach the new element.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			Int32 retVal;
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, lclPenWidth);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			// All three colours travel as Win32 COLORREF integers; the default pen colour (0, 255,
			// 255) becomes 0xFFFF00.
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(lclPenColor));
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, ColorTranslator.ToWin32(lclFillColor));
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, ColorTranslator.ToWin32(lclHatchColor));
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_BACK_STYLE, (Int32)lclBackStyle);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, (Int32)lclHatchStyle);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			// Vertices are appended in array order; an empty lclPoints leaves the element with no
			// points from this call.
			for(Int32 i=0; i<lclPoints.Length; i++)
			{
				retVal = WorkerImports.WrkrElementAddPoint(internalNotateId, ElementId, lclPoints[i].X, lclPoints[i].Y);
				if (0 != retVal)
				{
					ErrorHandler.HandleNotateError(retVal);
				}
			}
		}

		#region Pen Width
		/// <summary>
		/// Declared long so the getter can hand it to the engine as the out argument; the public
		/// Int32 property truncates to the low 32 bits.
		/// </summary>
		private long lclPenWidth = 2;
		public Int32 PenWidth
		{
			get
			{
				if (NotateId != 0)
				{
					Int32 retVal;
					// Writes the engine's width straight into the cache, so the returned value
					// reflects the engine, not the last value set.
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, out lclPenWidth);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return (Int32)lclPenWidth;
			}
			set
			{
				// Updated even while detached, so SetSpecificElement later pushes this width.
				lclPenWidth = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, value);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}					
			}
		}
		#endregion

		#region PenColor
		private Color lclPenColor;
		public Color PenColor
		{
			get
			{
				if (NotateId != 0)
				{
					Int32 retVal;
					Int64 newPenColor;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, out newPenColor);
					// The cache is replaced before the status is checked, so a failing call still
					// overwrites the cached pen colour.
					lclPenColor = ColorTranslator.FromOle((Int32)newPenColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclPenColor;
			}

			set
			{
				lclPenColor = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(lclPenColor));
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion

		#region FillColor
		private Color lclFillColor;
		public Color FillColor
		{
			get
			{
				if (NotateId != 0)
				{
					Int32 retVal;
					Int64 newFillColor;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, out newFillColor);
					// Same order as the pen colour: decode into the cache, then check the status.
					lclFillColor = ColorTranslator.FromOle((Int32)newFillColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclFillColor;
			}

			set
			{
				// Kept locally in every case; it is also written to the engine when attached, as a
				// COLORREF, so Color.Red goes over as 0x0000FF.
				lclFillColor = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_FILL_COLOR, ColorTranslator.ToWin32(lclFillColor));
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion
				
		#region HatchColor
		private Color lclHatchColor;
		public Color HatchColor
		{
			get
			{
				if (NotateId != 0)
				{
					Int32 retVal;
					Int64 newHatchColor;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, out newHatchColor);
					// FromOle turns the engine's integer back into a Color, replacing the cached
					// hatch colour before the status is checked.
					lclHatchColor = ColorTranslator.FromOle((Int32)newHatchColor);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclHatchColor;
			}

			set
			{
				lclHatchColor = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_HATCH_COLOR, ColorTranslator.ToWin32(lclHatchColor));
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion

		#region BackStyle
		private BackStyle lclBackStyle = BackStyle.Opaque;
		public BackStyle BackStyle
		{
			get
			{
				Int64 newBackStyle;
				// Seeded from the cache so that, detached, the Int64 round-trip returns the stored
				// style unchanged.
				newBackStyle = (Int32)lclBackStyle;
				if (0 != NotateId)
				{
					newBackStyle = (Int32)lclBackStyle;
					Int32 retVal;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE , out newBackStyle);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				// Cast without a range check: an engine value outside BackStyle comes back as an
				// unnamed enum value.
				lclBackStyle = (BackStyle)newBackStyle;
				return lclBackStyle;
			}

			set
			{
				lclBackStyle = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_BACK_STYLE , (Int32)value);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion

		#region HatchStyle
		private HatchStyle lclHatchStyle = HatchStyle.None;
		public HatchStyle HatchStyle
		{
			get
			{
				Int64 newHatchStyle;
				// Same seeding as BackStyle, so a detached object keeps HatchStyle.None or the
				// last value set.
				newHatchStyle = (Int32)lclHatchStyle;
				if (0 != NotateId)
				{
					newHatchStyle = (Int32)lclHatchStyle;
					Int32 retVal;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE , out newHatchStyle);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				lclHatchStyle = (HatchStyle)newHatchStyle;
				return lclHatchStyle;
			}

			set
			{
				lclHatchStyle = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					// The enum's underlying integer is written, matching what SetSpecificElement
					// sends.
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_HATCH_STYLE, (Int32)value);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion

		#region Points
		Point[] lclPoints = new Point[0];
		public Point[] GetPoints()
		{
			if (NotateId != 0)
			{
				Point newPoint = new Point(0);
				Int32 retVal;
				Int64 noPoints;
				// Count first, then each vertex by zero-based index below; a count of 0 gives an
				// empty array.
				retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_NO_POINTS, out noPoints);
				if (0 != retVal)
				{
					ErrorHandler.HandleNotateError(retVal);
				}
				Point[] locations = new Point[noPoints];
				for(Int32 i=0; i < noPoints; i++)
				{
					Int32 pointX, pointY;
					retVal = WorkerImports.WrkrPrgGetItemPoint(NotateId, LayerId, ElementId, i, out pointX, out pointY);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
					// Point is a value type, so SetValue stores a copy and reusing newPoint per
					// index is harmless.
					newPoint.X = pointX; 
					newPoint.Y = pointY;
					locations.SetValue(newPoint, i);
				}
				// The fetched array becomes the cache, which later detached calls return.
				lclPoints = locations;
			}
			return lclPoints;
		}
		public void SetPoints(Point[] points)
		{
			// Keeps the caller's array reference rather than a copy.
			lclPoints = points;
			if (0 != NotateId)
			{
				// Overwrites vertices at existing indexes with WrkrPrgSetItemPoint, unlike the
				// append used in SetSpecificElement.
				for(Int32 i = 0; i < lclPoints.Length; i++)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrPrgSetItemPoint(NotateId, LayerId, ElementId, i, lclPoints[i].X, lclPoints[i].Y);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion

		public PolygonTool() : base()
		{
			// Colour defaults; width 2, opaque back style and no hatch come from field
			// initialisers.
			lclPenColor = Color.FromArgb(0,255,255);
			lclFillColor = Color.Red;
			lclHatchColor = Color.Black;
		}
	}
}
