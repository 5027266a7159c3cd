/*
 * ScannedImage wraps a native device handle and forwards each operation to a WorkerImports call on
 * that handle, passing any non-zero return code to ErrorHandler.HandleError; whether execution
 * continues after that depends on HandleError. The constructor reads the image's metadata once
 * into a ScannedImageData. SaveFile sends FTP and proxy settings, then format-specific options
 * chosen from SaveOptions.Format or the file extension, then saves; for TIFF it writes the
 * resulting IFD offset back into the caller's SaveOptions. GetExtendedImageInfo temporarily points
 * the device's capability and capAdvanced selectors at the requested item, reads its values, and
 * restores the previous selectors on every path after it has read them.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Drawing;
using System.IO;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Represents an image acquired from a TWAIN device.
	/// </summary>
	public class ScannedImage : IDisposable
	{
		/// <summary>
		/// Filled once in the constructor, so resolution, size and the other metadata reflect the
		/// device state at construction time and are not refreshed later.
		/// </summary>
		private ScannedImageData scannedImageData;
		/// <summary>
		/// Handle passed to every worker call in this class; nothing here releases it, and Dispose
		/// does nothing.
		/// </summary>
		private IntPtr twainDeviceId = IntPtr.Zero;
		/// <summary>
		/// Creates a new ScannedImage object.
		/// </summary>
		/// <param name="instanceID">A handle to a TDevice object.</param>
		internal ScannedImage(IntPtr instanceID)
		{
			twainDeviceId = instanceID;
			// Metadata is read here, so any error from those reads surfaces while the ScannedImage
			// is being constructed.
			scannedImageData = new ScannedImageData(instanceID);
		}
		
		/// <summary>
		/// Gets the ScannedImageData for the acquired image.
		/// </summary>
		[Browsable(false)]
		public ScannedImageData ScannedImageData
		{
			get
			{
				return scannedImageData;
			}
		}
		
		///<summary>
		/// Creates a device independent bitmap (DIB) of the image.
		/// </summary>
		/// <returns>A device independent bitmap (DIB) of the image.</returns>
		public IntPtr ToHdib()
		{
			int err = 0;
			IntPtr hGlobal;
			// Nothing here releases hGlobal, so the caller takes the returned handle. SaveStream
			// is different: its buffer is freed inside WriteStream.
			err = WorkerImports.WorkerGethDib(twainDeviceId, out hGlobal);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			// Keeps this object reachable until the native call has returned.
			GC.KeepAlive(this);
			return hGlobal;
		}
		
		/// <summary>
		/// Saves the acquired image to a stream.
		/// </summary>
		/// <param name="stream">The stream in which to save the acquired image.</param>
		/// <param name="theFormat">The ScannedImageFormat  to save the acquired image to.</param>
		public void SaveStream(Stream stream, ScannedImageFormat theFormat)
		{
			int err;
			IntPtr hGlobal = IntPtr.Zero;
			// The format is set on the device before the image buffer is requested. If either call
			// fails and HandleError returns, the method exits without writing anything to the
			// stream.
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)theFormat);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				return;
			}
			err = WorkerImports.WorkerGethImage(twainDeviceId, out hGlobal);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				return;
			}
			// WriteStream frees hGlobal when it finishes, so no native handle remains with the
			// caller.
			WriteStream(stream, hGlobal);

		}
		
		/// <summary>
		/// Locks the native buffer and copies it into the stream in chunks of at most 64000 bytes
		/// through one reused managed array. For imageSize 150000 the chunks are 64000, 64000 and
		/// 22000; then remaining is 0 and the loop stops. A zero-size image writes nothing. If the
		/// lock result is non-zero, no copying is done, but the finally block still unlocks and
		/// frees the buffer.
		/// </summary>
		private static void WriteStream(Stream stream, IntPtr hGlobal)
		{
			int bytesWritten = 0;
			int bytesToWrite = 64000;
			IntPtr pImage = IntPtr.Zero;
			long ptrValue = 0;
			int imageSize = 0;
			int remaining = 0;
			byte[] writeBlock;
			int retVal = 0;
			try
			{
			retVal = WorkerImports.WorkerLockBuffer(hGlobal, out pImage, out imageSize);
			if(retVal == 0)
			{
				writeBlock = new byte[64000];
				// The first chunk is min(64000, imageSize).
				if(64000 < imageSize)
				{
					bytesToWrite = 64000;
				}
				else
				{
					bytesToWrite = imageSize;
				}
				remaining = imageSize;
				while(bytesToWrite != 0)
				{
					Marshal.Copy(pImage, writeBlock, 0, bytesToWrite);
					stream.Write(writeBlock, 0, bytesToWrite);
					bytesWritten += bytesToWrite;
					// The pointer is advanced through Int64 arithmetic so addresses above 2 GB are
					// not truncated in a 64-bit process.
					ptrValue = pImage.ToInt64() + bytesToWrite;
					pImage = new IntPtr(ptrValue);
					// The next chunk size comes from the total minus what has been written, so the
					// last chunk is the exact remainder and the following one is 0.
					remaining = imageSize - bytesWritten;
					if(remaining < 64000)
					{
						bytesToWrite = remaining;
					}
					else
					{
						bytesToWrite = 64000;
					}
				}
			}
			}
			finally
			{
				// Runs even if stream.Write throws, so the native buffer is released on every exit
				// path.
				WorkerImports.WorkerUnlockAndFreeBuffer(hGlobal);
			}
		}

		/// <summary>
		/// Gets an HBITMAP for the image.
		/// </summary>
		/// <returns>A handle to an HBITMAP.</returns>
		public IntPtr ToHbitmap()
		{
			int err;
			IntPtr hBitmap = IntPtr.Zero;
			// Unlike ToBitmap, this returns the native HBITMAP itself and never calls
			// WorkerDisposeGDIResource on it; the caller owns it.
			err = WorkerImports.WorkerGethBitmap(twainDeviceId, out hBitmap);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			GC.KeepAlive(this);
			return hBitmap;
		}

		/// <summary>
		/// Gets a bitmap for the image.
		/// </summary>
		/// <returns>A bitmap of the image.</returns>
		public Bitmap ToBitmap()
		{
			int err;
			Bitmap managedBitmap = null;
			IntPtr hBitmap = IntPtr.Zero;
			err = WorkerImports.WorkerGethBitmap(twainDeviceId, out hBitmap);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			else
			{
				// Image.FromHbitmap builds a separate GDI+ bitmap. This lets the native HBITMAP be
				// disposed through the worker right after, while the returned Bitmap stays valid.
				managedBitmap = Image.FromHbitmap(hBitmap);
				// The DPI comes from metadata captured in the constructor. The property and the
				// field refer to the same object. If WorkerGethBitmap fails and HandleError
				// returns, the method returns null.
				managedBitmap.SetResolution(ScannedImageData.ResolutionX, scannedImageData.ResolutionY);
				err = WorkerImports.WorkerDisposeGDIResource(twainDeviceId, hBitmap);
				if(err != 0)
				{
					ErrorHandler.HandleError(twainDeviceId, err);
				}
			}
			return managedBitmap;
		}

		/// <summary>
		/// Puts the image on the clipboard.
		/// </summary>
		public void CopyToClipboard()
		{
			int err = 0;
			// The clipboard work is done entirely by the worker; only its return code is checked
			// here.
			err = WorkerImports.WorkerCopyToClipboard(twainDeviceId);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}
		
		/// <summary>
		/// Puts the image on the clipboard and removes it from the current buffer.
		/// </summary>
		public void CutToClipboard()
		{
			int err = 0;
			err = WorkerImports.WorkerCutToClipboard(twainDeviceId);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}

		/// <summary>
		/// Saves the image to the specified file.
		/// </summary>
		/// <param name="filename">The name of the file in which to save the image.</param>
		public void SaveFile(string filename)
		{
			// A fresh SaveOptions is used here; with its Default format, the file type is chosen
			// from the filename's extension.
			SaveOptions saveOptions = new SaveOptions();
			SaveFile(filename, saveOptions);
		}

		/// <summary>
		/// Saves the image to the specified file based on the option specified by parameters.
		/// </summary>
		/// <param name="filename">The name of the file in which to save the image.</param>
		/// <param name="saveOptions">A SaveOptions object that specifies whether to use UserName and Password for an FTP saving.</param>
		public void SaveFile(string filename, SaveOptions saveOptions)
		{
			int err = 0;
			bool sItiffFile = false;
			// FTP user name, password and proxy are sent on every save, including local paths, so
			// whatever the previous save set is replaced by this options object's values.
			err = WorkerImports.WorkerSetFTPUserName(twainDeviceId, saveOptions.FtpOptions.GetUserName());
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetFTPPassword(twainDeviceId, saveOptions.FtpOptions.GetPassword());
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetProxyServer(twainDeviceId, saveOptions.FtpOptions.GetProxy());
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			int ifdOffset;
			// A Format value that matches none of these cases sets no format-specific options, and
			// the save goes ahead with the device's current settings.
			switch(saveOptions.Format)
			{
				case ScannedImageFormat.Jpeg:
					SetSaveOptionsJpeg(saveOptions);
					break;
				case ScannedImageFormat.Pdf:
					SetSaveOptionsPdf(saveOptions);
					break;
				case ScannedImageFormat.Tiff:
					sItiffFile = true;
					SetSaveOptionsTiff(saveOptions);
					break;
				case ScannedImageFormat.Bmp:
					SetSaveOptionsBmp(saveOptions);
					break;
				case ScannedImageFormat.Pic:
					SetSaveOptionsPic(saveOptions);
					break;
				case ScannedImageFormat.Default:
					// Only the last four characters are compared after lowercasing. "Scan.TIF"
					// gives ".tif", but ".tiff" or ".jpeg" end in "tiff" or "jpeg" and reach the
					// default case. A filename shorter than four characters makes Substring throw
					// ArgumentOutOfRangeException.
					switch (filename.Substring(filename.Length - 4).ToLower())
					{
						case ".jpg":
							SetSaveOptionsJpeg(saveOptions);
							break;
						case ".pdf":
							SetSaveOptionsPdf(saveOptions);
							break;
						case ".tif":
							sItiffFile = true;
							SetSaveOptionsTiff(saveOptions);
							break;
						case ".bmp":
							SetSaveOptionsBmp(saveOptions);
							break;
						case ".pic":
							SetSaveOptionsPic(saveOptions);
							break;
						default:
							// This is thrown after the FTP and proxy values have already been
							// sent, but before any file is written.
							throw new FileCreateException(7005, "Can't create file.");
					}
					break;
			}
			err = WorkerImports.WorkerSaveFile(twainDeviceId, filename);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			if(sItiffFile == true)
			{
				//get the IFD offset where the next image can be appended to
				ifdOffset = 0;
				// Storing this offset in the caller's SaveOptions lets a later SaveFile with the
				// same object pass it to WorkerSetSaveIFDOffset in SetSaveOptionsTiff.
				err = WorkerImports.WorkerGetSaveIFDOffset(twainDeviceId, out ifdOffset);
				if(err != 0)
				{
					ErrorHandler.HandleError(twainDeviceId, err);
				}
				saveOptions.Tiff.IFDOffset = ifdOffset;
			}
		}

		
		/// <summary>
		/// Each setter's failure is reported on its own, and the remaining setters still run unless
		/// HandleError throws.
		/// </summary>
		private void SetSaveOptionsJpeg(SaveOptions saveOptions)
		{
			int err = 0;
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)ScannedImageFormat.Jpeg);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGSubSampling(twainDeviceId, (int) saveOptions.Jpeg.SubSampling);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGLumFactor(twainDeviceId, saveOptions.Jpeg.Luminance);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGChromFactor(twainDeviceId, saveOptions.Jpeg.Chrominance);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGProgressive(twainDeviceId, saveOptions.Jpeg.Progressive);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}
		
		/// <summary>
		/// The JBIG2, JPEG and general PDF settings are all sent on every PDF save, whatever value
		/// Pdf.Compression holds.
		/// </summary>
		private void SetSaveOptionsPdf(SaveOptions saveOptions)
		{
			int err = 0;
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)ScannedImageFormat.Pdf);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			//JBIG2 compression stuff
			err = WorkerImports.WorkerSetSaveJBIG2EncodeModeCompression(twainDeviceId, (int)saveOptions.Pdf.EncodeModeCompression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJBIG2FileOrgCompression(twainDeviceId, (int)saveOptions.Pdf.FileOrganizationCompression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJBIG2LoosenessCompression(twainDeviceId, saveOptions.Pdf.LoosenessCompression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJBIG2InvertedRegion(twainDeviceId, saveOptions.Pdf.InvertedRegion);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			//JPEG compression stuff
			err = WorkerImports.WorkerSetSaveJPEGSubSampling(twainDeviceId, (int)saveOptions.Pdf.SubSampling);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGLumFactor(twainDeviceId, saveOptions.Pdf.Luminance);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGChromFactor(twainDeviceId, saveOptions.Pdf.Chrominance);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveJPEGProgressive(twainDeviceId, saveOptions.Pdf.Progressive);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			//general Pdf stuff
			err = WorkerImports.WorkerSetSavePDFCompression(twainDeviceId, (int)saveOptions.Pdf.Compression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSavePDFSwapBlackAndWhite(twainDeviceId, saveOptions.Pdf.SwapBlackAndWhite);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveMultiPage(twainDeviceId, saveOptions.Pdf.MultiPage);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}
		
		/// <summary>
		/// BMP has no options beyond the file type, so saveOptions is not read here.
		/// </summary>
		private void SetSaveOptionsBmp(SaveOptions saveOptions)
		{
			int err = 0;
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)ScannedImageFormat.Bmp);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}
		
		private void SetSaveOptionsTiff(SaveOptions saveOptions)
		{
			int err = 0;
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)ScannedImageFormat.Tiff);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			// MultiPage, compression, the offset flag and the offset are sent in this order, after
			// the file type.
			err = WorkerImports.WorkerSetSaveMultiPage(twainDeviceId, saveOptions.Tiff.MultiPage);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveTIFFCompression(twainDeviceId, (int)saveOptions.Tiff.Compression);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveUseIFDOffset(twainDeviceId, saveOptions.Tiff.UseIFDOffset);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			err = WorkerImports.WorkerSetSaveIFDOffset(twainDeviceId, saveOptions.Tiff.IFDOffset);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			// The flag is cleared once it has been sent, so a caller must set UseIFDOffset to true
			// again before each save that should use the offset. For example: save 1 with the flag
			// true sends the offset, and SaveFile then stores the new offset; save 2 sends that
			// offset with the flag false unless the caller sets it again.
			saveOptions.Tiff.UseIFDOffset = false;
		}
		
		private void SetSaveOptionsPic(SaveOptions saveOptions)
		{
			int err = 0;
			err = WorkerImports.WorkerSetSaveFileType(twainDeviceId, (int)ScannedImageFormat.Pic);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
			// The password is sent exactly as given, with no check for empty or null.
			err = WorkerImports.WorkerSetPICPassword(twainDeviceId, saveOptions.Pic.Password);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
			}
		}

		/// <summary>
		/// Returns information about the current image as an ExtendedImageInfoContainer object.
		/// </summary>
		/// <param name="extendedImageInfo">An ExtendedImageInfo value.</param>
		/// <returns>An ExtendedImageInfoContainer object which contains information about the image.</returns>
		public ExtendedImageInfoContainer GetExtendedImageInfo(ExtendedImageInfo extendedImageInfo)
		{
			// Casts the enum to its integer id and delegates to the int overload, so both
			// overloads behave the same.
			return GetExtendedImageInfo((int) extendedImageInfo);
		}
		
		/// <summary>
		/// Reads the current capability and capAdvanced, sets the ext-info count to 1, selects the
		/// requested item, sets index 0, fetches, and sets index 0 again before the support check
		/// and the reads. Every failure after the first two reads restores the saved selectors
		/// before returning null.
		/// </summary>
		public ExtendedImageInfoContainer GetExtendedImageInfo(int extendedImageInfo)
		{
			int err = 0;
			int origCapability = 0;
			int origCapAdvanced = 0;
			// Created before any device call; it is discarded on every early return.
			ExtendedImageInfoContainer extendedInfo = new ExtendedImageInfoContainer(extendedImageInfo);
			err = WorkerImports.WorkerGetCapability(twainDeviceId, out origCapability);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				// No selector has been changed yet, so nothing is restored on this path or the
				// next one.
				return null;
			}
			err = WorkerImports.WorkerGetCapAdvanced(twainDeviceId, out origCapAdvanced);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				return null;
			}
			err = WorkerImports.WorkerSetCapExtInfoCount(twainDeviceId, 1);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			//Must set capability to CAP_EXTIMAGEINFO
			err = WorkerImports.WorkerSetCapability(twainDeviceId, 101);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			//Now set capAdvanced to the ExtImageInfo being passed in
			err = WorkerImports.WorkerSetCapAdvanced(twainDeviceId, extendedImageInfo);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			//set index position
			err = WorkerImports.WorkerSetCapExtInfoIndex(twainDeviceId, 0);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			err = WorkerImports.WorkerGetExtInfo(twainDeviceId);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			err = WorkerImports.WorkerSetCapExtInfoIndex(twainDeviceId, 0);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			bool fSupported = false;
			err = WorkerImports.WorkerGetCapSupported(twainDeviceId, out fSupported);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			if(fSupported == false)
			{
				// Code 7040 is reported when the device does not support the requested item; null
				// is returned after restoring the original values.
				//Set back capabilities before reporting, since reporting may throw
				SetOriginalCapValues(origCapability, origCapAdvanced);
				// This happens after the restore, so the device selectors are back to their
				// original values even if this call does not return.
				ErrorHandler.HandleError(twainDeviceId, 7040);
				return null;
			}
			int containerType = 0;
			err = WorkerImports.WorkerGetCapType(twainDeviceId, out containerType);
			if(err != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, err);
				SetOriginalCapValues(origCapability, origCapAdvanced);
				return null;
			}
			// A OneValue container yields exactly one entry. Every other container type takes the
			// counted path below.
			if(containerType == (int) ContainerType.OneValue)
			{
				float floatVal = 0;
				string outStr = "";
				err = WorkerImports.WorkerGetCapValue(twainDeviceId, out floatVal);
				if(err != 0)
				{
					ErrorHandler.HandleError(twainDeviceId, err);
					SetOriginalCapValues(origCapability, origCapAdvanced);
					return null;
				}
				IntPtr ptr;
				err = WorkerImports.WorkerGetCapString(twainDeviceId, out ptr);
				if(err != 0)
				{
					ErrorHandler.HandleError(twainDeviceId, err);
					SetOriginalCapValues(origCapability, origCapAdvanced);
					return null;
				}
				outStr = Marshal.PtrToStringAnsi(ptr);
				// A non-zero number, or an empty string, is stored as a float; otherwise the
				// string is stored. For example, 300 with any text gives float 300; 0 with ""
				// gives float 0; 0 with "ABC" gives the string "ABC".
				if(floatVal != 0 || outStr.Length == 0)
				{
					ExtendedImageInfoContainerValueFloat info = new ExtendedImageInfoContainerValueFloat();
					info.SetValue(floatVal);
					extendedInfo.Values.Add(info);
				}
				else
				{
					ExtendedImageInfoContainerValueString info = new ExtendedImageInfoContainerValueString();
					info.SetValue(outStr);
					extendedInfo.Values.Add(info);
				}
			}
			else
			{
				int count = 0;
				err = WorkerImports.WorkerGetCapNumItems(twainDeviceId, out count);
				if(err != 0)
				{
					ErrorHandler.HandleError(twainDeviceId, err);
					SetOriginalCapValues(origCapability, origCapAdvanced);
					return null;
				}
				// A count of zero or less leaves Values empty, and the method still returns the
				// container.
				for(int i = 0; i < count; i++)
				{
					float floatVal = 0;
					string outStr = "";
					err = WorkerImports.WorkerGetCapItem(twainDeviceId, i, out floatVal);
					if(err != 0)
					{
						ErrorHandler.HandleError(twainDeviceId, err);
						SetOriginalCapValues(origCapability, origCapAdvanced);
						return null;
					}
					IntPtr ptr;
					err = WorkerImports.WorkerGetCapItemString(twainDeviceId, i, out ptr);
					if(err != 0)
					{
						ErrorHandler.HandleError(twainDeviceId, err);
						SetOriginalCapValues(origCapability, origCapAdvanced);
						return null;
					}
					outStr = Marshal.PtrToStringAnsi(ptr);
					// This uses the same float-or-string rule as the single-value case above,
					// applied to each item.
					if(floatVal != 0 || outStr.Length == 0)
					{
						ExtendedImageInfoContainerValueFloat info = new ExtendedImageInfoContainerValueFloat();
						info.SetValue(floatVal);
						extendedInfo.Values.Add(info);
					}
					else
					{
						ExtendedImageInfoContainerValueString info = new ExtendedImageInfoContainerValueString();
						info.SetValue(outStr);
						extendedInfo.Values.Add(info);
					}
				}
			}
			// The selectors are restored on success too, so this method leaves the device's
			// current capability selection as it found it.
			SetOriginalCapValues(origCapability, origCapAdvanced);
			return extendedInfo;
		}
		
		/// <summary>
		/// Resets capability and capAdvanced back to what they were originally
		/// </summary>
		/// <param name="origCapability">Original capability Id</param>
		/// <param name="origCapAdvanced">Original advanced id</param>
		private void SetOriginalCapValues(int origCapability, int origCapAdvanced)
		{
			// The return codes are ignored here, so a failed restore is never reported and cannot
			// hide the error that led to it.
			WorkerImports.WorkerSetCapability(twainDeviceId, origCapability);
			WorkerImports.WorkerSetCapAdvanced(twainDeviceId, origCapAdvanced);
		}


		/// <summary>
		/// Releases the resources for the TDevice object.
		/// </summary>
		public void Dispose()
		{
		}
	}
}
