using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Drawing;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Represents a TWAIN device session handled by the worker component.
	/// </summary>
	public class TwainDevice : IDisposable
	{
        #region private members
		const int WM_USER = 0x0400;
		/// <summary>
		/// WM_USER is 0x0400, which is 1024, so WM_PRESCAN is 1224, WM_POSTSCAN 1225 and
		/// WM_CLOSEDSREQ 1226. These must equal the message numbers the worker sends to the notify
		/// callback.
		/// </summary>
		const int WM_PRESCAN = WM_USER + 200;
		const int WM_POSTSCAN = WM_USER + 201;
		const int WM_CLOSEDSREQ = WM_USER + 202;
		/// <summary>
		/// Matched in NotifyProcCallback to answer the worker's request for the caption font.
		/// </summary>
		const int WM_GETFONT = 0x0031;
        const int USELESS_PARAM = 17;
        /// <summary>
        /// Passed to ErrorHandler when the worker reports a capability as unsupported, so callers
        /// get the same handling as for a worker error code.
        /// </summary>
        const int CAP_NOT_SUPPORTED_ERROR = 7040;

		private IntPtr twainDeviceId = IntPtr.Zero;
        #endregion


        #region public properties 
        /// <summary>
		/// Holds properties and values to identify the TWAIN application and the version of the SDK top level worker component.
		/// </summary>
		[Browsable(false)]
		public ApplicationIdentity ApplicationIdentity
		{
            get { return myAppId; }
		}


		/// <summary>
		/// Defines the text that will appear in the information box when the 
		/// ID Button is selected.
		/// </summary>
		[Browsable(false)]
		public Caption Caption
		{
			get { return myCaption; }
		}

		/// <summary>
		/// Specifies the type of data returned in the image transfer phase of a TWAIN session.
		/// </summary>
		[DefaultValue(TransferMode.TwsxNative), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Description("Gets or sets the transfer mode for scanning.")]
		public TransferMode TransferMode
		{
			get 
			{
				int returnValue = 0;
				int mode = 0;
				returnValue = WorkerImports.WorkerGetTransferMode (twainDeviceId, out mode);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
				// The int is cast without a range check, so a mode outside the enum's members is
				// returned as is. If HandleError returns after a failure, mode 0 is returned.
				return (TransferMode) mode;
			}
			set	
			{
				int returnValue = 0;
				int mode = (int)value;
				returnValue = WorkerImports.WorkerSetTransferMode(twainDeviceId, mode);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}

			}
		}

		/// <summary>
		/// Caller can use the MaximumImages property to specify the maximum 
		/// number of images desired from a TWAIN Data Source that supports multiple image scanning.
		/// The Data Source will return no more than this number of images during a single scanning operation.
		/// </summary>
		[Description("Gets or sets the maximum number of images expected from a TWAIN Data Source that supports multiple image scanning."), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DefaultValue(-1)]
		public int MaximumImages
		{
			get
			{
				int returnValue = 0;
				int maximumImages = 0;
				returnValue = WorkerImports.WorkerGetMaxImages (twainDeviceId, out maximumImages);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
				return maximumImages;
			}
			set
			{
				int returnValue = 0;
				int maximumImages = value;
				returnValue = WorkerImports.WorkerSetMaxImages (twainDeviceId, maximumImages);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
			}
		}

		/// <summary>
		/// Gets or Sets the Data Source User Interface flag.
		/// </summary>
		[DefaultValue(true), Description("Gets or sets the Data Source User Interface flag."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool ShowUserInterface
		{
			get 
			{
				int returnValue = 0;
				bool showUI = false;
				returnValue = WorkerImports.WorkerGetShowUI (twainDeviceId, out showUI);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
				return showUI;
			}
			set
			{
				int returnValue = 0;
				bool showUI = value;
				returnValue = WorkerImports.WorkerSetShowUI (twainDeviceId, showUI);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
			}
		}
		/// <summary>
		/// Enables the extended capabilities TWCAP_FEEDPAGE and TWCAP_CLEARPAGE.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DefaultValue(true), Description("Enables the extended capabilities TWCAP_FEEDPAGE and TWCAP_CLEARPAGE.")]
		public bool EnableExtendedCapabilities
		{
			get
			{
				int returnValue = 0;
				bool enabled = false;
				returnValue = WorkerImports.WorkerGetEnableExtCaps(twainDeviceId, out enabled);
				if (returnValue !=0)
				{
					ErrorHandler.HandleError(twainDeviceId, returnValue);
				}
				return enabled;
			}
			set
			{
				int returnValue = 0;
				bool enabled = value;
				returnValue = WorkerImports.WorkerSetEnableExtCaps(twainDeviceId, enabled);
				if (returnValue !=0)
				{
					ErrorHandler.HandleError(twainDeviceId, returnValue);
				}	
			}
		}



		/// <summary>
		/// Specifies whether the TWAIN User Interface should be closed when an operation is cancelled.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DefaultValue(false), Description("Specifies whether the TWAIN User Interface should be closed when the operation is cancelled.")]
		public bool CloseOnCancel
		{
			get 
			{
				int returnValue = 0;
				bool closeOnCancel = false;
				returnValue = WorkerImports.WorkerGetCloseOnCancel (twainDeviceId, out closeOnCancel);
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
				return closeOnCancel;
			}
			set 
			{
				int returnValue = 0;
				bool closeOnCancel = value;
				returnValue = WorkerImports.WorkerSetCloseOnCancel (twainDeviceId, closeOnCancel);	
				if (returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
			}
		}

        /// <summary>
        /// Gets or sets the Image Layout rectangle for the current Data Source.
        /// </summary>
        [Description("Gets or sets the Image Layout rectangle for the current Data Source."), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public RectangleF ImageLayout
        {
            get
            {
                int returnValue = 0;
                float left = 0;
                float top = 0;
                float right = 0;
                float bottom = 0;

                returnValue = WorkerImports.WorkerGetImageLayout(twainDeviceId, out left, out top, out right, out bottom);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                }
                // The worker reports edges while RectangleF holds a size. For example, left 1, top
                // 2, right 8.5 and bottom 11 become a rectangle at (1, 2) sized 7.5 by 9.
                return new RectangleF(left, top, right - left, bottom - top);
            }
            set
            {
                int returnValue = 0;
                // Right and Bottom are computed as X + Width and Y + Height, so the worker
                // receives edges again.
                float left = value.Left;
                float top = value.Top;
                float right = value.Right;
                float bottom = value.Bottom;
                returnValue = WorkerImports.WorkerSetImageLayout(twainDeviceId, left, top, right, bottom);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                }
            }

        }
		
        #endregion
        #region Events
        /// <summary>
		/// Fires when an image transfer has completed.
		/// </summary>
		/// <param name="sender">The TwainDevice which generated the ScannedEvent.</param>
		/// <param name="eventArgs">Object which holds the scanned image.</param>
		public event ScannedEventHandler Scanned
		{
			// Synchronized locks on this instance, so adding and removing handlers from different
			// threads cannot lose a subscription in the non-atomic delegate combine.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { scannedEvent += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove{ scannedEvent -= value; }
		}
        private ScannedEventHandler scannedEvent;

		/// <summary>
		/// Fires before the caller should capture the scanned data.
		/// </summary>
		/// <param name="sender">TwainDevice which generated the ScanningEvent.</param>
		/// <param name="eventArgs">Object which holds the ScannedImageData.</param>
		public event ScanningEventHandler Scanning 
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add { preScanEvent += value; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove { preScanEvent -= value; }
        }

        private ScanningEventHandler preScanEvent;
        #endregion

        #region Constructors and Destructor
        /// <summary>
        /// Constructor.
        /// </summary>
        /// <param name="workspace">TwainPro instance that is hosting this TwainDevice.</param>
        public TwainDevice(TwainPro workspace)
        {
            // Initialize has to run before the two wrappers are built, since it is what sets
            // twainDeviceId.
            Initialize(workspace);
            myAppId = new ApplicationIdentity(twainDeviceId);
            myCaption = new Caption(twainDeviceId);
        }

        /// <summary>
        /// Destructor.
        /// </summary>
        ~TwainDevice()
        {
            // Runs only when Dispose was never called, since Dispose suppresses finalization. In
            // that case the worker instance is destroyed on the finalizer thread.
            Dispose(false);
        }

        #endregion

        #region Private Methods
        /// <summary>
		/// Creates the worker instance that identifies this TwainDevice and
		/// registers the notification callback.
		/// </summary>
		private void Initialize(TwainPro workspace)
		{
            // Locks on the type, not the instance, so worker instances are created one at a time
            // across every TwainDevice in the AppDomain. The finally block releases the lock even
            // when HandleError throws.
            System.Threading.Monitor.Enter(typeof(TwainDevice));

			int returnValue=0;

            try
            {

                // The worker instance must exist first. Every later call here, and
                // ApplicationIdentity and Caption in the constructor, are keyed by the
                // twainDeviceId it returns.
                returnValue = WorkerImports.WorkerInitializeTwainPro(workspace.Worker, out twainDeviceId);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);			
                }

                returnValue = WorkerImports.WorkerSetRunTime(twainDeviceId, workspace.GetDRMode());
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);			
                }

                returnValue = WorkerImports.WorkerSetAppWindow(twainDeviceId, workspace.ParentWindowHandle);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);			
                }

                // This ensures that the delegate will not be garbage collected (.NET PINVOKE)
                notifyProcCallback = new WorkerImports.NOTIFYPROC(this.NotifyProcCallback);
                // The delegate is kept in notifyProcCallback for the life of this object because
                // the worker holds only a native pointer to it. A local variable would let the
                // garbage collector reclaim it while scan messages can still arrive.
                WorkerImports.WorkerSetNotify(twainDeviceId, notifyProcCallback, new IntPtr(0));
            }
            finally
            {
                System.Threading.Monitor.Exit(typeof(TwainDevice));
            }
        }

        #endregion

        #region private members
        private ApplicationIdentity myAppId;
        private Caption myCaption;
        private WorkerImports.NOTIFYPROC notifyProcCallback;
        private IntPtr captionFontHandle = IntPtr.Zero;
        private Font captionFontSource;

        [DllImport("gdi32.dll")]
        private static extern bool DeleteObject(IntPtr hObject);

        /// <summary>
        /// Returns the caption font handle, creating it only when the caption font changes.
        /// </summary>
        private int GetCaptionFontHandle()
        {
            Font font = Caption.Font;
            if (captionFontHandle == IntPtr.Zero || !font.Equals(captionFontSource))
            {
                if (captionFontHandle != IntPtr.Zero)
                {
                    DeleteObject(captionFontHandle);
                }
                captionFontHandle = font.ToHfont();
                captionFontSource = font;
            }
            return captionFontHandle.ToInt32();
        }
        #endregion

        #region public methods

        /// <summary>
		/// Open a thread which has no other active threads associated with it. 
		/// Opens a connection to the worker component.  
		/// The application should not make any calls to the worker (or driver) while the session is closed.
		/// </summary>
		public void OpenSession()
		{
			int returnValue=0;
			// If HandleError returns rather than throws, a failure here is not seen by the caller.
			returnValue = WorkerImports.WorkerOpenSession(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}
			return;
		}

		/// <summary>
		/// Opens communication to the TWAIN driver, and loads the list of installed Data Sources
        /// into the Source List. This method can be used to select the default Data Source without
        /// bringing up the TWAIN user interface
		/// </summary>
		public void StartSession()
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerStartSession(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);	
				return;
			}
			return;
		}

		/// <summary>
		/// Brings up the TWAIN user interface which displays the list of TWAIN Data Sources 
		/// installed on this computer, and alllows the user to select one. This method 
		/// is mainly used to allow the user to select or configure a TWAIN Data Source.
		/// </summary>
		public void SelectSource()
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerSelectSource(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}
			return;
		}

		/// <summary>
		/// Opens the TWAIN Data Source Manager.  This method loads the DSM and loads the 
		/// list of installed Data Sources into the Source List.  It does not display the 
		/// TWAIN User Interface so no selection or configuration of Data Sources is possible.
		/// This method can be used to select the default Data Source without bringing up 
		/// the TWAIN user interface.  
		/// </summary>
		public void OpenDataSourceManager()
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerOpenDSM(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}
			return;
		}
        
		/// <summary>
		/// Shows the TWAIN Data Source User Interface. Depending on the value of the CloseOnCancel property
		/// the UI may remain displayed on the CANCEL button.
		/// </summary>
		public void DisplayUserInterface()
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerDisplayUI(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}
			return;
		}

		/// <summary>
		/// Saves the settings of the Data Source (and any associated array state) 
		/// for the current session to a file.  The settings for the current session 
		/// are retained until they are restored by using SaveSettings, but are not 
		/// stored to a file until they are saved with a call to SaveSettings, 
		/// until the CloseSession method is called, or until the program terminates.
		/// </summary>
		/// <param name="filename">Name of the settings file.</param>
		public void SaveSettings(String filename)
		{
			int returnValue=0;
			// filename is passed to the worker unchanged; no path check is made here.
			returnValue = WorkerImports.WorkerSaveSettings(twainDeviceId, filename);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
			}
			return;
		}

		/// <summary>
		/// Loads the settings of the Data Source (and any associated array state) 
		/// for the current session from the given file.
		/// </summary>
		/// <param name="filename">Name of the settings file.</param>
		/// <remarks>Load settings that were saved from the Scan UI or with a call to SaveSettings.</remarks>
		public void LoadSettings(String filename)
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerLoadSettings(twainDeviceId, filename);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
			}
			return;	
		}


		/// <summary>
		/// Closes the TWAIN session by closing the connection to the worker 
		/// process, but does not unload the DSM.  Should close the session 
		/// even in an abnormal exit from the thread that originally issued the 
		/// WorkerOpenSession.  The DSM cannot be unloaded if a Data Source is still connected.
		/// </summary>
		public void CloseSession()
		{
			int returnValue=0;
			returnValue = WorkerImports.WorkerCloseSession(twainDeviceId);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}
			return;
		}

		/// <summary>
		/// Check if a specified capability is supported.
		/// </summary>
		/// <param name="capability">Capability to determine if supported.</param>
		/// <returns>True if supported or False if not.</returns>
		public bool IsCapabilitySupported(Capability capability)
		{
			int returnValue=0;

            // Standard capabilities are selected by their worker index from
            // GetWorkerValueForCapability, not by their raw code.
            returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, GetWorkerValueForCapability(capability));
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return false;
			}

			bool temp=false;
			returnValue = WorkerImports.WorkerGetCapSupported(twainDeviceId, out temp);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
			}
			return temp;
		}

		/// <summary>
		/// Check if a specified capability is supported.
		/// </summary>
		/// <param name="capability">Capability to determine if supported.</param>
		/// <returns>True if supported or False if not.</returns>
		public bool IsCapabilitySupported(AdvancedCapability capability)
		{
			int returnValue=0;

			// Advanced capabilities are selected in two steps: 100 first, then the code itself
			// through WorkerSetCapAdvanced. GetCapabilityContainerType and SetCapability use the
			// same sequence.
			returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, 100);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return false;
			}

			returnValue = WorkerImports.WorkerSetCapAdvanced(twainDeviceId, (int)capability);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, returnValue);
				return false;
			}

			bool temp=false;
			returnValue = WorkerImports.WorkerGetCapSupported(twainDeviceId, out temp);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
			}
			return temp;
		}

		/// <summary>
		/// Check if an advanced capability is supported.
		/// </summary>
		/// <param name="capability">Capability to determine if supported.</param>
		/// <returns>True if supported or False if not.</returns>
		public bool IsCapabilitySupported(int capability)
		{
			int returnValue=0;

			returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, 100);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return false;
			}

			returnValue = WorkerImports.WorkerSetCapAdvanced(twainDeviceId, capability);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId, returnValue);
				return false;
			}

			bool temp=false;
			returnValue = WorkerImports.WorkerGetCapSupported(twainDeviceId, out temp);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
			}
			return temp;
		}

		/// <summary>
		/// Returns the container type for a specified capability.
		/// </summary>
		/// <param name="capability">Capability to get.</param>
		/// <returns>Value of the container type retrieved. 
		/// 0 -> ONE VALUE
		/// 1 -> ENUM
		/// 2 -> RANGE
		/// 3 -> ARRAY</returns>
		private int GetCapabilityContainerType(int capability)
		{
			// Result codes follow the doc comment: 0 is one value, 1 enum, 2 range and 3 array. If
			// HandleError returns after a failure, the default 0 comes back, which GetCapability
			// reads as a one-value container.
			int returnValue=0;
			int containerType = 0;
			bool isSupported=false;
            // GetCapability reads every capability through this advanced path, including values
            // cast from Capability. A standard capability is therefore selected here by its raw
            // code, not by its worker index.
            returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, 100);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return containerType;
			}

			returnValue = WorkerImports.WorkerSetCapAdvanced(twainDeviceId, capability);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return containerType;
			}

			returnValue = WorkerImports.WorkerGetCapSupported(twainDeviceId, out isSupported);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return containerType;
			}	

			if (isSupported)
			{
				returnValue = WorkerImports.WorkerGetCapType(twainDeviceId,out containerType);
				if(returnValue != 0)
				{
					ErrorHandler.HandleError(twainDeviceId,returnValue);
				}
			}
			else
			{
				ErrorHandler.HandleError(twainDeviceId, CAP_NOT_SUPPORTED_ERROR);
				return containerType;
			}
			return containerType;
		}

		/// <summary>
		/// Returns the capabilities' container for a Capability
		/// </summary>
		/// <param name="capability">Capability to get.</param>
		/// <returns>Returns one of the following containers, based on the container type
		/// of the specified Capability. <list type="bullet"><item>CapabilityContainerOneValueFloat</item>
		/// <item>CapabilityContainerOneValueString</item>
		/// <item>CapabilityContainerEnum</item><item>CapabilityContainerRange</item>
		/// <item>CapabilityContainerArray</item></list></returns>
		public CapabilityContainer GetCapability(Capability capability)
		{
			return GetCapability((int)capability);
		}

		/// <summary>
		/// Returns the capabilities' container for a specified advanced capability.
		/// </summary>
		/// <param name="capability">Advanced Capability to get.</param>
		/// <returns>Returns one of the following containers, based on the container type
		/// of the specified Capability. <list type="bullet"><item>CapabilityContainerOneValueFloat</item>
		/// <item>CapabilityContainerOneValueString</item>
		/// <item>CapabilityContainerEnum</item><item>CapabilityContainerRange</item>
		/// <item>CapabilityContainerArray</item></list></returns>
		public CapabilityContainer GetCapability(AdvancedCapability capability)
		{
			return GetCapability((int)capability);
		}

		/// <summary>
		/// Returns the capabilities' container for an advanced capability.
		/// </summary>
		/// <param name="capability">Advanced capability to get.</param>
		/// <returns>Returns one of the following containers, based on the container type
		/// of the specified Capability. <list type="bullet"><item>CapabilityContainerOneValueFloat</item>
		/// <item>CapabilityContainerOneValueString</item>
		/// <item>CapabilityContainerEnum</item><item>CapabilityContainerRange</item>
		/// <item>CapabilityContainerArray</item></list></returns>
		public CapabilityContainer GetCapability(int capability)
		{
            int returnValue = 0;

            // Get the container type of the capability.
			int capaContainerType = GetCapabilityContainerType(capability);
			CapabilityContainer capaContainer = null;

            float fltValue = 0;
			string strValue = "";
            IntPtr strBuffer;

			// A type other than 0 to 3 matches no case, and null is returned.
			switch (capaContainerType)
			{
                case 0: // One value
                    // Get the current value.
                    returnValue = WorkerImports.WorkerGetCapValue(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return null;
                    }

                    // Get the current string (for enumerated types with descriptions)
                    returnValue = WorkerImports.WorkerGetCapString(twainDeviceId, out strBuffer);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return null;
                    }
                    // PtrToStringAnsi copies the characters, so the managed string stays valid
                    // whatever the worker later does with its buffer.
                    strValue = Marshal.PtrToStringAnsi(strBuffer);

                    // Check if the value is using actual value or description.
                    if (fltValue == 0 && strValue != "")
                    {
                        // A zero value with a non-empty string means the worker returned a
                        // description instead of a number. For example, 0 with "Auto" gives a
                        // string container, while 300 with any string, or 0 with an empty string,
                        // gives a float container.
                        capaContainer = new CapabilityContainerOneValueString(capability);
                        CapabilityContainerOneValueString capaContainerString = (CapabilityContainerOneValueString)capaContainer;
                        capaContainerString.Value = strValue;
                        capaContainer = capaContainerString;
                    }
                    else
                    {
                        capaContainer = new CapabilityContainerOneValueFloat(capability);
                        CapabilityContainerOneValueFloat capaContainerFloat = (CapabilityContainerOneValueFloat)capaContainer;
                        capaContainerFloat.Value = fltValue;
                        capaContainer = capaContainerFloat;
                    }
                    break;

				case 1:// Enumerated 
					int items=0;
					returnValue = WorkerImports.WorkerGetCapNumItems(twainDeviceId, out items);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return capaContainer;
					}
					capaContainer = new CapabilityContainerEnum(capability);
					CapabilityContainerEnum capaContainerEnum = (CapabilityContainerEnum)capaContainer;
					// With 0 items the loop does not run, and InitializeProperties is never
					// called.
					capaContainerEnum.InitializeCollection(items);
					for(int i=0;i<items;i++)
					{
						// Get the value first.
						returnValue = WorkerImports.WorkerGetCapItem(twainDeviceId, i, out fltValue);
						if (returnValue != 0)
						{
							ErrorHandler.HandleError(twainDeviceId,returnValue);
							// A failure reading an item returns null instead of the partly filled
							// enum.
							return null;
						}

						// Now, get the string.
						returnValue = WorkerImports.WorkerGetCapItemString(twainDeviceId, i, out strBuffer);
						if (returnValue != 0)
						{
							ErrorHandler.HandleError(twainDeviceId,returnValue);
							return null;
						}

						strValue = Marshal.PtrToStringAnsi(strBuffer);
						// The description is usually returned when the value is 0 and description is returned
						// as a non-empty string.
						if (fltValue != 0 || strValue.Length == 0)
						{
							// The first item decides how the current and default values are read.
							// They are read only once, at index 0.
							if (i == 0)
							{
								// Get the default value.
								float fltDefaultValue = 0;
								returnValue = WorkerImports.WorkerGetCapDefault (twainDeviceId, out fltDefaultValue);
								if (returnValue != 0)
								{
									ErrorHandler.HandleError(twainDeviceId,returnValue);
									// Reached only at index 0, before any item is added, so
									// capaContainer still refers to the empty enum.
									return capaContainer;
								}

								// Get the current value.
								float fltCurrValue = 0;
								returnValue = WorkerImports.WorkerGetCapValue (twainDeviceId, out fltCurrValue);
								if (returnValue != 0)
								{
									ErrorHandler.HandleError(twainDeviceId,returnValue);
									return capaContainer;
								}
								capaContainerEnum.InitializeProperties (fltCurrValue,fltDefaultValue);
							}

							// The value was returned, no description.
							capaContainer =	new CapabilityContainerOneValueFloat(capability);
							CapabilityContainerOneValueFloat oneValFlt=(CapabilityContainerOneValueFloat)capaContainer;
							oneValFlt.Value = fltValue;
							// capaContainer serves as a scratch variable for each item and is set
							// back to the enum after the loop.
							capaContainerEnum.Values.Add (oneValFlt);
						}
						else
						{
							if (i == 0)
							{
								// Get the current description.
								string currDescription="";
								returnValue = WorkerImports.WorkerGetCapString (twainDeviceId, out strBuffer);
								if (returnValue != 0)
								{
									ErrorHandler.HandleError(twainDeviceId,returnValue);
									return capaContainer;
								}
								currDescription = Marshal.PtrToStringAnsi (strBuffer);
								CapabilityContainerOneValueString oneValStr=new CapabilityContainerOneValueString(capability);
								oneValStr.Value = currDescription;
								// For description items no default is read; an empty string is
								// passed in the default's place.
								capaContainerEnum.InitializeProperties (currDescription,"");
							}
							
							// The description was returned.
							capaContainer =	new CapabilityContainerOneValueString(capability);
							CapabilityContainerOneValueString oneValStr2=(CapabilityContainerOneValueString)capaContainer;
							oneValStr2.Value = strValue;
							capaContainerEnum.Values.Add(oneValStr2); 
						}
					}
					capaContainer = capaContainerEnum;
					break; 
                    
                case 2: // Range
                    capaContainer = new CapabilityContainerRange(capability);
                    CapabilityContainerRange capaContainerRange = (CapabilityContainerRange)capaContainer;

                    // Fields are read in the order default, current, minimum, maximum, step. An
                    // early return hands back a range with only the earlier fields filled.
                    returnValue = WorkerImports.WorkerGetCapDefault(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return capaContainer;
                    }
                    capaContainerRange.SetDefault(fltValue);

                    returnValue = WorkerImports.WorkerGetCapValue(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return capaContainer;
                    }
                    capaContainerRange.Value = fltValue;

                    returnValue = WorkerImports.WorkerGetCapMin(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                    }
                    capaContainerRange.Minimum = fltValue;

                    returnValue = WorkerImports.WorkerGetCapMax(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return capaContainer;
                    }
                    capaContainerRange.Maximum = fltValue;

                    returnValue = WorkerImports.WorkerGetCapStep(twainDeviceId, out fltValue);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return capaContainer;
                    }
                    capaContainerRange.SetStep(fltValue);

                    capaContainer = capaContainerRange;
                    break;
                case 3: // Array
                    // items is the variable declared in case 1; all switch sections share one
                    // scope, and the out argument assigns it here.
                    returnValue = WorkerImports.WorkerGetCapNumItems(twainDeviceId, out items);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return capaContainer;
                    }
                    capaContainer = new CapabilityContainerArray(capability);
                    CapabilityContainerArray capaContainerArray = (CapabilityContainerArray)capaContainer;
                    capaContainerArray.Initialize(items);
                    for (int i = 0; i < items; i++)
                    {
                        returnValue = WorkerImports.WorkerGetCapItem(twainDeviceId, i, out fltValue);
                        if (returnValue != 0)
                        {
                            ErrorHandler.HandleError(twainDeviceId, returnValue);
                            return null;
                        }

                        // Now, get the string.
                        IntPtr ptrBuffer;
                        returnValue = WorkerImports.WorkerGetCapItemString(twainDeviceId, i, out ptrBuffer);
                        if (returnValue != 0)
                        {
                            ErrorHandler.HandleError(twainDeviceId, returnValue);
                            return null;
                        }

                        strValue = Marshal.PtrToStringAnsi(ptrBuffer);
                        // The description is usually returned when the value is 0 and description is returned
                        // as a non-empty string.
                        if (fltValue != 0 || strValue == "")
                        {
                            // Same split as the enum case: a non-zero value, or no string, gives a
                            // float item; otherwise the item holds the description.
                            capaContainer = new CapabilityContainerOneValueFloat(capability);
                            CapabilityContainerOneValueFloat oneValFlt = (CapabilityContainerOneValueFloat)capaContainer;
                            oneValFlt.Value = fltValue;
                            capaContainerArray.Values.Add(oneValFlt);
                        }
                        else
                        {
                            capaContainer = new CapabilityContainerOneValueString(capability);
                            CapabilityContainerOneValueString oneValStr2 = (CapabilityContainerOneValueString)capaContainer;
                            oneValStr2.Value = strValue;
                            capaContainerArray.Values.Add(oneValStr2);
                        }
                    }
                    capaContainer = capaContainerArray;
                    break;
            }
			return capaContainer;
		}
        /// <summary>
		/// Sets the value for a capability (unlike the TWAIN spec).
		/// </summary>
		/// <param name="capabilityContainer">The capability container holding the
		/// value to set.</param>
		public void SetCapability(CapabilityContainer capabilityContainer)
		{
			int returnValue=0;
			CapabilityContainerOneValueFloat oneValFlt = null;
			CapabilityContainerOneValueString oneValStr = null;

            // A null container throws here, before anything is sent to the worker.
            if (capabilityContainer.IsUsingAdvancedCap())
            {
                // this is an advanced cap
                returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, 100);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                    return;
                }

                returnValue = WorkerImports.WorkerSetCapAdvanced(twainDeviceId, capabilityContainer.Capability);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                    return;
                }
            }
            else
            {
                // this is a standard cap
                returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, GetWorkerValueForCapability((Capability)capabilityContainer.Capability));
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                    return;
                }
            }

			bool isSupported=false;
			returnValue = WorkerImports.WorkerGetCapSupported(twainDeviceId, out isSupported);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return;
			}

			// Unsupported capabilities are not written. They are reported with
			// CAP_NOT_SUPPORTED_ERROR instead.
			if (isSupported)
			{
				if (capabilityContainer is CapabilityContainerOneValueFloat)
				{
					oneValFlt = (CapabilityContainerOneValueFloat)capabilityContainer;
					// one value
					returnValue = WorkerImports.WorkerSetCapTypeOut(twainDeviceId, 0);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
					returnValue = WorkerImports.WorkerSetCapValueOut(twainDeviceId, oneValFlt.Value);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
				}
				else if (capabilityContainer is CapabilityContainerEnum)
				{
					CapabilityContainerEnum capEnum = (CapabilityContainerEnum)capabilityContainer;
					// An enum whose current value is a description returns here without writing
					// anything and without raising an error.
					if (capEnum.CurrentValue is CapabilityContainerOneValueString)
					{
						// we cannot do set capability for a capability of type ENUM, with value as string...
						return;
					}
					returnValue = WorkerImports.WorkerSetCapTypeOut (twainDeviceId, 1);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
					// The current value and every listed value are cast to the float container, so
					// an enum holding a string item throws InvalidCastException.
					returnValue = WorkerImports.WorkerSetCapValueOut (twainDeviceId, ((CapabilityContainerOneValueFloat) capEnum.CurrentValue).Value);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}

					returnValue = WorkerImports.WorkerSetCapNumItemsOut (twainDeviceId, capEnum.Values.Count);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
					for (int i=0;i<capEnum.Values.Count;i++)
					{
						returnValue = WorkerImports.WorkerSetCapItemOut (twainDeviceId, i, ((CapabilityContainerOneValueFloat) capEnum.Values[i]).Value);
						if (returnValue != 0)
						{
							ErrorHandler.HandleError(twainDeviceId,returnValue);
							return;
						}
					}
				}
				else if (capabilityContainer is CapabilityContainerRange)
				{
					CapabilityContainerRange capRange = (CapabilityContainerRange)capabilityContainer; 
					returnValue = WorkerImports.WorkerSetCapTypeOut (twainDeviceId, 2);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}

					returnValue = WorkerImports.WorkerSetCapValueOut (twainDeviceId, capRange.Value);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}

					returnValue = WorkerImports.WorkerSetCapMinOut (twainDeviceId, capRange.Minimum);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}

					returnValue = WorkerImports.WorkerSetCapMaxOut (twainDeviceId, capRange.Maximum);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
				}
				else if (capabilityContainer is CapabilityContainerArray)
				{
					CapabilityContainerArray capArr = (CapabilityContainerArray)capabilityContainer; 
                    // Only the first element is checked for a string. The array must hold at least
                    // one value, and a later string element throws InvalidCastException at the
                    // cast below.
                    if (capArr.Values[0] is CapabilityContainerOneValueString)
                    {
                        // we cannot do set capability for a capability of type ARRAY, with value as string...
                        return;
                    }

					// array
					returnValue = WorkerImports.WorkerSetCapTypeOut (twainDeviceId, 3);
					if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}

					returnValue = WorkerImports.WorkerSetCapNumItemsOut (twainDeviceId, capArr.Values.Count);
                    if (returnValue != 0)
					{
						ErrorHandler.HandleError(twainDeviceId,returnValue);
						return;
					}
					for (int i=0;i<capArr.Values.Count;i++)
					{
						returnValue = WorkerImports.WorkerSetCapItemOut (twainDeviceId, i, ((CapabilityContainerOneValueFloat) capArr.Values[i]).Value);
						if (returnValue != 0)
						{
							ErrorHandler.HandleError(twainDeviceId,returnValue);
							return;
						}
					}
				}
                else if (capabilityContainer is CapabilityContainerOneValueString)
                {
                    oneValStr = (CapabilityContainerOneValueString)capabilityContainer;
                    // one value
                    returnValue = WorkerImports.WorkerSetCapTypeOut(twainDeviceId, 0);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return;
                    }
                    returnValue = WorkerImports.WorkerSetCapStringOut(twainDeviceId, oneValStr.Value);
                    if (returnValue != 0)
                    {
                        ErrorHandler.HandleError(twainDeviceId, returnValue);
                        return;
                    }
                }
                // Called once after the type-specific Out calls, whatever the container kind. Any
                // earlier failure returns before reaching it.
                returnValue = WorkerImports.WorkerSetCapOut(twainDeviceId);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                    return;
                }

			}
			else
			{
				ErrorHandler.HandleError(twainDeviceId, CAP_NOT_SUPPORTED_ERROR);
			}
		}

		/// <summary>
		/// Returns the Capability description. This is used to retrieve the
		/// descriptions for different values in an Enumeration Capability
		/// Container.
		/// </summary>
		/// <param name="capability">Capability to retrieve the description from.</param>
		/// <param name="index">Index of the value for the capability.</param>
		/// <returns>The value for the description.</returns>
		public string GetCapabilityConstantDescription(Capability capability, int index)
		{
			int returnValue=0;
			string desc = "";
            // Selected by worker index, as in IsCapabilitySupported(Capability); index then picks
            // one value within that capability.
            returnValue = WorkerImports.WorkerSetCapability(twainDeviceId, GetWorkerValueForCapability(capability));
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return "";
			}

            IntPtr strBuffer;
			returnValue = WorkerImports.WorkerGetCapDesc(twainDeviceId, index, out strBuffer);
			if (returnValue != 0)
			{
				ErrorHandler.HandleError(twainDeviceId,returnValue);
				return "";
			}
			desc = Marshal.PtrToStringAnsi(strBuffer);
			return desc;
		}

		/// <summary>
		/// Returns the actual value passed in the Set Capability to the worker
		/// driver for Scan UI capabilities that are not a one to one mapping
		/// with the internal capability values.
		/// </summary>
		/// <param name="capabilityEnum">Capability to set.</param>
		/// <returns>Value corresponding to the capability to be passed to the 
		/// worker component.</returns>
		internal int GetWorkerValueForCapability(Capability capabilityEnum)
		{
			// Maps 31 Capability codes to the indexes 0 to 30. For standard capabilities,
			// WorkerSetCapability receives these indexes, not the codes.
			switch(capabilityEnum)
			{
				case Capability.IcapAutoBright:
					return 0;
				case Capability.IcapBrightness:
					return 1;
				case Capability.IcapContrast:
					return 2;
				case Capability.IcapGamma:
					return 3;
				case Capability.IcapPhysicalWidth:
					return 4;
				case Capability.IcapPhysicalHeight:
					return 5;
				case Capability.IcapPixelType:
					return 6;
				case Capability.IcapRotation:
					return 7;
				case Capability.IcapUnits:
					return 8;
				case Capability.IcapXNativeResolution:
					return 9;
				case Capability.IcapYNativeResolution:
					return 10;
				case Capability.IcapXResolution:
					return 11;
				case Capability.IcapYResolution:
					return 12;
				case Capability.IcapXScaling:
					return 13;
				case Capability.IcapYScaling:
					return 14;
				case Capability.CapDeviceOnline:
					return 15;
				case Capability.CapIndicators:
					return 16;
				case Capability.IcapLampstate:
					return 17;
				case Capability.CapUIControllable:
					return 18;
				case Capability.CapXferCount:
					return 19;
				case Capability.CapAutoFeed:
					return 20;
				case Capability.CapAutoScan:
					return 21;
				case Capability.CapClearPage:
					return 22;
				case Capability.CapDuplex:
					return 23;
				case Capability.CapDuplexEnabled:
					return 24;
				case Capability.CapFeederEnabled:
					return 25;
				case Capability.CapFeederLoaded:
					return 26;
				case Capability.CapFeedPage:
					return 27;
				case Capability.CapPaperDetectable:
					return 28;
				case Capability.IcapBitDepth:
					return 29;
				case Capability.IcapSupportedSizes:
					return 30;
			}
			return 0;
		}

        /// <summary>
        /// Gets the unique TWAIN device id.
        /// </summary>
        /// <returns>A unique TWAIN device identifier.</returns>
        internal IntPtr GetTwainDeviceId()
        {
            return twainDeviceId;
        }
        #endregion

        #region NotifyProc converation and processing methods
        /// <summary>
		/// Processes the Notify messages sent to the callback by the worker driver.
		/// </summary>
		/// <param name="dwID">ID for the driver.</param>
		/// <param name="dwMsg">Message sent to the notify proc.</param>
		/// <param name="dwUser"></param>
		/// <returns>The result of the scan notifications, the caption font handle for
		/// the font request, and 0 for any other message.</returns>
		private int NotifyProcCallback(IntPtr dwID, int dwMsg, int dwUser)
		{
			// The return value goes back to the worker. For the scan messages it is 1 to cancel
			// and 0 to continue. For WM_GETFONT it is the font handle. Every other message,
			// WM_CLOSEDSREQ included, gets 0.
			switch(dwMsg)
			{
				case WM_PRESCAN:
					return OnPreScan();
				case WM_POSTSCAN:
					return OnPostScan();
				case WM_GETFONT:
					return GetCaptionFontHandle();

				default:
					return 0;
			}
		}

        /// <summary>
        /// Checks if anyone subscribed to the Scanning event and pass scanned image data
        /// to that event.
        /// </summary>
        /// <returns>Integer to indicate whether the event data for the subscribed event
        /// has the Cancel property set (1) or not (0).</returns>
        private int OnPreScan()
        {
            // With no subscriber nothing is read from the worker and 0 is returned, so the
            // transfer continues.
            if (preScanEvent != null)
            {
                int returnValue = 0;
                int pendingXfers = 0;
                ScanningEventArgs e = new ScanningEventArgs();
                // If HandleError returns instead of throwing, pendingXfers stays 0 and the handler
                // is still raised.
                returnValue = WorkerImports.WorkerGetPendingXfers(twainDeviceId, out pendingXfers);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                }
                e.SetPendingTransfers(pendingXfers);
                // Reset before each raise. A handler sets it to true to make Convert.ToInt32
                // return 1, which NotifyProcCallback hands back to the worker as a cancel.
                e.Cancel = false;
                e.ScannedImageData = new ScannedImageData(twainDeviceId);
                preScanEvent(this, e);
                return Convert.ToInt32(e.Cancel);
            }
            return 0;
        }

        /// <summary>
        /// Checks if anyone subscribed to the Scanned event and passes the scanned image to that event.
        /// </summary>
        /// <returns>Integer to indicate whether the event data for the subscribed event
        /// has the Cancel property set (1) or not (0).</returns>	
        private int OnPostScan()
        {
            // Same contract as OnPreScan: 0 without a subscriber, otherwise 1 when a handler set
            // Cancel.
            if (scannedEvent != null)
            {
                int returnValue = 0;
                int pendingXfers = 0;
                ScannedEventArgs e = new ScannedEventArgs();
                returnValue = WorkerImports.WorkerGetPendingXfers(twainDeviceId, out pendingXfers);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                }
                e.SetPendingTransfers(pendingXfers);
                e.Cancel = false;
                e.ScannedImage = new ScannedImage(twainDeviceId);
                scannedEvent(this, e);
                return Convert.ToInt32(e.Cancel);
            }
            return 0;
        }
        #endregion

        #region IDisposable Members
        /// <summary>
        /// Dispose of managed resources.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        private void Dispose(bool disposing)
        {
            // The guard and the zeroing below mean repeated calls destroy the worker instance at
            // most once. The disposing flag does not change what is released.
            if (twainDeviceId != IntPtr.Zero)
            {
                // Destroy the worker instance
                int returnValue = WorkerImports.WorkerDestroyTwainPro(twainDeviceId);
                if (returnValue != 0)
                {
                    ErrorHandler.HandleError(twainDeviceId, returnValue);
                }
                // From here on, every wrapper call on this object passes IntPtr.Zero to the
                // worker.
                twainDeviceId = IntPtr.Zero;
            }
            if (captionFontHandle != IntPtr.Zero)
            {
                DeleteObject(captionFontHandle);
                captionFontHandle = IntPtr.Zero;
            }
        }
        #endregion
    }
}
