/*
 * Exposes the ellipse tool's default pen width, pen color, fill color, back style, hatch style and
 * hatch color, all held by the worker. Every property needs Connected to be true, and every call
 * passes ToolType.Ellipse. LayerBased chooses between the tool-wide default call and the per-layer
 * call keyed by LayerId. Colors cross as Win32 integers through ColorTranslator, and enumerations
 * cross as their integer values. A non-success result code, or a missing worker, goes to
 * ErrorHandler.HandleNotateError.
 */
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Uses Connected, LayerBased, NotateId and LayerId from BaseToolbarDefaults. Nothing is cached
	/// here, so every get or set is one worker call.
	/// </summary>
	public class EllipseToolbarDefaults : BaseToolbarDefaults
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
					// LayerBased is checked again on every access. If it is flipped between a
					// write and a read, the read comes from the other store.
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenWidth, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenWidth, out lclValue);
					}

					// The result is checked only after the call. If HandleNotateError returns,
					// whatever the worker left in lclValue is still returned.
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// The worker hands back a 64-bit long, and this cast keeps only its low 32
					// bits.
					return (int) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Reached only when no worker is attached and the error handler returned.
				return 0;
			}
			set
			{				
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// value is passed as is, with no range check here, so a zero or negative
						// width goes straight to the worker.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenWidth, value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenWidth, value);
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
				// Black is returned only on the no-worker path, after the error has been reported.
				Color lclTmpColor = Color.Black;
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenColor, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationPenColor, out lclValue);
					}
					// The value is decoded before the result check. On a failed read whose handler
					// returns, the color comes from whatever lclValue holds.
					Color lclReturnColor = ColorTranslator.FromOle((int) lclValue);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					return lclReturnColor;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Fallback color when no worker is attached.
				return lclTmpColor;
			}
			set
			{
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// ToWin32 packs the color as 0x00BBGGRR and drops alpha. For example,
						// Color.Red becomes 255, and FromOle(255) reads it back as red. A
						// semi-transparent color therefore reads back opaque.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 
							(int) ToolType.Ellipse, 
							(int) ToolAttribute.AnnotationPenColor, 
							ColorTranslator.ToWin32(value));
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 
							(int) ToolType.Ellipse, 
							(int) ToolAttribute.AnnotationPenColor, 
							ColorTranslator.ToWin32(value));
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
		/// FillColor: used to set and get the Fill Color
		/// </summary>
		public Color FillColor 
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
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationFillColor, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationFillColor, out lclValue);
					}
					// As in PenColor, the decode happens before the result check.
					Color lclReturnColor = ColorTranslator.FromOle((int) lclValue);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					return lclReturnColor;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				return lclTmpColor;
			}
			set
			{
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// Same Win32 packing as PenColor, so the alpha of the fill color is lost.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationFillColor, ColorTranslator.ToWin32(value));
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationFillColor, ColorTranslator.ToWin32(value));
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
		/// Get or Set the Back Style
		/// </summary>
		/// <example>
		/// <code lang="C#">
		///	 EllipseToolbarDefaults lclEllipseToolbarDefaults =
		///			(EllipseToolbarDefaults)notateXpress1.ToolbarDefaults[ToolbarToolTypes.NX_TOOLBAR_ELLIPSE];
		///          lclEllipseToolbarDefaults.LayerBased = true;
		///   lclEllipseToolbarDefaults.BackStyle = BackStyle.Transparent;
		///   lclEllipseToolbarDefaults.PenColor = Color.Red;
		///   lclEllipseToolbarDefaults.FillColor = Color.Green;
		///
		///   lclEllipseToolbarDefaults.PenWidth = 10;
		///   lclEllipseToolbarDefaults.HatchColor = Color.Red;
		///   lclEllipseToolbarDefaults.HatchStyle = HatchStyle.DiagonalCross;
		///         
		///   notateXpress1.Layers[1].Tools.SelectedTool = ToolbarToolTypes.NX_TOOLBAR_ELLIPSE;
		/// </code>
		/// </example>
		public BackStyle BackStyle 
		{
			get 
			{
				long lclValue = 0;
				if (Connected) 
				{
					int lclResult;					
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationBackStyle, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationBackStyle, out lclValue);
					}
				
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// The long is cast straight to BackStyle, with no check that it names a
					// defined member.
					return (BackStyle) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// The literal 0 converts implicitly to an enum, so this returns (BackStyle)0.
				return 0;
			}
			set 
			{				
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// The enum is sent as its underlying integer.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationBackStyle, (int) value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationBackStyle, (int) value);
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
		/// HatchStyle: used to set and get the Hatch Style
		/// </summary>
		public HatchStyle HatchStyle 
		{
			get 
			{
				long lclValue = 0;
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// The worker attribute used for HatchStyle is AnnotationHatchPattern.
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchPattern, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchPattern, out lclValue);
					}

					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					// Unchecked cast, so a worker value with no matching member comes back as an
					// unnamed HatchStyle.
					return (HatchStyle) lclValue;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				// Returns (HatchStyle)0 when no worker is attached.
				return 0;
			}
			set 
			{				
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchPattern, (int) value);
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchPattern, (int) value);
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
		/// HatchColor: used to set and get the Hatch Color
		/// </summary>
		public Color HatchColor 
		{
			get 
			{
				long lclValue = 0;
				Color lclTmpColor = Color.Black;
				if (Connected) 
				{
					int lclResult;

					if(!LayerBased)
					{
						lclResult = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchColor, out lclValue);
					}
					else
					{
						lclResult = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchColor, out lclValue);
					}
					// Decoded before the result check, as in the other color getters.
					Color lclReturnColor = ColorTranslator.FromOle((int) lclValue);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					return lclReturnColor;
				}
				ErrorHandler.HandleNotateError((int) NotateXpressResult.Error_NoWorkerAttached);
				return lclTmpColor;
			}
			set
			{
				if (Connected) 
				{
					int lclResult;
					if (!LayerBased)
					{
						// ToWin32 drops alpha, as in PenColor.
						lclResult = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchColor, ColorTranslator.ToWin32(value));
					}
					else
					{
						lclResult = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int) ToolType.Ellipse, (int) ToolAttribute.AnnotationHatchColor, ColorTranslator.ToWin32(value));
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
