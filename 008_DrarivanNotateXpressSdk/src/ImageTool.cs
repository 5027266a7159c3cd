/*
 * Holds the settings of an image annotation element (pen width, DIB handle, four colors, back
 * style, hatch style and auto-size) in local fields and mirrors them to the native worker by
 * attribute number. While NotateId is 0, each property only reads and writes its field. Once
 * NotateId is nonzero, getters fetch the worker's value and store it back into the field, and
 * setters update the field and then write through. SetSpecificElement pushes every cached field to
 * the worker in one pass, so values set before the element was attached are not lost. Any nonzero
 * worker return code goes to ErrorHandler.HandleNotateError.
 */
using System;
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	///  Adds the binary contents of a graphic file to the annotation layer.  
	/// </summary>
	public class ImageTool : Element
	{
		/// <summary>
		/// Defaults to 1 and is kept as a long because the PenWidth getter passes this field
		/// straight to the worker as the out argument for attribute 5.
		/// </summary>
		private long lclPenWidth = 1;
		/// <summary>
		/// Zero until a handle is set or read; it is exchanged with the worker as attribute 17 by
		/// casting to and from long.
		/// </summary>
		private IntPtr lclDibHandle = (System.IntPtr)0;
		private Color lclPenColor;
		private Color lclFillColor;
		private Color lclTransparentColor;
		private Color lclHatchColor;
		private BackStyle lclBackStyle = Drarivan.NotateXpressSdk.BackStyle.Opaque;
		private HatchStyle lclHatchStyle = Drarivan.NotateXpressSdk.HatchStyle.None;
		/// <summary>
		/// Not initialized, so it starts as (AutoSize)0 until it is set or read from an attached
		/// element.
		/// </summary>
		private AutoSize lclAutoSize;

		/// <summary>
		///  Internal use only  
		/// </summary>
		public ImageTool()
		{
			// These are the default colors used until they are changed or read from an attached
			// element: blue pen, green fill, white transparent and black hatch.
			lclPenColor = Color.Blue;
			lclFillColor = Color.Green;
			lclTransparentColor = Color.White;
			lclHatchColor = Color.Black;
		}
		
		/// <summary>
		///  Internal use only  
		/// </summary>
		/// <param name="internalNotateId"></param>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			// Sends each cached field to the worker for this ElementId under the given notate id,
			// using the same attribute numbers the properties use: 5 pen width, 17 DIB, 1 pen
			// color, 4 fill, 15 transparent, 39 hatch color, 16 back style, 38 hatch style and 20
			// auto-size. Each call is checked on its own, so if HandleNotateError returns, the
			// later attributes are still sent.
			int ret;
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 5, lclPenWidth);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 17, (long)lclDibHandle);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			// ToWin32 packs the color as 0x00BBGGRR, so Color.Blue becomes 0xFF0000 (16711680),
			// and the getters turn it back with FromOle.
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 1, ColorTranslator.ToWin32(lclPenColor));
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 4, ColorTranslator.ToWin32(lclFillColor));
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 15, ColorTranslator.ToWin32(lclTransparentColor));
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 39, ColorTranslator.ToWin32(lclHatchColor));
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 16, (long)lclBackStyle);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 38, (long)lclHatchStyle);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 20, (long)lclAutoSize);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
		}

		/// <summary>
		/// Read and Set the thickness of the outline of the element.
		/// </summary>
		public int PenWidth
		{
			get
			{
				// With no NotateId the getter skips the worker and returns the cached width;
				// otherwise the out argument overwrites lclPenWidth before the cast to int.
				if (NotateId != 0)
				{
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 5, out lclPenWidth);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				return (int)lclPenWidth;
			}
			set
			{
				// The field is updated even when the element is not attached, so
				// SetSpecificElement can send the value later.
				lclPenWidth = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 5, value);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}
		
		/// <summary>
		///  Read and Set the windows DIB handle to the image.  
		/// </summary>
		public IntPtr DibHandle
		{
			get
			{
				long lclhdib = 0;
              
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 17, out lclhdib);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
					// Converting the long to IntPtr throws OverflowException in a 32-bit process
					// if the value is outside the int range.
					lclDibHandle = (System.IntPtr)lclhdib;
				}
				return lclDibHandle;
			}
			set
			{
				lclDibHandle = value;

				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 17, (long)lclDibHandle);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}

		/// <summary>
		/// Read and Set the pen color of the element line segments.
		/// </summary>
		public Color PenColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lclPColor;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 1, out lclPColor);
					
					// FromOle reads the worker's COLORREF back, so 16711680 (0xFF0000) gives an
					// opaque blue; any alpha on the color passed to the setter is not kept through
					// the round trip.
					lclPenColor = ColorTranslator.FromOle((int)lclPColor);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				return lclPenColor;
			}
			set
			{
				lclPenColor = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 1, ColorTranslator.ToWin32(lclPenColor));
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}

		/// <summary>
		/// Read and Set the fill color of the element interior.
		/// </summary>
		public Color FillColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lclFColor;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 4, out lclFColor);
					
					lclFillColor = ColorTranslator.FromOle((int)lclFColor);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				return lclFillColor;
			}
			set
			{
				lclFillColor = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 4, ColorTranslator.ToWin32(lclFillColor));
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}

		/// <summary>
		/// Read and Set the transparent color of the element interior.
		/// </summary>
		public Color TransparentColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lclTColor;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 15, out lclTColor);
					
					lclTransparentColor = ColorTranslator.FromOle((int)lclTColor);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				return lclTransparentColor;
			}
			set
			{
				lclTransparentColor = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 15, ColorTranslator.ToWin32(lclTransparentColor));
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}

		/// <summary>
		/// Read and Set the hatch color of the element interior.
		/// </summary>
		public Color HatchColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lclHColor;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 39, out lclHColor);
					
					lclHatchColor = ColorTranslator.FromOle((int)lclHColor);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				return lclHatchColor;
			}
			set
			{
				lclHatchColor = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 39, ColorTranslator.ToWin32(lclHatchColor));
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}

		/// <summary>
		/// Read and Set the background style of the element interior.
		/// </summary>
		public BackStyle BackStyle
		{
			get
			{
				// The cached style seeds the long, so an unattached element returns its field
				// unchanged, and when attached the out argument replaces it. The cast back to
				// BackStyle does no range check, so a number with no matching member is returned
				// as is.
				long lclBStyle = (int)lclBackStyle;
				if (NotateId != 0)
				{
					lclBStyle = (int)lclBackStyle;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 16, out lclBStyle);
					
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				lclBackStyle = (BackStyle)(int)lclBStyle;
				return lclBackStyle;
			}
			set
			{
				lclBackStyle = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 16, (int)value);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}
		
		/// <summary>
		/// Read and Set the hatch style of the element interior.
		/// </summary>
		public HatchStyle HatchStyle
		{
			get
			{
				// Follows the same pattern as BackStyle: the cached value when unattached, worker
				// attribute 38 otherwise, cast to HatchStyle without a range check.
				long lclHStyle = (int)lclHatchStyle;
				if (NotateId != 0)
				{
					lclHStyle = (int)lclHatchStyle;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 38, out lclHStyle);
					
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				lclHatchStyle = (HatchStyle)(int)lclHStyle;
				return lclHatchStyle;
			}
			set
			{
				lclHatchStyle = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 38, (int)value);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}
		
		/// <summary>
		/// Read and Set the auto-sizing state of the element interior.
		/// </summary>
		public AutoSize AutoSize
		{
			get
			{
				// Auto-size follows the same pattern with attribute 20; before any set or read,
				// the cached value is (AutoSize)0.
				long lclASize = (int)lclAutoSize;
				if (NotateId != 0)
				{
					lclASize = (int)lclAutoSize;
                    int ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 20, out lclASize);
					
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				lclAutoSize = (AutoSize)(int)lclASize;
				return lclAutoSize;
			}
			set
			{
				// Caching the value first means a value set before attachment is still sent by
				// SetSpecificElement under attribute 20.
				lclAutoSize = value;
				if (NotateId != 0)
				{
					int ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 20, (int)value);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
			}
		}
	}
}
