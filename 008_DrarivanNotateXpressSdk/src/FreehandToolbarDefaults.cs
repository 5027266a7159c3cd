/*
 * Exposes the freehand tool's default pen width, pen color, pen style and pen fill style, held by
 * the worker. Each property follows the same scheme as EllipseToolbarDefaults. Connected must be
 * true, LayerBased picks the tool-wide default call or the per-layer call keyed by LayerId, and
 * ToolType.Freehand selects the tool. Colors travel as Win32 integers through ColorTranslator, and
 * enumerations as their integer values. Failures and a missing worker go to
 * ErrorHandler.HandleNotateError, and a getter still returns a value if that handler returns.
 */
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Relies on Connected, LayerBased, NotateId and LayerId from BaseToolbarDefaults, and keeps no
	/// cache of its own.
	/// </summary>
	public class FreehandToolbarDefaults : BaseToolbarDefaults
	{
		#region NotateXpress Properties and Methods

		/// <summary>
		/// PenWidth: used to set and get the Pen Width
		/// </summary>
		public int PenWidth 
		{
			get 
			{
				long lclValue = 0;
				if (Connected) 
				{
					int lclResult;
					// LayerBased is read on each access, so the store used can change between
					// calls.
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenWidth, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenWidth, out lclValue);
					}

					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// Narrows the worker's 64-bit value to int; if the failure handler returned,
					// this is whatever lclValue holds.
					return (int) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Returned only when no worker is attached and the handler returned.
				return 0;
			}
			set
			{				
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// No range check is made here; the width goes to the worker unchanged.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenWidth, value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenWidth, value);
					}
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				else 
				{
					ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				}
			}
		}

		/// <summary>
		/// PenColor: used to set and get the Pen Color
		/// </summary>
		public Color PenColor 
		{
			get 
			{
				long lclValue = 0;
				Color lclTmpColor = Color.Black;
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenColor, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenColor, out lclValue);
					}
					// Decoded before the result check, so a failed read still yields a color built
					// from lclValue.
					Color lclReturnColor = ColorTranslator.FromOle((int) lclValue);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					return lclReturnColor;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Fallback color for the no-worker path.
				return lclTmpColor;
			}
			set
			{
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// ToWin32 packs 0x00BBGGRR and drops alpha, so the color reads back
						// opaque.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenColor, ColorTranslator.ToWin32(value));
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenColor, ColorTranslator.ToWin32(value));
					}
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				else 
				{
					ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				}
			}
		}

	
		/// <summary>
		/// Gets or sets the PenStyle
		/// </summary>
		public PenStyle PenStyle
		{
			get 
			{
				long lclValue = 0;
				if (Connected) 
				{
					int lclResult;
					if(!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId,(int)ToolType.Freehand,(int)ToolAttribute.AnnotationPenStyle, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenStyle, out lclValue);
					}
				
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// Unchecked cast, so a worker value with no matching member comes back as an
					// unnamed PenStyle.
					return (PenStyle) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// The literal 0 converts implicitly, giving (PenStyle)0.
				return 0;
			}
			set 
			{				
				if (Connected) 
				{
					int lclResult;
					if(!LayerBased)
					{
						// The enum is sent as its underlying integer.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenStyle, (int) value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenStyle, (int) value);
					}
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				else 
				{
					ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				}
			}

		}

		/// <summary>
		/// Gets or Sets the PenFillStyle
		/// </summary>
		public PenFillStyle PenFillStyle
		{
			get 
			{
				long lclValue = 0;
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenFillStyle, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenFillStyle, out lclValue);
					}
				
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// Unchecked cast, as in PenStyle.
					return (PenFillStyle) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Returns (PenFillStyle)0 when no worker is attached.
				return 0;
			}
			set 
			{				
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenFillStyle, (int) value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Freehand, (int) ToolAttribute.AnnotationPenFillStyle, (int) value);
					}
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				else 
				{
					ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				}
			}

		}
		#endregion
	}
}
