/*
 * Exposes four application identity strings (manufacturer, product family, product name and
 * version info) as properties that read and write directly through the native worker layer. Every
 * call is addressed by the device handle given at construction. Nothing is cached on the managed
 * side, so each get or set is exactly one native call. A non-success status is passed to
 * ErrorHandler together with the handle. Getters receive a pointer to an ANSI string and convert
 * it, setters pass the managed string as is, and Dispose does no work, so the handle is not
 * released by this class.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Identity strings the application reports to the TWAIN source.
	/// </summary>
	public class ApplicationIdentity : IDisposable
	{
		
		/// <summary>
		/// Handle of the device instance that every native call in this class is addressed to; it
		/// is set once by the internal constructor and never changed afterwards.
		/// </summary>
		private nint twainDeviceId = IntPtr.Zero;
		internal ApplicationIdentity(nint instanceID)
		{
			twainDeviceId = instanceID;
		}

		/// <summary>
		/// Gets or sets the Manufacturer string for the application identity.
		/// </summary>
		[Description("Gets or sets the Manufacturer string for the application identity."), Browsable(false), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Manufacturer 
		{
			get 
			{
				int status = 0;
				
				string tempString = "";
				nint responseString;

				// The native getter hands back a pointer rather than a managed string, so the text
				// only becomes usable after the conversion below.
				status = WorkerImports.WorkerGetManufacturer(twainDeviceId, out responseString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				// Marshal.PtrToStringAnsi reads characters up to the first null terminator and
				// returns null for a zero pointer, so this getter can return null rather than an
				// empty string.
				tempString = Marshal.PtrToStringAnsi(responseString);
				
				return tempString;
			}
			
			set 
			{
				int status=0;

				string myManufacturer = value;

				// The value is passed on unchanged, null included; no length or content check
				// happens on the managed side.
				status = WorkerImports.WorkerSetManufacturer(twainDeviceId, myManufacturer);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}


		/// <summary>
		/// Gets or sets the Product Family string for the application identity.
		/// </summary>
		[Description("Gets or sets the Product Family string for the application identity."), Browsable(false), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string ProductFamily 
		{
			get 
			{
				int status = 0;
				
				string tempString = "";
				nint responseString;

				// Same pattern as Manufacturer: one native read per access, so reading the
				// property twice costs two native calls and may see different values if the native
				// side changed in between.
				status = WorkerImports.WorkerGetProductFamily(twainDeviceId, out responseString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				tempString = Marshal.PtrToStringAnsi(responseString);
				
				return tempString;
			}
			
			set 
			{
				int status=0;

				string myProductFamily = value;

				status = WorkerImports.WorkerSetProductFamily(twainDeviceId, myProductFamily);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}


		/// <summary>
		/// Gets or sets the Product Name string for the application identity.
		/// </summary>
		[Description("Gets or sets the Product Name string for the application identity."), Browsable(false), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string ProductName 
		{
			get 
			{
				int status = 0;
				
				string tempString = "";
				nint responseString;

				status = WorkerImports.WorkerGetProductName(twainDeviceId, out responseString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				tempString = Marshal.PtrToStringAnsi(responseString);
				
				return tempString;
			}
			
			set 
			{
				int status=0;

				string myProductName = value;

				status = WorkerImports.WorkerSetProductName(twainDeviceId, myProductName);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}


		/// <summary>
		/// Gets or sets the Version Information string for the application identity.
		/// </summary>
		[Description("Gets or sets the Version Information string for the application identity."), Browsable(false), DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string VersionInfo 
		{
			get 
			{
				int status = 0;
				
				string tempString = "";
				nint responseString;

				// The version text is read back fresh on every access; this class never holds a
				// copy that could go stale.
				status = WorkerImports.WorkerGetVersionInfo(twainDeviceId, out responseString);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
				tempString = Marshal.PtrToStringAnsi(responseString);
				
				return tempString;
			}
			
			set 
			{
				int status=0;

				string myVersionInfo = value;

				status = WorkerImports.WorkerSetVersionInfo(twainDeviceId, myVersionInfo);
				if (status != Constants.SUCCESS)
				{
					ErrorHandler.HandleError(twainDeviceId, status);
				}
			}
		}

		/// <summary>
		/// Clean up resources
		/// </summary>
		public void Dispose()
		{
		}
	}
}
