using System;

namespace Drarivan.NotateXpressSdk
{

	//************************************************************
	// Element for Stamp Tool - Class TextTool
	//************************************************************
	// TextTool is a drawing element derived from Element class
	//************************************************************


	/// <summary>
	/// <b>TextTool</b> is a drawing element derived from the <see cref="Element"/> class.
	/// </summary>
	public class TextTool : Drarivan.NotateXpressSdk.Element, IDisposable
	{
		/// <summary>
		/// These fields hold the element's state until it is attached (NotateId is 0). After that,
		/// each getter refreshes its field from the native object.
		/// </summary>
		long lclPenWidth;
		TextOrientation lclTextOrientation;
		string lclText = "";
		System.Drawing.Font lclLogFont = 
			new System.Drawing.Font("Times New Roman", 15);
		bool lclHighlightBack;
		bool lclTMSNote;
		bool lclTextLocked;
		System.Drawing.Color lclPenColor;
		System.Drawing.Color lclTextColor;
		System.Drawing.Color lclBackColor;
		System.Drawing.Color lclHatchColor;
		BackStyle lclBackStyle = BackStyle.Opaque;
		HatchStyle lclHatchStyle = HatchStyle.None;
		AutoSize lclAutoSize;
		TextJustification lclTextJustify = TextJustification.Left;
		WangType lclWangType = WangType.TypedText;


		/// <summary>
		/// Initializes a new instance of the TextTool class.
		/// </summary>
		public TextTool()
		{
			// The pen color defaults to RGB(255,16,255); the other colors default to black text,
			// white background and black hatch.
			lclPenColor = System.Drawing.Color.FromArgb(255, 16, 255);
			lclTextColor = System.Drawing.Color.Black;
			lclBackColor = System.Drawing.Color.White;
			lclHatchColor = System.Drawing.Color.Black;
		}


		/// <summary>
		/// SetSpecificElement is a utility function used by NXpress to set property values which cannot be set with the method add
		/// </summary>
		/// <overloads>SetSpecificElement</overloads>
		/// <summary>
		/// <b>SetSpecificElement</b> is a utility method that sets the various element object attributes.
		/// </summary>
		/// <param name="internalNotateId">This param is not currently used.</param>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			// Pushes every cached field onto the native element in one pass. A failing attribute
			// is reported through the error handler, and the calls after it still run if the
			// handler returns.
			int rc;
			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 5, lclPenWidth);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 28, (int)lclTextOrientation);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			// The text attribute is sent from lclText.
			rc = WorkerImports.WrkrPrgSetElementAttributeString(
				internalNotateId, ElementId, 10, lclText);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			// The temporary GDI handle is deleted once WrkrElementSetFont returns, before its
			// result is checked, whether it succeeded or not.
			IntPtr hFont = lclLogFont.ToHfont();
			rc = WorkerImports.WrkrElementSetFont(
				internalNotateId, ElementId, hFont);
			WorkerImports.DeleteObject(hFont);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}
			
			rc = WorkerImports.WrkrPrgSetElementAttributeBool(
				internalNotateId, ElementId, 8, lclHighlightBack);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			// Attribute ids here match the property accessors below. For example, 36864 is
			// TMSNote, 37 is TextLocked, 41 is justification and 36719 is WangType.
			rc = WorkerImports.WrkrPrgSetElementAttributeBool(
				internalNotateId, ElementId, 36864, lclTMSNote);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeBool(
				internalNotateId, ElementId, 37, lclTextLocked);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}
						
			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 1, 
				System.Drawing.ColorTranslator.ToWin32(lclPenColor));
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 2, 
				System.Drawing.ColorTranslator.ToWin32(lclTextColor));
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 3, 
				System.Drawing.ColorTranslator.ToWin32(lclBackColor));
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 39, 
				System.Drawing.ColorTranslator.ToWin32(lclHatchColor));
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 16, (int)lclBackStyle);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 38, (int)lclHatchStyle);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 20, (int)lclAutoSize);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 41, (int)lclTextJustify);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}

			rc = WorkerImports.WrkrPrgSetElementAttributeLong(
				internalNotateId, ElementId, 36719, (int)lclWangType);
			if (rc != 0) 
			{
				ErrorHandler.HandleNotateError(rc);
			}
		}


		/// <summary>
		/// <b>PenWidth</b> sets or gets the pen thickness of a selected rubber stamp.
		/// </summary>
		public int PenWidth
		{
			get
			{
				int rc;
				// With NotateId of 0 the element is not attached and only the cached field is
				// read. Otherwise the native value overwrites the cache through out.
				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 5, out lclPenWidth);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return (int)lclPenWidth;
			}


			set
			{
				lclPenWidth = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 5 ,value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

			}
		}


		/// <summary>
		/// <b>TextOrientation</b> sets or gets the orientation of the text within a selected rubber stamp.
		/// </summary>
		public TextOrientation TextOrientation
		{
			get
			{
				// The cached value is seeded first so that it survives when no native read is
				// made.
				long textOrient = (int)lclTextOrientation;
				int rc;
				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 28 ,out textOrient);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				lclTextOrientation = (TextOrientation)((int)textOrient);
				return lclTextOrientation;
					

			}


			set
			{
				lclTextOrientation = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 28, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>Text</b> sets or gets a selected rubber stamp`s text, in ASCII.  
		/// </summary>
		public string Text
		{
			get
			{
				int rc;
				if (this.NotateId != 0)
				{
					// The out argument writes directly into lclText, so a failed read may replace
					// the cached text.
					rc = WorkerImports.WrkrGetObjectAttributeString(NotateId, LayerId, ElementId, 10, out lclText);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclText;
					

			}


			set
			{
				lclText = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeString(NotateId, LayerId, ElementId, 10, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>TextFont</b> sets or gets the default font used for displaying a rubber stamp`s own text.
		/// </summary>
		public System.Drawing.Font TextFont
		{
			get
			{
				int rc;
				if (this.NotateId != 0)
				{
					// The font handle from the native side is owned here. It is copied into
					// lclLogFont and deleted only when the call succeeded.
					IntPtr hFont;
					rc = WorkerImports.WrkrPrgGetItemFont(NotateId, LayerId, ElementId, out hFont);
					// Assigning a new Font replaces the cached one without disposing it. The
					// caller receives the same instance that Dispose later frees.
					if (rc == 0)
					{
						lclLogFont = System.Drawing.Font.FromHfont(hFont);
						WorkerImports.DeleteObject(hFont);
					}
		
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclLogFont;
			}


			set
			{
				if (value == null)
					throw new System.ArgumentNullException("value", "TextFont");
				// The caller's Font is stored by reference, so Dispose on this element also
				// disposes that caller-supplied Font.
				lclLogFont = value;
				if (this.NotateId != 0)
				{
					IntPtr hFont = lclLogFont.ToHfont();
					int rc = WorkerImports.WrkrPrgSetItemFont(NotateId, LayerId, ElementId, hFont);
					WorkerImports.DeleteObject(hFont);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>HighlightBack</b> "highlights" or "backs-out" a rubber stamp.
		/// </summary>
		/// <remarks>If set to true, each character in the string may be highlighted or backed-out. <br/><br/>
		/// The display of highlighting is attribute dependant. That is, if a character would normally 
		/// be displayed in black, highlighting it will cause it to be displayed in white. <br/>
		/// Only BLACK, DARK GRAY, GREEN, RED, and BLUE attributes are affected. Text that can be set with the <b>TextFont</b>,
		/// <b>PenColor</b>, or <b>HatchColor</b> properties will only be affected by highlight when those
		/// properties are set to <b>Color.Black</b>, <b>Color.DarkGray</b>, <b>Color.Green</b>, <b>Color.Red</b>, or <b>Color.Blue</b>.
		/// </remarks>
		public bool HighlightBack
		{
			get
			{
				int rc;
				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 8, out lclHighlightBack);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclHighlightBack;
			}


			set
			{
				lclHighlightBack = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 8, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>TMSNote</b> sets or gets whether a rubber stamp is a TMSNote.
		/// </summary>
		public bool TMSNote
		{
			get
			{
				int rc;
				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 36864, out lclTMSNote);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclTMSNote;
			}


			set
			{
				lclTMSNote = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 36864, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>TextLocked</b> sets or gets whether the text of a rubber stamp is locked. 
		/// </summary>
		/// <remarks>If <b>false</b>, neither the text nor the size of the rubber stamp can be edited by either the user or the program. 
		/// This is useful for creating non-editable rubber stamps for display only.
		/// </remarks>
		public bool TextLocked
		{
			get
			{
				int rc;
				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 37, out lclTextLocked);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclTextLocked;
			}


			set
			{
				lclTextLocked = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 37, value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>PenColor</b> sets or gets the pen color of the rubber stamp for a selected rubber stamp object.
		/// </summary>
		public System.Drawing.Color PenColor
		{
			get
			{
				int rc;
				long penColor;

				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 1, out penColor);
					// The color is converted before rc is checked, so a failed read can overwrite
					// the cached color.
					lclPenColor = System.Drawing.ColorTranslator.FromOle((int)penColor);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclPenColor;
			}


			set
			{
				lclPenColor = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 1, System.Drawing.ColorTranslator.ToWin32(lclPenColor));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>TextColor</b> sets or gets the text color of the selected rubber stamp.
		/// </summary>
		public System.Drawing.Color TextColor
		{
			get
			{
				int rc;
				long textColor;

				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 2, out textColor);
					lclTextColor = System.Drawing.ColorTranslator.FromOle((int)textColor);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclTextColor;
			}


			set
			{
				lclTextColor = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 2, System.Drawing.ColorTranslator.ToWin32(lclTextColor));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>BackColor</b> sets or gets the background color of the selected rubber stamp.
		/// </summary>
		public System.Drawing.Color BackColor
		{
			get
			{
				int rc;
				long backColor;

				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 3, out backColor);
					lclBackColor = System.Drawing.ColorTranslator.FromOle((int)backColor);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclBackColor;
			}


			set
			{
				lclBackColor = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 3, System.Drawing.ColorTranslator.ToWin32(lclBackColor));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>HatchColor</b> sets or gets the color of the Hatch pattern used in rendering a rubber stamp object.
		/// </summary>
		public System.Drawing.Color HatchColor
		{
			get
			{
				int rc;
				long hatchColor;

				if (this.NotateId != 0)
				{
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 39, out hatchColor);
					lclHatchColor = System.Drawing.ColorTranslator.FromOle((int)hatchColor);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
				return lclHatchColor;
			}


			set
			{
				lclHatchColor = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 39, System.Drawing.ColorTranslator.ToWin32(lclHatchColor));
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// Sets or gets the pattern for drawing the background rectangle of a rubber stamp. <seealso cref="Drarivan.NotateXpressSdk.BackStyle"/>
		/// </summary>
		public BackStyle BackStyle
		{
			get
			{
				int rc;
				long out_val = (int)lclBackStyle;

				if (this.NotateId != 0)
				{
					// Re-seeding here is redundant with the initializer, but out still overwrites
					// it on every native call.
					out_val = (int)lclBackStyle;
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 16, out out_val);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

				// The enum is cast unchecked, so an unknown native code is cached as an unnamed
				// value.
				lclBackStyle = (BackStyle)((int)out_val);
				return lclBackStyle;
			}


			set
			{
				lclBackStyle = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 16, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// Sets or gets the Hatch pattern used in rendering a rubber stamp. <seealso cref="Drarivan.NotateXpressSdk.HatchStyle"/>
		/// </summary>
		public HatchStyle HatchStyle
		{
			get
			{
				int rc;
				long out_val = (int)lclHatchStyle;

				if (this.NotateId != 0)
				{
					out_val = (int)lclHatchStyle;
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 38, out out_val);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

				lclHatchStyle = (HatchStyle)((int)out_val);
				return lclHatchStyle;
			}


			set
			{
				lclHatchStyle = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 38, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// <b>AutoSize</b> sets or gets the AutoSize property that determines how a selected rubber stamp is re-sized when new text is inserted into the selected rubber stamp.
		/// </summary>
		public AutoSize AutoSize
		{
			get
			{
				int rc;
				long out_val = (int)lclAutoSize;

				if (this.NotateId != 0)
				{
					out_val = (int)lclAutoSize;
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 20, out out_val);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

				lclAutoSize = (AutoSize)((int)out_val);
				return lclAutoSize;
			}


			set
			{
				lclAutoSize = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 20, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// Sets or gets how text will be justified within the rubber stamp. </summary>
		public TextJustification TextJustification
		{
			get
			{
				int rc;
				long out_val = (int)lclTextJustify;
				if (this.NotateId != 0)
				{
					out_val = (int)lclTextJustify;
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 41, out out_val);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

				lclTextJustify =  (TextJustification)((int)out_val);
				return lclTextJustify;
			}


			set
			{
				lclTextJustify = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 41, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// SWangType is a property used to set or get the Stamp's "WangType" property.
		/// </summary>
		/// <remarks>The "WangType" property is an internal Notate XPress property which is not currently
		/// supported for public use or client customization.</remarks>
		public WangType WangType
		{
			get
			{
				int rc;
				long out_val = (int)lclWangType;
				if (this.NotateId != 0)
				{
					out_val = (int)lclWangType;
					rc = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 36719, out out_val);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}

				lclWangType =  (WangType)((int)out_val);
				return lclWangType;
			}


			set
			{
				lclWangType = value;
				if (this.NotateId != 0)
				{
					int rc = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 36719, (int)value);
					if (rc != 0)
					{
						ErrorHandler.HandleNotateError(rc);
					}
				}
			}
		}


		/// <summary>
		/// Finalize the object and clean up allocations.
		/// </summary>
		new virtual protected void Dispose(bool disposing) 
		{
			// Only the managed Font is released, and only on explicit disposal. The finalizer path
			// does nothing here.
			if (!(disposing))
				return;
			// lclLogFont is an object that is disposable.
			lclLogFont.Dispose();
		}
		/// <summary>
		/// Remove any reference the object has to other objects.
		/// </summary>
		new public void Dispose() 
		{
		 Dispose(true);
		 // Suppressing finalization after a full dispose avoids a second cleanup pass.
		 System.GC.SuppressFinalize(this);
		}
		// End TextTool Class
	}
}
