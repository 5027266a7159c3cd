/*
 * Stores a freehand line's pen settings and points in local fields and mirrors them to the native
 * annotation engine once the element has a nonzero NotateId. While NotateId is 0, setters only
 * update the fields, and getters return them unchanged. SetSpecificElement later sends every
 * cached value in one pass, using the id it is handed. Once the element is attached, each getter
 * reads the native value back into its field, and each setter writes both the field and the native
 * attribute. The fields therefore act as a cache that keeps the last known values.
 */
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// The element for drawing freehand lines
	/// </summary>
	public class LineTool : Element
	{
		/// <summary>
		/// Kept as a long so the PenWidth getter can pass this field directly as the out argument
		/// of WrkrGetObjectAttributeLong; it starts at 2 until set or read back.
		/// </summary>
		private long lclPenWidth = 2;
		private System.Drawing.Color lclPenColor;
		/// <summary>
		/// Starts as an empty array rather than null, so SetSpecificElement's point loop and
		/// GetPoints on a detached element work with zero points.
		/// </summary>
		private Point[] lclPoints = new Point[0];
		private PenStyle lclPenStyle = PenStyle.Solid;
		private PenFillStyle lclPenFillStyle = PenFillStyle.Opaque;
		/// <summary>
		/// No initializer, so both end styles start at the enum's zero value.
		/// </summary>
		private EndPointStyle lclEndPointStyle;
		private EndPointStyle lclBeginPointStyle;
		/// <summary>
		/// Constructor
		/// </summary>
		public LineTool()
		{
			lclPenColor = Color.Blue;
		}

		
		/// <summary>
		/// Internal function called from Base_Element.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			// Takes the notate id as a parameter instead of reading this.NotateId, so it can build
			// the native element from the cached fields before the element's own id is set.
			int result, i;
			
			result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, this.ElementId,Defs.NAAT_PEN_WIDTH, lclPenWidth);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			// Colours go to the engine as Win32 COLORREF integers laid out 0x00BBGGRR, so the
			// default Color.Blue is sent as 0x00FF0000.
			result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, this.ElementId,Defs.NAAT_PEN_COLOR, System.Drawing.ColorTranslator.ToWin32(lclPenColor));
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}

			// Points are appended in array order, one call each; a three-point array issues three
			// WrkrElementAddPoint calls for indices 0, 1 and 2, and an empty array issues none.
			for (i = 0; i < lclPoints.Length; i++)
			{
				int result2 = WorkerImports.WrkrElementAddPoint(internalNotateId,this.ElementId,lclPoints[i].X, lclPoints[i].Y);
				if (result2 != 0)
				{
					ErrorHandler.HandleNotateError(result2);
				}
			}
			// Line type, fill type and both end styles are sent as their integer enum values after
			// the points.
			int result3 = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, Defs.NAAT_LINETYPE, (int)lclPenStyle);
			if (result3 != 0)
			{
				ErrorHandler.HandleNotateError(result3);
			}

			int result4 = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, Defs.NAAT_FILLTYPE, (int)lclPenFillStyle);
			if (result4 != 0)
			{
				ErrorHandler.HandleNotateError(result4);
			}

			int result5 = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, Defs.NAAT_T_ENDTYPE, (int)lclEndPointStyle);
			if (result5 != 0)
			{
				ErrorHandler.HandleNotateError(result5);
			}

			int result6 = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, Defs.NAAT_T_BEGINTYPE, (int)lclBeginPointStyle);
			if (result6 != 0)
			{
				ErrorHandler.HandleNotateError(result6);
			}

		}

		/// <summary>
		/// The width of the pen drawn.
		/// </summary>
		public int PenWidth
		{
			get
			{
				if (this.NotateId != 0)
				{
					// Reads straight into the cached field, so a later read after detaching
					// returns the last width seen from the engine.
					int result = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, LayerId, ElementId, Defs.NAAT_PEN_WIDTH, out this.lclPenWidth);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				// The stored long is narrowed to int for the public property type.
				return (int)this.lclPenWidth;
			}
			set
			{
				// Cached first so the width is kept while detached and sent later by
				// SetSpecificElement.
				this.lclPenWidth = value;	
				if (this.NotateId != 0)
				{
					int result = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, LayerId, ElementId, Defs.NAAT_PEN_WIDTH, value);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}

		/// <summary>
		/// The color of the line drawn.
		/// </summary>
		public System.Drawing.Color PenColor
		{
			get
			{
				if (this.NotateId != 0)
				{
					long rgb;
					int result;
					result = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, this.LayerId, this.ElementId,Defs.NAAT_PEN_COLOR,out rgb);
					// FromOle is the inverse of the ToWin32 call used by the setter, turning the
					// engine's COLORREF back into a Color.
					lclPenColor = System.Drawing.ColorTranslator.FromOle((int)rgb);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				return lclPenColor;
			}
			set
			{
				this.lclPenColor = value;
			
				if (this.NotateId != 0)
				{
					int result;
					// The cached colour, not the raw value, is converted, so both copies hold the
					// same colour.
					result = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, this.LayerId, this.ElementId,Defs.NAAT_PEN_COLOR,System.Drawing.ColorTranslator.ToWin32(lclPenColor));
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}

		/// <summary>
		/// Decides what type of line will be drawn. Solid,Dash,DashDot or DashDotDot
		/// </summary>
		public PenStyle PenStyle
		{
			get
			{
				if (NotateId != 0)
				{
					long lclval= (long)(int)lclPenStyle;
					int result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, this.LayerId, ElementId, Defs.NAAT_LINETYPE, out lclval);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// The engine's line type replaces the cached style, so a later read while
					// detached returns it.
					lclPenStyle = (PenStyle)(int)lclval;
				}
				return lclPenStyle;
			}
			set
			{
				lclPenStyle = value;
				if (NotateId != 0)
				{
					int result = WorkerImports.WrkrSetObjectAttributeLong(NotateId,LayerId,ElementId,Defs.NAAT_LINETYPE,(int)value);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}

		/// <summary>
		/// This decides if the pen draws a transparent or opaque mark.
		/// </summary>
		public PenFillStyle PenFillStyle
		{
			get
			{
				if (NotateId != 0)
				{
					long lclval = (long)(int)lclPenFillStyle;
					int result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, this.LayerId, ElementId, Defs.NAAT_FILLTYPE, out lclval);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					lclPenFillStyle = (PenFillStyle)(int)lclval;
				}
				return lclPenFillStyle;
			}
			set
			{
				// Stored locally first; the native write happens only once the element is
				// attached.
				lclPenFillStyle = value;
				if (NotateId != 0)
				{
					int result = WorkerImports.WrkrSetObjectAttributeLong(NotateId,LayerId,ElementId, Defs.NAAT_FILLTYPE, (int)value);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}


		/// <summary>
		/// What kind of beginning selection handle will be drawn.  It can be
		/// an arrow, dot, or no end point at all.
		/// </summary>
		public EndPointStyle BeginPointStyle
		{
			get
			{
				if (NotateId != 0)
				{
					long lclval = (long)(int)lclPenFillStyle;
					int result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, this.LayerId, ElementId, Defs.NAAT_T_BEGINTYPE, out lclval);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// The value read for NAAT_T_BEGINTYPE replaces the cached begin style.
					lclBeginPointStyle = (EndPointStyle)(int)lclval;
				}
				return lclBeginPointStyle;
			}
			set
			{
				lclBeginPointStyle = value;
				if (NotateId != 0)
				{
					int result = WorkerImports.WrkrSetObjectAttributeLong(NotateId,LayerId,ElementId, Defs.NAAT_T_BEGINTYPE, (int)value);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}

		/// <summary>
		/// What kind of ending selection handle will be drawn.  It can be
		/// an arrow, dot, or no end point at all.
		/// </summary>
		public EndPointStyle EndPointStyle
		{
			get
			{
				if (NotateId != 0)
				{
					long lclval = (long)(int)lclPenFillStyle;
					int result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, this.LayerId, ElementId, Defs.NAAT_T_ENDTYPE, out lclval);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// The value read for NAAT_T_ENDTYPE replaces the cached end style.
					lclEndPointStyle = (EndPointStyle)(int)lclval;
				}
				return lclEndPointStyle;
			}
			set
			{
				lclEndPointStyle = value;
				if (NotateId != 0)
				{
					int result = WorkerImports.WrkrSetObjectAttributeLong(NotateId,LayerId,ElementId, Defs.NAAT_T_ENDTYPE, (int)value);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}

		/// <summary>
		/// Returns the offset points for this element.
		/// </summary>
		/// <returns>An array of points.</returns>
		public Point[] GetPoints()
		{
			int i;
			if (this.NotateId != 0)
			{
				// One Point struct is reused for every index; SetValue boxes and stores a copy, so
				// each array slot keeps its own coordinates.
				Point tempPoint = new Point(0);
				long lclCount;
				
				int result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, Defs.NAAT_POINTCOUNT, out lclCount);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				// Sized from the engine's point count; a count of 0 yields an empty array and the
				// loop does not run.
				Point[] tempPoints = new Point[lclCount];
				for (i = 0; i < lclCount; i++)
				{
					int x;
					int y;
					// Points are fetched one index at a time, from 0 up to count minus 1.
					int result2 = WorkerImports.WrkrPrgGetItemPoint(NotateId, LayerId, ElementId, i, out x, out y);
					if (result2 != 0)
					{
						ErrorHandler.HandleNotateError(result2);
					}
					tempPoint.X = x;
					tempPoint.Y = y;			
					tempPoints.SetValue(tempPoint,i);
				}
				
				// The cache is replaced with the points just read, so detached reads later return
				// them.
				lclPoints = tempPoints;
			}
			return lclPoints;
		}

		/// <summary>
		/// Sets the point location of the element.
		/// </summary>
		/// <param name="points">The array of length 1 or greater.</param>
		public void SetPoints(Point [] points)
		{
			// The caller's array is kept by reference, not copied, so later edits to it change
			// what SetSpecificElement sends.
			lclPoints = points;
			if (this.NotateId != 0)
			{
				int i;
				// Each point is written at its index with WrkrPrgSetItemPoint; this loop makes no
				// call for indices past points.Length - 1.
				for (i = 0; i < lclPoints.Length; i++)
				{
					int result = WorkerImports.WrkrPrgSetItemPoint(this.NotateId, LayerId, ElementId, i, lclPoints[i].X, lclPoints[i].Y);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
			}
		}
	}
}
