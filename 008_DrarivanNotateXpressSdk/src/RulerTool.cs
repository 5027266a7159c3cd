/*
 * Wraps a ruler annotation element: it keeps the ruler's pen, text, gauge and measurement settings
 * in local fields and forwards them to a native annotation engine through WorkerImports. While the
 * element is not attached (NotateId is zero), setters only store values and getters return the
 * stored ones. SetSpecificElement then pushes every stored value to the engine under the element's
 * id. Once attached, each getter reads the live value back into its field, and each setter updates
 * both the field and the engine, passing any nonzero status to ErrorHandler.
 */
namespace Drarivan.NotateXpressSdk
{
	using System;
	using System.ComponentModel;
	using System.Drawing;
	using System.Drawing.Design;
	using System.Resources;
	using System.Windows.Forms;
	
	/// <summary>
	/// Ruler element whose settings live in the fields below until the element is attached, and in
	/// the engine afterwards. Each setting uses one numeric attribute id, and that id must be the
	/// same in SetSpecificElement and in the matching property.
	/// </summary>
	public class RulerTool: Element, IDisposable
	{
		private long lclPenWidth = 2;
		/// <summary>
		/// Filled only by the RulerLength getter from the engine, so it stays 0 until that getter
		/// runs while attached.
		/// </summary>
		private float lclRulerLength;
		/// <summary>
		/// Default gauge length of 30, pushed as attribute 2115 and read back by GaugeLength.
		/// </summary>
		private long lclGaugeLength = 30;
		/// <summary>
		/// Default precision of 2, pushed as attribute 2116 and read back by Precision.
		/// </summary>
		private long lclPrecision = 2;
		/// <summary>
		/// Starts false, while ShowLength and ShowGauge start true, so a new ruler shows its length
		/// and gauge but no unit abbreviation.
		/// </summary>
		private bool lclShowAbbreviation;
		private bool lclShowLength = true;
		private bool lclShowGauge = true;
		/// <summary>
		/// Dispose(true) disposes whatever font this field holds at that moment, including one
		/// assigned through TextFont or created by the TextFont getter.
		/// </summary>
		private Font lclLogFont = new Font("Times New Roman",15);
		private Color lclPenColor;
		private Color lclTextColor;
		private Color lclBackColor;
		private BackStyle lclBackStyle = BackStyle.Transparent;
		/// <summary>
		/// No initializer, so both end point styles start at the enum's zero value.
		/// </summary>
		private EndPointStyle lclBeginPointStyle;
		private EndPointStyle lclEndPointStyle;
		private PenStyle lclPenStyle = PenStyle.Solid;
		private PenFillStyle lclPenFillStyle = PenFillStyle.Opaque;
		private MeasurementUnit lclMeasurementUnit = MeasurementUnit.Inches;

		/// <summary>
		/// Colors are assigned here rather than in field initializers; the defaults are a blue pen,
		/// black text and a white background.
		/// </summary>
		public RulerTool()
		{
			lclPenColor = Color.Blue;
			lclTextColor = Color.Black;
			lclBackColor = Color.White;
		}

		/// <summary>
		/// Sends every stored setting to the engine for the element identified by internalNotateId
		/// and ElementId, in a fixed order, reporting each nonzero status through ErrorHandler.
		/// Because the properties write to the engine only when NotateId is nonzero, values set
		/// earlier reach the engine through this method.
		/// </summary>
		protected override internal void SetSpecificElement(long internalNotateId)
		{
			int status = 0;


			// These WrkrPrgSetElementAttribute calls take the internal id passed in and the
			// element id but no layer id, unlike the property accessors, which address NotateId,
			// LayerId and ElementId.
			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										5, 
										lclPenWidth);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										2115, 
										lclGaugeLength);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}


			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										2116, 
										lclPrecision);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, 
										this.ElementId, 
										2112, 
										lclShowAbbreviation);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, 
										this.ElementId, 
										2114, 
										lclShowLength);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, 
										this.ElementId, 
										2117, 
										lclShowGauge);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			//Get intPtr representation of the LogFont object.
			IntPtr intPtr = lclLogFont.ToHfont();

			// ToHfont creates a native font handle from the managed font, and the engine receives
			// that handle rather than the Font object.
			status = WorkerImports.WrkrElementSetFont(internalNotateId, 
									this.ElementId, 
									intPtr);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			// The handle created above is released after the engine call.
			WorkerImports.DeleteObject(intPtr);


			// Colors are sent as Win32 RGB integers from ColorTranslator.ToWin32, and the getters
			// decode the stored value with ColorTranslator.FromOle.
			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										1, 
										ColorTranslator.ToWin32(lclPenColor));

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										2, 
										ColorTranslator.ToWin32(lclTextColor));

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										3, 
										ColorTranslator.ToWin32(lclBackColor));

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			// Enum settings are sent as their integer values and cast back to the enum type in the
			// getters.
			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										16, 
										(int)lclBackStyle);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										13, 
										(int)lclBeginPointStyle);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										14, 
										(int)lclEndPointStyle);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}


			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										26, 
										(int)lclPenStyle);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										27, 
										(int)lclPenFillStyle);

			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}

			// Attribute 2113 carries the measurement unit; SetAbbreviation and GetAbbreviation use
			// the unit's numeric value to choose their own attribute id.
			status = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, 
										this.ElementId, 
										2113, 
										(int)lclMeasurementUnit);
			if (status != 0)
			{
				ErrorHandler.HandleNotateError(status);
			}
		}

		/// <summary>
		/// Sets a default string attribute on the whole notate instance rather than on this
		/// element, so the abbreviation applies to the chosen unit, not only to this ruler. Error
		/// 3100 is reported when the element is not attached.
		/// </summary>
		public void SetAbbreviation(MeasurementUnit measurementUnit, string abbreviation)
		{
			if (this.NotateId != 0)
			{
				int status = 0;
				// The unit's value is shifted by 32, since 2081 - 2049 = 32; a unit whose value is
				// 2049 maps to attribute 2081, and one whose value is 2050 maps to 2082.
				int attribute = 2081 + (int)measurementUnit - 2049;
				status = WorkerImports.WrkrSetDefaultAttributeString(this.NotateId,
									attribute,
									abbreviation);

				if (status != 0)
				{
					ErrorHandler.HandleNotateError(status);
				}
			}
			else
			{
				ErrorHandler.HandleNotateError(3100);
			}
		}

		/// <summary>
		/// Reads the per-unit default abbreviation from the notate instance, using the same
		/// attribute calculation as SetAbbreviation. If the element is not attached and
		/// ErrorHandler returns after error 3100, the initial empty string is returned.
		/// </summary>
		public string GetAbbreviation(MeasurementUnit measurementUnit)
		{
			string abbreviation = "";
			if (this.NotateId != 0)
			{
				
				int attribute = 2081 + (int)measurementUnit - 2049;
				
				int status = WorkerImports.WrkrGetDefaultAttributeString(this.NotateId, 
				                                       attribute,
				                                       ref abbreviation);


				if (status != 0)
                {
                        ErrorHandler.HandleNotateError(status);
                }
			}
			else
			{
				ErrorHandler.HandleNotateError(3100);
			}

			return abbreviation;
		}

		/// <summary>
		/// When attached, the getter writes the engine's value straight into lclPenWidth through
		/// the out parameter. The long is cast to int on return, which truncates any value outside
		/// the int range.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Always)]
		public int PenWidth
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										5, 
										out lclPenWidth);
				
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
				return (int)lclPenWidth;
			}
			set
			{
				// The field is updated before the attachment check, so the value is kept for
				// SetSpecificElement even while detached.
				lclPenWidth = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										5, 
										value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Always)]
		public int GaugeLength
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2115, 
										out lclGaugeLength);
				
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return (int)lclGaugeLength;
			}
			set
			{
				lclGaugeLength = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2115, 
										value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Always)]
		public int Precision
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2116, 
										out lclPrecision);
				
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return (int)lclPrecision;
			}
			set
			{
				lclPrecision = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2116, 
										value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Always)]
		public bool ShowAbbreviation
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeBool(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2112, 
										out lclShowAbbreviation);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclShowAbbreviation;
			}
			set
			{
				lclShowAbbreviation = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2112, 
										value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Always)]
		public bool ShowLength
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeBool(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2114, 
										out lclShowLength);
				
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclShowLength;
			}
			set
			{
				lclShowLength = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, 
												this.LayerId, 
												this.ElementId, 
											2114, 
												value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		[EditorBrowsable(EditorBrowsableState.Always)]
		public bool ShowGauge
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrGetObjectAttributeBool(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2117, 
										out lclShowGauge);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
				return lclShowGauge;
			}
			set
			{
				lclShowGauge = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										2117, 
										value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Hidden from property browsers. When attached, the getter builds a new Font from the
		/// engine's font handle each time, replacing the stored font.
		/// </summary>
		[Browsable(false)]
		public Font TextFont
		{
			get
			{
				if (this.NotateId != 0)
				{
					//Get the font handle 
					IntPtr fh;
					int	status = WorkerImports.WrkrPrgGetItemFont(this.NotateId, 
										   this.LayerId, 
										   this.ElementId,
										   out fh);

					// Font.FromHfont copies the font description into a managed Font, so the
					// native handle can be deleted on the next line.
					lclLogFont = Font.FromHfont(fh);
					WorkerImports.DeleteObject(fh);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclLogFont;
			}
			set
			{
				// Null is rejected before the field is touched, so the stored font is never
				// replaced with null.
				if (value == null)
				{
					throw new System.ArgumentNullException("value", "TextFont");
				}

				lclLogFont = value;

				if (this.NotateId != 0)
				{
				//Get IntPtr representation of the font
				IntPtr intPtr = lclLogFont.ToHfont();

				// Same handle round trip as SetSpecificElement: a handle is created from the new
				// font, passed to the engine, then deleted.
				int	status = WorkerImports.WrkrPrgSetItemFont(this.NotateId, 
									   this.LayerId, 
									   this.ElementId, 
									   intPtr);


				//Release handle.
				WorkerImports.DeleteObject(intPtr);
				if (status != 0)
				{
					ErrorHandler.HandleNotateError(status);
				}
			}
			}
		}

		/// <summary>
		/// Attribute 1 holds the pen color; the getter reads it as a long, truncates it to int, and
		/// decodes it with FromOle.
		/// </summary>
		public Color PenColor
		{
			get
			{
				if (this.NotateId != 0)
				{
					long 	ole;
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
										this.LayerId, 
										this.ElementId, 
										1, 
										out ole);

					lclPenColor = ColorTranslator.FromOle((int)ole);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
				return lclPenColor;
			}
			set
			{
				lclPenColor = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									1, 
									ColorTranslator.ToWin32(lclPenColor));

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Same color pattern as PenColor on attribute 2.
		/// </summary>
		public Color TextColor
		{
			get
			{
				if (this.NotateId != 0)
				{
					long 	ole;
					int	status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									2, 
									out ole);

					lclTextColor = ColorTranslator.FromOle((int)ole);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclTextColor;
			}
			set
			{
				lclTextColor = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									2, 
									ColorTranslator.ToWin32(lclTextColor));
								
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}


		/// <summary>
		/// Same color pattern as PenColor on attribute 3.
		/// </summary>
		public Color BackColor
		{
			get
			{
				if (this.NotateId != 0)
				{
					long	ole;
					int	status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									3, 
									out ole);

					lclBackColor = ColorTranslator.FromOle((int)ole);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclBackColor;
			}
			set
			{
				lclBackColor = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									3, 
									ColorTranslator.ToWin32(lclBackColor));
								
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// The setter is written before the getter; the behavior is the same as the other enum
		/// properties on attribute 16.
		/// </summary>
		public BackStyle BackStyle
		{
			set
			{
				lclBackStyle = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
									this.LayerId, 
									this.ElementId, 
									16, 
									(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}

			[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2241:ProvideCorrectArgumentsToFormattingMethods")]
			get
			{
                // Starting from the stored style means a detached element returns its stored value
                // unchanged.
                long backStyle = (int)lclBackStyle;
                if (this.NotateId != 0)
				{
                    backStyle = (int)lclBackStyle;
                    int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId,
														  this.LayerId,
														  this.ElementId,
														  16,
														  out backStyle);
					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
                // The cast back and the store run whether or not the element is attached; when
                // detached they reassign the same value.
                lclBackStyle = (BackStyle)backStyle;
				return lclBackStyle;
			}
		}

		/// <summary>
		/// Unlike BackStyle, the field is refreshed only inside the attached branch, and the local
		/// starts from the stored value.
		/// </summary>
		public EndPointStyle BeginPointStyle
		{
			get
			{
                long beginEndPoint = (int)lclBeginPointStyle;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						13, 
						out beginEndPoint);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
					lclBeginPointStyle = (EndPointStyle)beginEndPoint;
				}

				return lclBeginPointStyle;
			}
			set
			{
				lclBeginPointStyle = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						13, 
						(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Mirrors BeginPointStyle on attribute 14.
		/// </summary>
		public EndPointStyle EndPointStyle
		{
			get
			{
                long endEndPoint = (int)lclEndPointStyle;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						14, 
						out endEndPoint);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
					lclEndPointStyle = (EndPointStyle)endEndPoint;
				}

				return lclEndPointStyle;
			}
			set
			{
				lclEndPointStyle = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						14, 
						(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Same enum read pattern on attribute 26.
		/// </summary>
		public PenStyle PenStyle
		{
			get
			{
                long penStyle = (int)lclPenStyle;
				if (this.NotateId != 0)
				{
					penStyle = (int)lclPenStyle;
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
																	this.LayerId, 
																	this.ElementId, 
																	26, 
																	out penStyle);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
					lclPenStyle = (PenStyle)penStyle;
				}
				return lclPenStyle;
			}
			set
			{
				lclPenStyle = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						26, 
						(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Same enum read pattern on attribute 27.
		/// </summary>
		public PenFillStyle PenFillStyle
		{
			get
			{
                long penFillStyle = (int)lclPenFillStyle;
				if (this.NotateId != 0)
				{
					penFillStyle = (int)lclPenFillStyle;
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						27, 
						out penFillStyle);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
					lclPenFillStyle = (PenFillStyle)penFillStyle;
				}

				return lclPenFillStyle;
			}
			set
			{
				lclPenFillStyle = value;

				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						27, 
						(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}

		}

		/// <summary>
		/// Same enum read pattern on attribute 2113; the unit chosen here is separate from the unit
		/// argument of SetAbbreviation.
		/// </summary>
		public MeasurementUnit MeasurementUnit
		{
			get
			{
                long measureType = (int)lclMeasurementUnit;
				if (this.NotateId != 0)
				{
					measureType = (int)lclMeasurementUnit;
					int status = WorkerImports.WrkrGetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						2113, 
						out measureType);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
					lclMeasurementUnit = (MeasurementUnit)measureType;
				}
				return lclMeasurementUnit;
			}
			set
			{
				lclMeasurementUnit = value;
				if (this.NotateId != 0)
				{
					int status = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, 
						this.LayerId, 
						this.ElementId, 
						2113, 
						(int)value);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}
			}
		}

		/// <summary>
		/// Read-only: the length comes only from the engine. While detached, it returns the last
		/// value read, or 0 if none was read.
		/// </summary>
		public float RulerLength
		{
			get
			{
				if (this.NotateId != 0)
				{
					int	status = WorkerImports.WrkrPrgGetRulerLength(this.NotateId,
						this.LayerId, 
						this.ElementId, 
						out lclRulerLength);

					if (status != 0)
					{
						ErrorHandler.HandleNotateError(status);
					}
				}

				return lclRulerLength;
			}
		}

		/// <summary>
		/// Only the managed font is disposed, and only when called through Dispose(); the colors
		/// and other settings hold nothing that needs releasing.
		/// </summary>
		protected virtual void Dispose(bool disposing)
		{
			if (disposing)
			{
				lclLogFont.Dispose();
			}
		}

		/// <summary>
		/// Standard dispose pattern: disposes the font, then stops the runtime from calling a
		/// finalizer for this object.
		/// </summary>
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
	}
}
