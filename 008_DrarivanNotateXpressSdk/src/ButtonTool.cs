/*
 * Keeps a button element's look (pen width, text, font, four colors and auto-size) in local fields
 * and mirrors it to the native engine through WorkerImports. A NotateId of zero means the object
 * is detached. In that case every getter and setter works only on the local fields. Once NotateId
 * is nonzero, setters write the local field and then the engine, and getters read the engine and
 * overwrite the local field before returning it. SetSpecificElement pushes all cached values at
 * once to the engine id it is given, which lets settings made while detached reach the engine.
 * Dispose releases the one cached Font.
 */
using System;
using Drarivan.NotateXpressSdk;

namespace Drarivan.NotateXpressSdk
{
	///<summary>
	/// Defines ButtonTool.  This class can be used to add button 
	/// elements to the XpressImage.  You can set attributes of the 
	/// button element.
	/// Inherits <see cref="Drarivan.NotateXpressSdk.Element"/>
	/// <seealso cref="Drarivan.NotateXpressSdk.NotateXpress.Add"/>
	/// <seealso cref="Drarivan.NotateXpressSdk.NotateXpress.ActiveTool"/>
	/// <seealso cref="Drarivan.NotateXpressSdk.NotateXpress.GetCurrentEntity"/>
	/// <seealso cref="Drarivan.NotateXpressSdk.NotateXpress.GetEntityCount"/>
	///</summary>
	///<include file='../../include/SDK.Docs.Xml' path='Docs/ClassDoc[@Class="ButtonTool"]/*' />
	public class ButtonTool : Element, IDisposable
	{
		#region local variables
	
		/// <summary>
		/// Held as long because the getter passes this field straight to the native call as an out
		/// argument; the default of 4 stays in force until a setter or the engine replaces it.
		/// </summary>
		long lclPenWidth = 4;
		/// <summary>
		/// The four color fields are filled by the constructor and serve as the values while
		/// detached and as the source for SetSpecificElement.
		/// </summary>
		System.Drawing.Color lclTextColor;
		System.Drawing.Color lclBackColor;
		string lclText = "";
		/// <summary>
		/// Each instance builds and owns this Font, and Dispose releases it; the TextFont getter
		/// and setter replace the reference without disposing the old one.
		/// </summary>
		System.Drawing.Font lclLogFont = new System.Drawing.Font("Times New Roman", 15);
		System.Drawing.Color lclBevelLightColor;
		System.Drawing.Color lclBevelShadowColor;
		/// <summary>
		/// Not assigned anywhere before use, so it starts at the enum's zero value.
		/// </summary>
		AutoSize lclAutoSize;
		#endregion

		///<summary>
		/// Constructor for ButtonTool
		///</summary>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/ClassDoc[@Class="ButtonTool"]/constructor[@name="Constructor"]/*' />
		public ButtonTool() : base()
		{
			// These RGB defaults only matter while detached or until SetSpecificElement copies
			// them to the engine; once attached, the getters return the engine's values instead.
			lclTextColor = System.Drawing.Color.Black;
			lclBackColor = System.Drawing.Color.FromArgb(236,233,216);
			lclBevelLightColor = System.Drawing.Color.FromArgb(241,239,226);
			lclBevelShadowColor = System.Drawing.Color.FromArgb(172,168,153);
		}

		#region properties 

		///<summary>
		/// The width of the pen in pixels.  The range of values is 1 - 100.
		///</summary>
		///<value> 
		/// Integer
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/PenWidthProp[@name="PenWidth"]/*' />
		public int PenWidth
		{
			get
			{
				// With NotateId zero no native call is made and the cached value is returned
				// unchanged.
				if (NotateId != 0)
				{
					// Because the field itself is the out argument, the engine's value replaces
					// the cache in place, and the error code is only checked afterwards.
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnPenWidth
																		, out lclPenWidth);
					if (retVal !=0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				// Narrowing cast; a stored value outside the int range would wrap rather than
				// fail.
				return (int)lclPenWidth;
			}

			set
			{
				// The cache is updated before the engine call, so the local value changes even if
				// the engine then reports an error; the 1 to 100 range in the summary is not
				// checked here.
				lclPenWidth = value;
				if(NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnPenWidth
																		, value);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// Text to be displayed on the widget
		///</summary>
		///<value> 
		/// String
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/TextProp[@name="Text"]/*' />
		public string Text
		{
			get
			{
				if (NotateId != 0)
				{
					// The string attribute is addressed with an id from the AttributesLong enum,
					// the same enum the numeric attributes use.
					int retVal = WorkerImports.WrkrGetObjectAttributeString(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnText
																		, out lclText);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclText;
			}

			set
			{
				lclText = value;
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeString(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnText
																		, value);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// Font used on the button
		///</summary>
		///<value>
		/// Sytem.Drawing.Font
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/TextFontProp[@name="TextFont"]/*' />
		public System.Drawing.Font TextFont
		{
			get
			{
				IntPtr hFont;
				// The engine hands back a GDI font handle rather than a managed font, so it has to
				// be converted and then freed.
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrPrgGetItemFont(NotateId
																, LayerId
																, ElementId
																, out hFont);
					// FromHfont builds a separate managed Font from the handle, which is why the
					// handle can be deleted on the next line; this happens before retVal is looked
					// at.
					lclLogFont = System.Drawing.Font.FromHfont(hFont);
					WorkerImports.DeleteObject(hFont);
					if(retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclLogFont;
			}

			set
			{
				// Rejecting null here keeps the cached font non-null, which the ToHfont calls in
				// this setter and in SetSpecificElement depend on.
				if(value == null)
				{
					throw new ArgumentNullException("value", "TextFont");
				}
				lclLogFont = value;
				if (NotateId != 0)
				{
					// ToHfont creates a new GDI handle on every call; it is deleted right after
					// the engine call, whatever the result.
					IntPtr hFont = lclLogFont.ToHfont();
					int retVal = WorkerImports.WrkrPrgSetItemFont(NotateId
																, LayerId
																, ElementId
																, hFont);
					WorkerImports.DeleteObject(hFont);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// Text display color
		///</summary>
		///<value> 
		/// System.Drawing.Color
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/TextColorProp[@name="TextColor"]/*' />
		public System.Drawing.Color TextColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lColor;
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnTextColor
																		, out lColor);
					// The engine stores colors as Win32 COLORREF integers; FromOle turns one back
					// into an opaque Color. Example: a value set as FromArgb(128,255,0,0) goes in
					// through ToWin32 as 255 and comes back here as opaque red, because alpha is
					// not kept.
					lclTextColor = System.Drawing.ColorTranslator.FromOle((int)(lColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclTextColor;
			}

			set
			{
				lclTextColor = value;
				if (NotateId != 0)
				{
					// ToWin32 keeps only the red, green and blue bytes, so any alpha in the cached
					// color never reaches the engine.
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnTextColor
																		, System.Drawing.ColorTranslator.ToWin32(lclTextColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// Background color of the button
		///</summary>
		///<value>
		/// System.Drawing.Color
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/BackColorProp[@name="BackColor"]/*' />
		public System.Drawing.Color BackColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lColor;
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBackColor
																		, out lColor);
					lclBackColor = System.Drawing.ColorTranslator.FromOle((int)(lColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclBackColor;
			}

			set
			{
				lclBackColor = value;
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBackColor
																		, System.Drawing.ColorTranslator.ToWin32(lclBackColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
		
		///<summary>
		/// The color to be used for the bevel's light effect
		///</summary>
		///<value>
		/// System.Drawing.Color
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/BevelLightColorProp[@name="BevelLightColor"]/*' />
		public System.Drawing.Color BevelLightColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lColor;
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBevelLight
																		, out lColor);
					lclBevelLightColor = System.Drawing.ColorTranslator.FromOle((int)(lColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclBevelLightColor;
			}

			set
			{
				lclBevelLightColor = value;
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBevelLight
																		, System.Drawing.ColorTranslator.ToWin32(lclBevelLightColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// The color to be used for the bevel's shadow
		///</summary>
		///<value>
		/// System.Drawing.Color
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/BevelShadowColorProp[@name="BevelShadowColor"]/*' />
		public System.Drawing.Color BevelShadowColor
		{
			get
			{
				if (NotateId != 0)
				{
					long lColor;
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBevelShadow
																		, out lColor);
					lclBevelShadowColor = System.Drawing.ColorTranslator.FromOle((int)(lColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				return lclBevelShadowColor;
			}

			set
			{
				lclBevelShadowColor = value;
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnBevelShadow
																		, System.Drawing.ColorTranslator.ToWin32(lclBevelShadowColor));
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}

		///<summary>
		/// Value designating when to AutoSize the button, see <see cref="Drarivan.NotateXpressSdk.AutoSize"/>
		///</summary>
		///<value>
		/// Drarivan.NotateXpressSdk.AutoSize.  The default value is AutoSize.None.
		///</value>
		///<include file='../../include/SDK.Docs.Xml' path='Docs/PropertyDoc[@Class="ButtonTool"]/AutoSizeProp[@name="AutoSize"]/*' />
		public AutoSize AutoSize
		{
			get
			{
				// Seeded from the cache so that the detached path passes the current value through
				// unchanged at the write-back below.
				long lSize = (int)(lclAutoSize);
				if (NotateId != 0)
				{
					lSize = (int)lclAutoSize;
					int retVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnAutoSize
																		, out lSize);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
				// Runs on both paths, so the cache always ends up equal to the returned value; the
				// cast does not check the value, so a number the engine returns that has no named
				// member is kept as is.
				lclAutoSize = (AutoSize)(int)lSize;
				return lclAutoSize;
			}

			set
			{
				lclAutoSize = value;
				if (NotateId != 0)
				{
					int retVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId
																		, LayerId
																		, ElementId
																		, (int)AttributesLong.BtnAutoSize
																		, (int)value);
					if (retVal != 0)
					{
						ErrorHandler.HandleNotateError(retVal);
					}
				}
			}
		}
	#endregion

		#region methods
		/// <summary>
		/// Dispose Method, This will allow you to dispose of the font held by the button, 
		/// releasing the memory.  To be used when the object is no longer being used
		/// </summary>
		protected virtual void Dispose (bool disposing) 
		{ 
			// Only the managed font is released, and only when called with true; a call with false
			// does nothing.
			if (disposing) 
			{ 
				// After this the cached font is disposed, so any later TextFont set must come
				// before calls to SetSpecificElement or to the detached TextFont getter.
				lclLogFont.Dispose();
			}
		}

		public void Dispose () 
		{ 
			Dispose (true); 
			// The usual dispose pattern; it tells the runtime no finalization is needed for this
			// object.
			GC.SuppressFinalize (this);
		}
		#endregion

		#region internal functions
		
		///<exclude/>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			//Set Pen Width
			int retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnPenWidth
										, lclPenWidth);
			// SetSpecificElement writes the cached values in a fixed order (pen width, text, font,
			// text color, back color, bevel light, bevel shadow, auto-size) using the
			// element-level calls, which take the given id and ElementId but no LayerId. If
			// HandleNotateError returns, each failure is reported and the next attribute is still
			// written.
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}

			//Set Text
			retVal = WorkerImports.WrkrPrgSetElementAttributeString(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnText
										, lclText);
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}

			//Set font
			IntPtr hFont = lclLogFont.ToHfont();
			// The font goes over as a temporary GDI handle made from the cached Font, like the
			// TextFont setter does.
			retVal = WorkerImports.WrkrElementSetFont(internalNotateId
												, ElementId
										        , hFont);
			// Deleted before retVal is checked, so the handle is freed even when the call failed.
			WorkerImports.DeleteObject(hFont);
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}

			//Set text color
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnTextColor
										, System.Drawing.ColorTranslator.ToWin32(lclTextColor));
			// Colors are converted with ToWin32 here too, so the engine gets the same COLORREF
			// form the property setters send.
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}

			//Set back color
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnBackColor
										, System.Drawing.ColorTranslator.ToWin32(lclBackColor));
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			
			//Bevel light
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnBevelLight
										, System.Drawing.ColorTranslator.ToWin32(lclBevelLightColor));
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			
			//Bevel shadow
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnBevelShadow
										, System.Drawing.ColorTranslator.ToWin32(lclBevelShadowColor));
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
			
			//AutoSize
			retVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId
										, ElementId
										, (int)AttributesLong.BtnAutoSize
										, (int)lclAutoSize);
			// The enum goes to the engine as its plain integer value, matching what the AutoSize
			// getter casts back.
			if (retVal != 0)
			{
				ErrorHandler.HandleNotateError(retVal);
			}
		}

		#endregion
	}
}
