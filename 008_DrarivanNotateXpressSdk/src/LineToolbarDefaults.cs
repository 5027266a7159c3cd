/*
 * Exposes the line tool's creation defaults as properties that read and write native tool
 * attributes on every access instead of keeping values in fields. Each accessor first checks
 * Connected. When connected, LayerBased selects between the annotation-wide calls
 * WrkrGetToolDefaultAttribute/WrkrSetToolDefaultAttribute and the per-layer calls
 * WrkrGetToolAttributeLong/WrkrSetToolAttributeLong keyed by LayerId, always passing the line tool
 * type. When not connected, every getter and setter passes ErrorLayerRemoved to HandleNotateError,
 * and getters then return a fixed fallback value.
 */
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Creation defaults for LineTool.
	/// 
	/// New created LineTool elements are created with the values specified by this
	/// class.  Used two ways: By supplying the value directly to a layer or through the
	/// Annotation's toolbar defaults.
	///
	/// If the layer based request for default values, ask about the value directly,
	/// if the value is not set on the layer the values for the Annotation as a whole
	/// are used.
	///
	/// Anything not set uses the product's default values.
	/// </summary>
	public class LineToolbarDefaults : BaseToolbarDefaults
	{
		/// <summary>
		/// Error code handed to HandleNotateError whenever an accessor runs while Connected is
		/// false.
		/// </summary>
		private const int ErrorLayerRemoved = 3100;

		/// <summary>
		/// Gets or sets the width of the pen.
		/// </summary>
		public int PenWidth
		{
			get 
			{
				// A long because both native getters return the attribute through a long out
				// parameter; it is narrowed to int on return.
				long retVal = 0;
				if (this.Connected)
				{
					int result;
					// LayerBased false reads the annotation-wide default; true reads the value
					// stored for this LayerId only.
					if (!this.LayerBased) 
					{
						result = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_WIDTH, out retVal);									
					}
					else
					{
						result = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_WIDTH, out retVal);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// Returned after a nonzero result too, if HandleNotateError returns normally.
					return (int)retVal;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					// Fallback width when disconnected, returned only if HandleNotateError
					// returns.
					return 0;
				}
			}
			set 
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased)
					{
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_WIDTH, value); 
					}
					else
					{
						// Setting PenWidth to 5 on a layer-based instance calls
						// WrkrSetToolAttributeLong with this LayerId and 5, and does not call the
						// annotation-wide setter.
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_WIDTH, value); 
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}
		/// <summary>
		/// Gets or sets the pen color.
		/// </summary>
		public System.Drawing.Color PenColor
		{
			get 
			{
				long retVal = 0;
				// Black is the colour returned when disconnected and HandleNotateError returns.
				System.Drawing.Color lclPenColor = Color.Black;
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased) 
					{
						result= WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_COLOR, out retVal);							
					}
					else
					{
						result= WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_COLOR, out retVal);
					}
					// The stored integer is a COLORREF laid out 0x00BBGGRR; FromOle reverses the
					// setter's ToWin32, so 0x000000FF gives red (R 255, G 0, B 0).
					System.Drawing.Color retColor = System.Drawing.ColorTranslator.FromOle((int)retVal);
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					return retColor;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					return lclPenColor;
				}
			}
			set 
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased)
					{
						// ToWin32 packs only red, green and blue, so a colour's alpha is not
						// stored; a translucent colour is saved as its opaque RGB.
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_COLOR, System.Drawing.ColorTranslator.ToWin32(value));
					}
					else
					{
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_PEN_COLOR, System.Drawing.ColorTranslator.ToWin32(value));
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}

		/// <summary>
		/// Gets or sets the pen style.
		/// </summary>
		public PenStyle PenStyle
		{
			get 
			{
				long retVal = 0;
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased) 
					{
						result = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_LINETYPE, out retVal);							
					}
					else
					{
						result = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_LINETYPE, out retVal);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// The long is cast straight to PenStyle without a range check, so a number
					// with no matching member becomes an unnamed enum value.
					return (PenStyle)retVal;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					// Returns PenStyle's zero value when disconnected.
					return (PenStyle)0;
				}
			}
			set 
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased)
					{
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_LINETYPE, (int)value);
					}
					else
					{
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_LINETYPE,(int)value);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}
		/// <summary>
		/// Gets or sets the pen fill style.
		/// </summary>
		public PenFillStyle PenFillStyle
		{
			get
			{
				long retVal = 0;
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased) 
					{
						result = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_FILLTYPE, out retVal);							
					}
					else
					{
						result = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_FILLTYPE, out retVal);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
					// Cast directly to PenFillStyle with no range check, as for PenStyle.
					return (PenFillStyle)retVal;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					// Returns PenFillStyle's zero value when disconnected.
					return (PenFillStyle)0;
				}
			}
			set
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased)
					{
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_FILLTYPE, (int)value);
					}
					else
					{
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_FILLTYPE, (int)value);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}

		/// <summary>
		/// Gets or sets the starting endpoint style.
		/// </summary>
		public EndPointStyle BeginPointStyle
		{
			get 
			{
				long retVal = 0;
				if (this.Connected)
				{
					int results;
					if (!this.LayerBased) 
					{
						// Same default-versus-layer choice as PenWidth, for the begin endpoint
						// attribute NAAT_T_BEGINTYPE.
						results = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_BEGINTYPE, out retVal);							
					}
					else
					{
						results = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_BEGINTYPE, out retVal);
					}
					if (results != 0)
					{
						ErrorHandler.HandleNotateError(results);
					}
					return (EndPointStyle)retVal;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					// The disconnected fallback for endpoint styles is the named member
					// EndPointStyle.Plain rather than a cast zero.
					return EndPointStyle.Plain;
				}
			}
			set
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased)
					{
						// Enum values are written as their integer form, matching the cast used
						// when reading back.
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_BEGINTYPE, (int)value);
					}
					else
					{
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_BEGINTYPE, (int)value);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}

		/// <summary>
		/// Gets or sets the ending endpoint style.
		/// </summary>
		public EndPointStyle EndPointStyle
		{
			get 
			{
				long retVal = 0;
				if (this.Connected)
				{
					int results;
					if (!this.LayerBased) 
					{
						results = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_ENDTYPE, out retVal);							
					}
					else
					{
						results = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_ENDTYPE, out retVal);
					}
					if (results != 0)
					{
						ErrorHandler.HandleNotateError(results);
					}
					// Cast without a range check; values outside EndPointStyle's members come back
					// as unnamed enum values.
					return (EndPointStyle)retVal;
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
					// Same Plain fallback as BeginPointStyle when disconnected.
					return EndPointStyle.Plain;
				}
			}
			set 
			{
				if (this.Connected)
				{
					int result;
					if (!this.LayerBased) 
					{
						result = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_ENDTYPE, (int)value); 							
					}
					else
					{
						result = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)Enums.NXToolType.NX_TOOL_LINE, Defs.NAAT_T_ENDTYPE, (int)value);
					}
					if (result != 0)
					{
						ErrorHandler.HandleNotateError(result);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(ErrorLayerRemoved);
				}
			}
		}
	}
}
