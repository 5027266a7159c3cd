/*
 * A freehand annotation element that caches its pen width, pen color, pen style, pen fill style
 * and point list in fields. Once NotateId is nonzero, it mirrors them to the worker. When
 * attached, each getter reads the worker attribute for this LayerId and ElementId and refreshes
 * the field. Each setter stores the field first and then, when attached, writes the worker.
 * SetSpecificElement pushes every cached value onto the element under a worker id given as an
 * argument, so values set while detached are carried over.
 */
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// FreeHandTool Class
	/// </summary>
	public class FreeHandTool: Element
	{
		/// <summary>
		/// Cached pen color, refreshed by every attached PenColor read.
		/// </summary>
		Color lclPenColor;
		/// <summary>
		/// Held as long to match the worker's long attributes; the int PenWidth property narrows
		/// it.
		/// </summary>
		long lclPenWidth = 2;
		PenStyle lclPenStyle = PenStyle.Solid;
		PenFillStyle lclPenFillStyle = PenFillStyle.Opaque;
	
		/// <summary>
		/// Starts empty, so SetSpecificElement and a detached GetPoints work before any SetPoints
		/// call.
		/// </summary>
		Point[] lclPoints = new Point[0];

		/// <summary>
		/// Constructor
		/// </summary>
		public FreeHandTool()
		{
			// Default pen color: full red and blue, no green.
			lclPenColor = Color.FromArgb(255, 0 ,255);	
		}

		/// <summary>
		/// Internal function used to add freehand part to Notate
		/// </summary>
		/// <param name="internalNotateId"></param>
		protected internal override void SetSpecificElement( long internalNotateId )
		{
			// Writes to the worker named by internalNotateId, not NotateId, using the ElementId
			// the element already holds.
			int lclResult = WorkerImports.WrkrPrgSetElementAttributeLong( internalNotateId,
				ElementId,
				(int) ElementAttribute.PenWidth,
				lclPenWidth);
			if ( lclResult != (int) NotateXpressResult.Success )
			{
				ErrorHandler.HandleNotateError( lclResult );
			}
			lclResult = WorkerImports.WrkrPrgSetElementAttributeLong( internalNotateId,
				ElementId,
				(int) ElementAttribute.PenColor,
				ColorTranslator.ToWin32( lclPenColor ) );
			if ( lclResult != (int) NotateXpressResult.Success )
			{
				ErrorHandler.HandleNotateError( lclResult );
			}
			// Width and color go first and style and fill style last. Points are appended in array
			// order with WrkrElementAddPoint. If the handler returns, a failed step is reported
			// and the following steps still run.
			for ( int loop = 0; loop < ( lclPoints ).Length; loop++ )
			{
				lclResult = WorkerImports.WrkrElementAddPoint( internalNotateId, ElementId, lclPoints[ loop ].X, lclPoints[ loop ].Y );
				if ( lclResult != (int) NotateXpressResult.Success )
				{
					ErrorHandler.HandleNotateError( lclResult );
				}
			}
			lclResult = WorkerImports.WrkrPrgSetElementAttributeLong( internalNotateId,
				ElementId,
				(int) ElementAttribute.PenStyle,
				(int) lclPenStyle );
			if ( lclResult != (int) NotateXpressResult.Success )
			{
				ErrorHandler.HandleNotateError( lclResult );
			}
			lclResult = WorkerImports.WrkrPrgSetElementAttributeLong( internalNotateId,
				ElementId,
				(int) ElementAttribute.PenFillStyle,
				(int) lclPenFillStyle );
			if ( lclResult != (int) NotateXpressResult.Success )
			{
				ErrorHandler.HandleNotateError( lclResult );
			}
		}

		#region NotateXpress Properties and Methods

		/// <summary>
		/// Get or Set the freehand width
		/// </summary>
		public int PenWidth 
		{
			get 
			{				
				long lclTmpLWidth;
				// When detached, the cached width is returned; it is 2 unless it has been set.
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenWidth, out lclTmpLWidth);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// This runs even after a failed read whose handler returns, so the cache takes
					// whatever value came back.
					lclPenWidth = lclTmpLWidth;
				}
				return (int) lclPenWidth;
			}
			set 
			{
				lclPenWidth = value;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenWidth, value);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}

		/// <summary>
		/// Get or Set the freehand pen color
		/// </summary>
		public Color PenColor 
		{
			get 
			{				
				if (NotateId != 0) 
				{
                    long lclTmpNumber;
					int lclResult = WorkerImports.WrkrGetObjectAttributeLong(NotateId, 
						LayerId, 
						ElementId, 
						(int) ElementAttribute.PenColor, 
						out lclTmpNumber);
					// Decoded before the result check, so a failed read can still overwrite the
					// cached color.
					lclPenColor = ColorTranslator.FromOle((int) lclTmpNumber);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				return lclPenColor;
			}
			set 
			{

				lclPenColor = value;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrSetObjectAttributeLong(NotateId, 
						LayerId, 
						ElementId, 
						(int) ElementAttribute.PenColor, 
						ColorTranslator.ToWin32(lclPenColor));
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}

		/// <summary>
		/// Get or Set the PenStyle
		/// </summary>
		public PenStyle PenStyle
		{
			get 
			{				
				// Seeded with the cached style; when attached, the worker call overwrites it
				// through the out parameter.
				long lclTmpStyle = (int) lclPenStyle;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenStyle, out lclTmpStyle);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					lclPenStyle = (PenStyle) lclTmpStyle;
				}
				return lclPenStyle;
			}
			set 
			{
				lclPenStyle = value;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenStyle, (int) value);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}

		}
		/// <summary>
		/// Get or Set the PenFillStyle
		/// </summary>
		public PenFillStyle PenFillStyle
		{
			get 
			{				
				long lclTmpStyle = (int) lclPenFillStyle;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenFillStyle, out lclTmpStyle);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					lclPenFillStyle = (PenFillStyle) lclTmpStyle;
				}
				return lclPenFillStyle;
			}
			set 
			{								
				lclPenFillStyle = value;
				if (NotateId != 0) 
				{
					int lclResult = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.PenFillStyle, (int) value);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}

		}

		/// <summary>
		/// GetPoints, used to query the freehand points
		/// </summary>
		public Point[] GetPoints() 
		{
			// One Point struct is reused. SetValue stores a copy each time, so the array entries
			// stay distinct.
			Point lclTmpPoint = new Point(0);
			if (NotateId != 0) 
			{
				long lclCount;
				int lclResult = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int) ElementAttribute.NumPoints, out lclCount);
				if (lclResult != (int) NotateXpressResult.Success) 
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
				// A NumPoints of 0 gives an empty array.
				Point[] lclPoints1 = new Point[lclCount];
				for (int loop = 0; loop < lclCount; loop++) 
				{
					int lclX;
					int lclY;
					lclResult = WorkerImports.WrkrPrgGetItemPoint(NotateId, LayerId, ElementId, loop, out lclX, out lclY);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					lclTmpPoint.X = lclX;
					lclTmpPoint.Y = lclY;
					lclPoints1.SetValue(lclTmpPoint, loop);
				}
				// The fresh array replaces the cache, so a later detached call returns the last
				// list read from the worker.
				lclPoints = lclPoints1;
			}
			// The field itself is returned, not a copy, so changes the caller makes to the array
			// change the cached points.
			return lclPoints;
		}

		/// <summary>
		/// SetPoints, used to set the points of the freehand tool
		/// </summary>
		/// <param name="points"></param>
		public void SetPoints(Point[] points) 
		{
			// Keeps the caller's array reference, so later edits to that array show up in what
			// SetSpecificElement sends.
			lclPoints = points;
			if (NotateId != 0) 
			{
				for (int loop = 0; loop < ( lclPoints ).Length; loop++) 
				{
					// Each point is written by its index rather than appended.
					int lclResult = WorkerImports.WrkrPrgSetItemPoint(NotateId, 
						LayerId, 
						ElementId, 
						loop, 
						lclPoints[loop].X, 
						lclPoints[loop].Y);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}
		#endregion
	}
}
