/*
 * Wraps one polyline annotation element. Its pen width, pen colour, pen style, pen fill style and
 * point list are kept in local fields, and also in the native engine reached through WorkerImports
 * while NotateId is nonzero. While attached, getters re-read the native value and refresh the
 * field; setters always update the field first and then push to the engine. SetSpecificElement
 * copies the fields onto an element under an id it is handed. Every nonzero status from a native
 * call goes to ErrorHandler.HandleNotateError.
 */
namespace Drarivan.NotateXpressSdk
{
	using System;
	using System.Drawing;
	using System.Runtime;

	public class PolyLineTool : Element
	{
		/// <summary>
		/// Pushes the cached field values onto element ElementId under the id passed in, not
		/// NotateId, so whatever was set on this object beforehand reaches the engine. Width,
		/// colour, points, style and fill style are sent in that order, and each status is checked
		/// on its own.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId) 
		{
			int retVal;
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong (internalNotateId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_WIDTH, lclPenWidth);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			// ToWin32 packs red into the low byte, so the default colour (255, 32, 128) goes over
			// as 0x8020FF.
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId,  (Int32)ToolAttrib.LNK_ATT_PEN_COLOR, ColorTranslator.ToWin32(lclPenColor));
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			// Points are appended with WrkrElementAddPoint in array order; an empty lclPoints adds
			// nothing.
			for(Int32 i=0; i<lclPoints.Length; i++)
			{
				retVal = WorkerImports.WrkrElementAddPoint(internalNotateId, ElementId, lclPoints[i].X, lclPoints[i].Y);
				if (0 != retVal)
				{
					ErrorHandler.HandleNotateError(retVal);
				}
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE, (Int32)lclPenStyle);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE, (Int32)lclPenFillStyle);
			if (0 != retVal)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
		}
		#region Pen Width
		
		/// <summary>
		/// Kept as long because the getter passes this field directly as the out argument; the
		/// Int32 property casts it back, keeping the low 32 bits.
		/// </summary>
		private long lclPenWidth = 2;
		public Int32 PenWidth
		{
			get
			{
				if (NotateId != 0)
				{
					Int32 retVal;
					// Writes the engine's width straight into the cache, so the getter returns
					// what the engine holds, not the last value set here.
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
				// Stored before the attach check, so a width set while detached is kept for
				// SetSpecificElement.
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
					// The decoded colour replaces the cache before the status is checked, so the
					// cache takes whatever the call produced even when it reports an error.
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
		#region PenStyle
		private PenStyle lclPenStyle = PenStyle.Solid;
		public PenStyle PenStyle 
		{
			get 
			{
				Int32 retVal;
				Int64 newPenStyle;
				// Seeding from the cache means a detached object round-trips its own style through
				// Int64 and back unchanged.
				newPenStyle = (Int32)lclPenStyle;
				if (NotateId != 0)
				{
					newPenStyle = (Int32)lclPenStyle;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE, out newPenStyle);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				// The engine's integer is cast without a range check, so a value outside PenStyle
				// comes back as an unnamed enum value.
				lclPenStyle = (PenStyle)newPenStyle;
				return lclPenStyle;
			}

			set 
			{
				lclPenStyle = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_STYLE, (Int32)value);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		#endregion
		#region PenFillStyle
		private PenFillStyle lclPenFillStyle = PenFillStyle.Opaque;
		public PenFillStyle PenFillStyle 
		{
			get 
			{
				Int32 retVal;
				Int64 newPenFillStyle;
				newPenFillStyle = (Int32)lclPenFillStyle;
				if (NotateId != 0)
				{
					newPenFillStyle = (Int32)lclPenFillStyle;
					retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE , out newPenFillStyle);
					if (0 != retVal)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				// Same round-trip as PenStyle: detached keeps the cache, attached replaces it with
				// the engine's value.
				lclPenFillStyle = (PenFillStyle)newPenFillStyle;
				return lclPenFillStyle;
			}

			set 
			{
				lclPenFillStyle = value;
				if (0 != NotateId)
				{
					Int32 retVal;
					retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (Int32)ToolAttrib.LNK_ATT_PEN_FILL_STYLE, (Int32)value);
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
				// Asks for the point count first, then fetches each point by zero-based index
				// below; a count of 0 yields an empty array.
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
					// Point is a value type, so SetValue stores a boxed copy and reusing newPoint
					// for every index leaves earlier slots intact.
					newPoint.X = pointX; 
					newPoint.Y = pointY;
					locations.SetValue(newPoint, i);
				}
				// The fetched array replaces the cache, so later calls made while detached return
				// this snapshot.
				lclPoints = locations;
			}
			return lclPoints;
		}
		public void SetPoints(Point[] points)
		{
			// The caller's array reference is kept as is, not copied.
			lclPoints = points;
			if (0 != NotateId)
			{
				// Each point is written over its existing index with WrkrPrgSetItemPoint, whereas
				// SetSpecificElement appends points.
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

		public PolyLineTool() : base()
		{
			// Only the pen colour is set here; width 2, solid style and opaque fill come from the
			// field initialisers.
			lclPenColor = Color.FromArgb(255, 32, 128);
		}
	}
}
