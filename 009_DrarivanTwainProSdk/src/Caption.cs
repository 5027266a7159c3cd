/*
 * Controls a caption drawn onto captured frames. Its text, placement rectangle, clipping, color,
 * drop shadow and alignment all live in the native worker and are read or written one native call
 * per value, addressed by the device handle given at construction. Each non-success status is
 * passed to ErrorHandler with that handle. The Font is the only state held in managed code: the
 * class creates a default font, disposes it when it is replaced or when the caption is disposed,
 * and leaves any caller-supplied font to the caller. A finalizer backs up Dispose but never
 * touches the font.
 */
using System;
using System.Drawing;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Caption text drawn on captured frames.
	/// </summary>
	public class Caption : IDisposable
	{
		private Font myFont;
		/// <summary>
		/// True only while myFont is the font this class created; once any other font replaces it,
		/// the flag stays false for the rest of the object's life.
		/// </summary>
		private bool ownsFont = true;
		/// <summary>
		/// Guards Dispose so the owned font is released at most once, whether Dispose is reached
		/// from user code or from the finalizer.
		/// </summary>
		private bool disposed;
		private nint twainDeviceId = IntPtr.Zero;
		
		internal Caption (nint instanceID)
		{
			twainDeviceId = instanceID;
			// This default font is owned by the instance; no code in this class passes it to the
			// native side.
			myFont = new Font("MS Sans Serif",(float)8.0);
		}

		~Caption()
		{
			// Passes false so the finalizer leaves the managed font alone, since that object may
			// already have been finalized itself.
			Dispose(false);
		}

        /// <summary>
		/// Gets or sets the text that will be placed on a still frame.
		/// </summary>
		[Description("Gets or sets the text that will be placed on a still frame."), Browsable(false), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Text 
		{
			get 
			{
				int status = Constants.SUCCESS;
				
				string tempString = "";
				// This import fills an out string directly, unlike the pointer-returning getters
				// in ApplicationIdentity; a null result is mapped to an empty string below.
				status = WorkerImports.WorkerGetCaption(twainDeviceId, out tempString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				
				if (tempString == null)
				{
					return "";
				}
				
				return tempString;
			}
			set 
			{
				int status = Constants.SUCCESS;
				string myCaption = value;

				status = WorkerImports.WorkerSetCaption(twainDeviceId, myCaption);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}

		
		/// <summary>
		/// Gets or sets the area to write the caption to 
		/// a frame during a frame capture.
		/// </summary>
		[Description("Gets or sets the area to write the caption to a frame during a frame capture."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Rectangle Area 
		{
			get 
			{
				int status = Constants.SUCCESS;
				int tempLeft = 0;
				int tempTop = 0;
				int tempWidth = 0;
				int tempHeight = 0;

				// The area is read as four separate native values in the order width, height, top
				// and left, each with its own status check.
				status = WorkerImports.WorkerGetCaptionWidth(twainDeviceId, out tempWidth);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerGetCaptionHeight(twainDeviceId, out tempHeight);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerGetCaptionTop(twainDeviceId, out tempTop);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerGetCaptionLeft(twainDeviceId, out tempLeft);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				
				// Rectangle takes left, top, width and height, so the out values are reordered
				// here. Example: left 10, top 20, width 200 and height 30 give a rectangle whose
				// Right is 210 and Bottom is 50.
				return new Rectangle(tempLeft, tempTop, tempWidth, tempHeight);
			}
			
			set 
			{
				int status = Constants.SUCCESS;

				int myLeft = value.Left;
				int myTop = value.Top;
				int myWidth = value.Width;
				int myHeight = value.Height;

				// Written as four independent native calls in the order left, top, width, height,
				// so the native area is not updated in one step and calls made before a failing
				// one have already taken effect.
				status = WorkerImports.WorkerSetCaptionLeft(twainDeviceId, myLeft);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerSetCaptionTop(twainDeviceId, myTop);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerSetCaptionWidth(twainDeviceId, myWidth);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				status = WorkerImports.WorkerSetCaptionHeight(twainDeviceId, myHeight);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}

		/// <summary>
		/// Determines if the Caption is clipped by the Width and Height of the Area property 
		/// or clipped using the right and bottom edges of the frame.
		/// </summary>
		[Description("Determines if the Caption is clipped by the Width and Height of the Area property or clipped using the right and bottom edges of the frame."), Browsable(false), DefaultValue(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Clip 
		{
			get 
			{
				int status = Constants.SUCCESS;
				bool myClip = false;
				
				status = WorkerImports.WorkerGetClipCaption(twainDeviceId, out myClip);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				return myClip;
			}
			
			set 
			{
				int status = Constants.SUCCESS;
				
				bool myClip = value;

				status = WorkerImports.WorkerSetClipCaption(twainDeviceId, myClip);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}

		

		/// <summary>
		/// Sets the color used to draw the Caption on the current still frame.
		/// </summary>
		[Description("Sets the color used to draw the Caption on the current still frame."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Color ForeColor 
		{
			get 
			{
				int status = Constants.SUCCESS;
				int tempColor = 0;
				
				status = WorkerImports.WorkerGetForeColor(twainDeviceId, out tempColor);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				// The native side keeps the color as an OLE integer; FromOle always yields an
				// opaque Color, so any alpha set earlier is not returned.
				return ColorTranslator.FromOle(tempColor);
			}
			
			set 
			{
				int status = Constants.SUCCESS;
				
				Color tempColor = value;
				// Example: Color.Red becomes 255, because the OLE form packs red in the low byte,
				// then green, then blue; the alpha channel is dropped.
				int myColor = ColorTranslator.ToOle(tempColor);

				status = WorkerImports.WorkerSetForeColor(twainDeviceId, myColor);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}

			}
		}

		


		/// <summary>
		/// Specifies if a drop shadow should be placed under the caption.
		/// </summary>
		[Description("Specifies if a drop shadow should be placed under the caption."), Browsable(false), DefaultValue(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool ShadowText 
		{
			get 
			{
				int status = Constants.SUCCESS;

				bool myShadowText = false;

				status = WorkerImports.WorkerGetShadowText(twainDeviceId, out myShadowText);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				
				return myShadowText;
			}
			
			set 
			{
				int status = Constants.SUCCESS;
				
				bool myShadowText = value;

				status = WorkerImports.WorkerSetShadowText(twainDeviceId, myShadowText);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}

		}
		
		
		
		/// <summary>
		/// Controls the horizontal alignment of the caption within the clipping rectangle.
		/// </summary>
		[Description("Controls the horizontal alignment of the caption within the clipping rectangle."), Browsable(false), DefaultValue(Drarivan.TwainProSdk.HorizontalAlignment.Left), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public HorizontalAlignment HorizontalAlignment 
		{
			get 
			{
				int status = Constants.SUCCESS;
				
				int twainHorz;
				status = WorkerImports.WorkerGetHAlign(twainDeviceId, out twainHorz);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				// The native int is cast without a range check, so a number outside the enum's
				// members comes back as an unnamed HorizontalAlignment value.
				return (Drarivan.TwainProSdk.HorizontalAlignment)twainHorz;
			}
			
			set 
			{
				int status = Constants.SUCCESS;

				// The enum's underlying number is sent unchanged, so its numeric values are what
				// the native side receives.
				int twainHorz = (int)value;
				status = WorkerImports.WorkerSetHAlign(twainDeviceId, twainHorz);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}
		


		/// <summary>
		/// Controls the vertical alignment of the caption within the clipping rectangle.
		/// </summary>
		[Description("Controls the vertical alignment of the caption within the clipping rectangle."), Browsable(false), DefaultValue(Drarivan.TwainProSdk.VerticalAlignment.Top), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public VerticalAlignment VerticalAlignment 
		{
			get 
			{
				int status = Constants.SUCCESS;
				int twainVert;
				
				status = WorkerImports.WorkerGetVAlign(twainDeviceId, out twainVert);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				
				return (VerticalAlignment)twainVert;
			}
			
			set 
			{
				int status = Constants.SUCCESS;
				// Same direct cast as the horizontal setter: the enum's number goes to the native
				// call unchanged.
				int twainVert = (int)value;

				status = WorkerImports.WorkerSetVAlign(twainDeviceId, twainVert);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}
		

       
		/// <summary>
		/// Sets the font used to draw the Caption on the current still frame.
		/// </summary>
		[Description("Sets the font used to draw the Caption on the current still frame."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public Font Font 
		{
			get 
			{
				return myFont;
			}
			
			set 
			{
				// The internally created font is disposed when it is replaced. A font supplied by
				// the caller stays owned by the caller and is not disposed here.
				if (ownsFont && !ReferenceEquals(value, myFont))
				{
					myFont.Dispose();
					// Clearing the flag ensures Dispose will not touch the caller's font that is
					// stored next.
					ownsFont = false;
				}
				// Null is accepted and stored as is; the getter then returns null.
				myFont = value;
			}
		}
		

		/// <summary>
		/// Cleanup resources.
		/// </summary>
		public void Dispose()
		{
			Dispose(true);
			// Dispose(true) has already released the owned font, so the finalizer has nothing left
			// to do and is suppressed.
			GC.SuppressFinalize(this);
		}

		private void Dispose(bool disposing)
		{
			if(!disposed)
			{
				try
				{
					if(disposing && ownsFont)
					{
						myFont.Dispose();
					}
				}
				finally 
				{
					// Set in finally so the instance counts as disposed even if disposing the font
					// throws.
					disposed = true;
				}
			}
		}
	}
}
