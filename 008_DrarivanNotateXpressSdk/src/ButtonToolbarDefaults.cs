using System;

namespace Drarivan.NotateXpressSdk
{
	///<summary>
	/// ButtonToolbarDefaults handles the retrieval of default values that are used to 
	/// 'spawn' the button tool
	///</summary>
	///<include file='../../include/SDK.Docs.Xml' path='Docs/ClassDoc[@Class="ButtonToolbarDefaults"]/*' />
	public class ButtonToolbarDefaults : BaseToolbarDefaults
	{
		#region Properties

		///<summary>
		///The width of the display element pen.
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/PenWidthProp[@name="PenWidth"]/*' />
		public int PenWidth
		{
			get
			{
				// If the engine is not connected, a not-connected warning is raised and 0 is
				// returned.
				long lclPenWidth = 0;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					// With LayerBased false, the defaults come from the engine's global button
					// defaults. With it true, they come from the tool settings of the layer given
					// by LayerId. Every property in this class follows this split.
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute
																(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnPenWidth
																, out lclPenWidth);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						// The layer form uses the same attribute id as the global form, and only
						// adds LayerId.
						retVal = WorkerImports.WrkrGetToolAttributeLong
																(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)Drarivan.NotateXpressSdk.AttributesLong.tlBtnPenWidth
																, out lclPenWidth);
						if(retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The long from the engine is narrowed to int; values outside the int range
					// would wrap.
					return (int)lclPenWidth;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return 0;
			}

			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						// The value goes to the engine unchanged. The caller's value is not
						// range-checked here.
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnPenWidth
																, value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnPenWidth
																, value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default text displayed on widget
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/TextProp[@name="Text"]/*' />
		public string Text
		{
			get
			{
				// The local is passed by ref, so its starting value of "" is what the caller gets
				// back if the engine leaves it unchanged.
				string lclText = "";
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttributeString(NotateId
																		, (int)ToolId.btn
																		, (int)AttributesLong.tlBtnText
																		, ref lclText);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeString(NotateId
																		, LayerId
																		, (int)ToolId.btn
																		, (int)AttributesLong.tlBtnText
																		, ref lclText);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					return lclText;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				// An empty string is returned when not connected, after the warning is raised.
				return "";
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttributeString(NotateId
															, (int)ToolId.btn
															, (int)AttributesLong.tlBtnText
															, value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeString(NotateId
															, LayerId
															, (int)ToolId.btn
															, (int)AttributesLong.tlBtnText
															, value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default font.  This property will accept a native .NET font (System.Drawing.Font).  
		///This property gets and sets the default font used to display the text of button 
		///display element.  
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/TextFontProp[@name="TextFont"]/*' />
		public System.Drawing.Font TextFont
		{
			get
			{
				// This fallback font is built on every get. It is returned when not connected or
				// when the engine call fails, and else replaced by the engine's font. In each case
				// the caller receives a new Font and owns it.
				System.Drawing.Font tempFont = new System.Drawing.Font("Courier New", 12);
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					IntPtr hFont;
					if(LayerBased == false)
					{
						// The global default font has its own engine call rather than the generic
						// attribute call used by the other properties.
						retVal = WorkerImports.WrkrGetDefaultButtonFont(NotateId
																	, out hFont);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
							return tempFont;
						}
					}
					else //we are working with layer-based
					{
						// The layer font is looked up by tool id, so this reads the button tool's
						// font for LayerId.
						retVal = WorkerImports.WrkrGetLayerFont(NotateId
															, LayerId
															, (int)ToolId.btn
															, out hFont);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
							return tempFont;
						}
					}
					// FromHfont copies the font into a managed object, so the engine handle is
					// deleted straight after.
					tempFont.Dispose();
					tempFont = System.Drawing.Font.FromHfont(hFont);
					WorkerImports.DeleteObject(hFont);
					return tempFont;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return tempFont;
			}
			set
			{
				// Null is rejected before the connection check, so a null font throws even when
				// the engine is not connected.
				if(value == null)
				{
					throw new ArgumentNullException("value", "TextFont");
				}
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					// This test is the reverse of the other properties, but the mapping is the
					// same: true writes the layer font, false writes the global button default.
					if(LayerBased == true)
					{
						// ToHfont makes a GDI handle owned here. It is deleted right after the
						// engine call in both branches.
						IntPtr hFont = value.ToHfont();
						retVal = WorkerImports.WrkrSetLayerFont(NotateId
															, LayerId
															, (int)ToolId.btn
															, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					else //we are not working with layer-based
					{
						IntPtr hFont = value.ToHfont();
						retVal =WorkerImports.WrkrSetDefaultButtonFont
																(NotateId
																, hFont);
						WorkerImports.DeleteObject(hFont);
					}
					// One error check covers both branches, because retVal is assigned on each
					// path.
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default color for the bevel of the button.  The color is a 24-bit color value.
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/BevelLightColorProp[@name="BevelLightColor"]/*' />
		public System.Drawing.Color BevelLightColor
		{
			get
			{
				// This holds the engine's COLORREF for the bevel light colour.
				long lclPenWidthColor = 0;
				// Black is returned when not connected, after the warning is raised.
				System.Drawing.Color theReturn = System.Drawing.Color.Black;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute
																(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBevelLight
																, out lclPenWidthColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong
																(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBevelLight
																, out lclPenWidthColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The COLORREF (0x00BBGGRR) is converted back to a Color. For example,
					// 0x00E2EFF1 reads as (241,239,226).
					theReturn = System.Drawing.ColorTranslator.FromOle((int)(lclPenWidthColor));
					return theReturn;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return theReturn;
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						// ToWin32 drops alpha, so only the red, green and blue parts are stored as
						// the default.
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBevelLight
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBevelLight
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default color for the text of button display element.  The color is a 24-bit color value.
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/TextColorProp[@name="TextColor"]/*' />
		public System.Drawing.Color TextColor
		{
			get
			{
				// This holds the engine's COLORREF for the text colour.
				long lclForeColor = 0;
				// Black is also the fallback when not connected, which cannot be told apart from a
				// stored black.
				System.Drawing.Color theReturn = System.Drawing.Color.Black;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute
																(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnTextColor
																, out lclForeColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong
																(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnTextColor
																, out lclForeColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The COLORREF is mapped back to an opaque Color with FromOle.
					theReturn = System.Drawing.ColorTranslator.FromOle((int)(lclForeColor));
					return theReturn;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return theReturn;
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnTextColor
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnTextColor
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default color of the background of button display element.  The color is a 24-bit color 
		///value.
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/BackColorProp[@name="BackColor"]/*' />
		public System.Drawing.Color BackColor
		{
			get
			{
				// This holds the engine's COLORREF for the button background.
				long lclFillColor = 0;
				// Black is returned when not connected, even though a new button's own default
				// background is not black.
				System.Drawing.Color theReturn = System.Drawing.Color.Black;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute
																(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBackColor
																, out lclFillColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong
																(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBackColor
																, out lclFillColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The COLORREF is mapped back with FromOle, matching the ToWin32 used by the
					// setter.
					theReturn = System.Drawing.ColorTranslator.FromOle((int)(lclFillColor));
					return theReturn;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return theReturn;
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBackColor
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBackColor
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default color for the shadow of the bevel of the button.  The color is a 24-bit color value.
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/BevelShadowColorProp[@name="BevelShadowColor"]/*' />
		public System.Drawing.Color BevelShadowColor
		{
			get
			{
				// This holds the engine's COLORREF for the bevel shadow colour.
				long lclPenColor = 0;
				System.Drawing.Color theReturn = System.Drawing.Color.Black;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute
																(NotateId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBevelShadow
																, out lclPenColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong
																(NotateId
																, LayerId
																, (int)ToolId.btn
																, (int)AttributesLong.tlBtnBevelShadow
																, out lclPenColor);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The COLORREF is mapped back with FromOle. For example, 0x00999CAC reads as
					// (172,168,153).
					theReturn = System.Drawing.ColorTranslator.FromOle((int)(lclPenColor));
					return theReturn;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				return theReturn;
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBevelShadow
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnBevelShadow
									, System.Drawing.ColorTranslator.ToWin32(value));
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}

		///<summary>
		///Default value for Auto-Size property of the button.  Can be one of:
		///Drarivan.NotateXpressSdk.AutoSize.None, 
		///Drarivan.NotateXpressSdk.AutoSize.Horizontal, 
		///Drarivan.NotateXpressSdk.AutoSize.Vertical , or 
		///Drarivan.NotateXpressSdk.AutoSize.Both
		///</summary>
		///<value>
		///Defines when to AutoSize the button, see <see cref="Drarivan.NotateXpressSdk.AutoSize"/>
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonToolbarDefaults"]/AutoSizeProp[@name="AutoSize"]/*' />
		public AutoSize AutoSize
		{
			get
			{
				// If the engine is not connected, AutoSize.None is returned instead of this value.
				long lclAutoSize = 0;
				if(base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						retVal = WorkerImports.WrkrGetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnAutoSize
									, out lclAutoSize);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrGetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnAutoSize
									, out lclAutoSize);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					// The cast into the enum is not checked, so an unknown engine value comes back
					// as an unnamed AutoSize number.
					return (AutoSize)lclAutoSize;
				}
				ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				// None is returned when not connected, after the warning is raised.
				return AutoSize.None;
			}
			set
			{
				if (base.Connected == true)
				{
					//check to see if we're working with layer-based
					//defaults. (defaulting to false)
					int retVal;
					if(LayerBased == false)
					{
						// The enum is written as its integer value, and the getter casts that
						// integer back.
						retVal = WorkerImports.WrkrSetToolDefaultAttribute(NotateId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnAutoSize
									, (int)value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
					else //we are working with layer-based
					{
						retVal = WorkerImports.WrkrSetToolAttributeLong(NotateId
									, LayerId
									, (int)ToolId.btn
									, (int)AttributesLong.tlBtnAutoSize
									, (int)value);
						if (retVal != 0)
						{
							ErrorHandler.HandleNotateError(retVal);
						}
					}
				}
				else
				{
					ErrorHandler.HandleNotateError(NotateError.NXPRESS_WARNING_NOT_CONNECTED);
				}
			}
		}
		#endregion
	}
}
