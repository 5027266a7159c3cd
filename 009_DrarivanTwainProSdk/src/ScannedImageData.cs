using System;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Describes the image file returned from a TWAIN device.
	/// </summary>
	public class ScannedImageData : IDisposable
	{
		float resolutionX;
		float resolutionY;
		int width;
		int height;
		int ibpp;
		int pixelType;
		int compression;
		private IntPtr twainDeviceId = IntPtr.Zero;
		
		/// <summary>
		/// Initializes a new instance of the ScannedImageData class.
		/// </summary>
		/// <param name="instanceID">The instance of the TWAIN device.</param>
		internal ScannedImageData(IntPtr instanceID)
		{
			// Each property is read separately; a failing read is passed to HandleError and, if
			// that returns, the field keeps its default of zero.
			int err = 0;
			twainDeviceId = instanceID;
			err = WorkerImports.WorkerGetIResX(twainDeviceId, out resolutionX);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetIResY(twainDeviceId, out resolutionY);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetIWidth(twainDeviceId, out width);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetIHeight(twainDeviceId, out height);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetIBPP(twainDeviceId, out ibpp);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetIPixelType(twainDeviceId, out pixelType);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerGetICompression(twainDeviceId, out compression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}
		
		/// <summary>
		/// Gets the X resolution of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the X resolution of the image.")]
		public float ResolutionX
		{
			get
			{
				return resolutionX;
			}
		}

		/// <summary>
		/// Gets the Y resolution of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the Y resolution of the image.")]
		public float ResolutionY
		{
			get
			{
				return resolutionY;
			}
		}
		
		/// <summary>
		/// Gets the width of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the width of the image.")]
		public int Width
		{
			get
			{
				return width;
			}
		}
		
		/// <summary>
		/// Gets the height of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the height of the image.")]
		public int Height
		{
			get
			{
				return height;
			}
		}
		
		/// <summary>
		/// Gets the bits-per-pixel value of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the bits per pixel of the image.")]
		public int BitsPerPixel
		{
			get
			{
				return ibpp;
			}
		}
		
		/// <summary>
		/// Gets the pixel type of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the pixel type of the image.")]
		public PixelType PixelType
		{
			get
			{
				// The raw integer is cast without range checking, so an unknown device value comes
				// back as an undefined enum member.
				return (PixelType)pixelType;
			}
		}
		
		/// <summary>
		/// Gets the compression scheme of the image.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[Description("Returns the compression of the image.")]
		public ScannedImageCompression Compression
		{
			get
			{
				// Like PixelType, an unrecognized compression code is returned as an undefined
				// enum value rather than rejected.
				return (ScannedImageCompression)compression;
			}
		}

		/// <summary>
		/// Releases the resources for the TDevice object.
		/// </summary>
		public void Dispose()
		{
		}
	}
}
