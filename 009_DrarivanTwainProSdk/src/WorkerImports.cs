/*
 * Declares the native entry points of a worker library and loads and unloads that library from an
 * embedded resource. Each extern binds to the file named in its DllImport attribute, which is the
 * same string GetWorkerDllName returns. Most imports take an object handle, while a few take the
 * workspace handle made by WorkerInitialize. LoadWorkerDllFromResource picks a 32-bit or 64-bit
 * resource name by pointer size and passes both names and the TPGUID constant to a WorkerLoader,
 * recording success in workerDllLoaded. UnloadWorkerDll terminates that loader and clears the
 * flag, and both methods lock on the type so the flag and the loader field always change together.
 */
using System;
using System.Runtime.InteropServices;
using System.IO;
using Drarivan.Loader.Net;

namespace Drarivan.TwainProSdk
{
	// class wrapping internal calls into TwainPRO DLL
	internal class WorkerImports
	{
		/// <summary>
		/// Passed unchanged as the second argument to WorkerLoaderInitialize; nothing else in this
		/// class reads it.
		/// </summary>
		private const string TPGUID = "{C9CA37C5-3B95-4198-B542-B089C75BD827}";
		/// <summary>
		/// Loader for the current load, replaced by LoadWorkerDllFromResource whenever
		/// workerDllLoaded is false and terminated by UnloadWorkerDll; it is only read or written
		/// inside lock(typeof(WorkerImports)).
		/// </summary>
		private static WorkerLoader workerLoader;
		/// <summary>
		/// True from a successful WorkerLoaderInitialize until the next UnloadWorkerDll; it stays
		/// false if initialization throws, so a later load call retries with a fresh loader.
		/// </summary>
		private static bool workerDllLoaded = false;
           
		// 
        // Initialization and General Routines
        //

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerInitialize (out IntPtr workspaceId, string componentName, int controlType);

		/// <summary>
		/// Takes the workspace handle from WorkerInitialize by value and hands back a second handle
		/// through its out parameter.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerInitialize2 (IntPtr workspaceId, out IntPtr dwPegID);

		/// <summary>
		/// Takes no handle at all; its bool return is marshaled by default as a four-byte Win32
		/// BOOL, not a one-byte value.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern bool WorkerCanDestroy ();

		/// <summary>
		/// Takes the workspace handle rather than an object handle, pairing with WorkerInitialize
		/// and WorkerCreateHelperWindow.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerDestroyWorkspace (IntPtr workspaceId);

		/// <summary>
		/// Produces the object handle (twainproID) that the dwID parameter of most later imports
		/// expects; WorkerDestroyTwainPro takes such a handle back.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerInitializeTwainPro (IntPtr workspaceId, out IntPtr twainproID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerDestroyTwainPro (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetDebug (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetDebug (IntPtr dwID, int newVal);

		/// <summary>
		/// The value arrives as a BSTR; the interop marshaler copies it into a managed string and
		/// frees the native BSTR, so the caller holds no native memory afterwards.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerGetDebugLogFile (IntPtr dwID, [MarshalAs(UnmanagedType.BStr)] out string pVal);

		/// <summary>
		/// CharSet.Unicode sends newVal as a UTF-16 wide string.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSetDebugLogFile (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetErrorLevel (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetErrorLevel (IntPtr dwID, int newVal);

		/// <summary>
		/// Callback type for WorkerSetDesignRun; a delegate passed this way becomes a native
		/// function pointer, so the caller must keep the delegate referenced for as long as the
		/// library may call it.
		/// </summary>
		internal delegate bool DesignRunProc (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetDesignRun (IntPtr dwID, DesignRunProc pfnDR, IntPtr dwUser);
		
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerUnlockRuntime (IntPtr dwID, int pw0, int pw1, int pw2, int pw3);

		/// <summary>
		/// Unlike WorkerUnlockRuntime, which takes four 32-bit integers, this takes a single wide
		/// string.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerUnlockWeb (IntPtr dwID, string unlockString);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetRunTime (IntPtr dwID, int dwMode);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetEvaluationMode (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetEvaluationMode (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerOpenSession (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerStartSession (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetAppWindow (IntPtr dwID, IntPtr hWnd);

		// Get the helper window associated with this workspace.
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerCreateHelperWindow (IntPtr workspaceId, out IntPtr hWnd);

		/// <summary>
		/// Callback signature for WorkerSetNotify: the native side supplies the object handle, a
		/// message number and a data word and receives an int back; the same delegate lifetime rule
		/// as for DesignRunProc applies.
		/// </summary>
		internal delegate int NOTIFYPROC (IntPtr dwID, int dwMsg, int dwData);

		/// <summary>
		/// Registers the callback and a window handle in one call.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetNotify (IntPtr dwID, NOTIFYPROC callback, IntPtr hWnd);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSaveFile (IntPtr dwID, string fileName);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSaveSettings (IntPtr dwID, string fileName);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerLoadSettings (IntPtr dwID, string fileName);

		/// <summary>
		/// Resolutions come back as float, while the width, height, bit depth, pixel type and
		/// compression imports below return int.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIResX (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIResY (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIWidth (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIHeight (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIBPP (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetIPixelType (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetICompression (IntPtr dwID, out int pVal);

		/// <summary>
		/// This and the next two imports return raw native handles through IntPtr;
		/// WorkerDisposeGDIResource accepts a GDI object handle together with the object handle.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGethDib (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGethImage (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGethBitmap (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerDisposeGDIResource (IntPtr dwID, IntPtr gdiObject);

		/// <summary>
		/// The text comes back as a bare IntPtr; no string conversion or freeing happens at this
		/// boundary, so the caller converts the pointer itself.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetProductName (IntPtr dwID, out IntPtr pVal);

		/// <summary>
		/// No CharSet is set on this import, so newVal is marshaled with the DllImport default,
		/// ANSI, unlike the Unicode string setters above.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetProductName (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetProductFamily (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetProductFamily (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetManufacturer (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetManufacturer (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetVersionInfo (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetVersionInfo (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSelectSource (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetMaxImages (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetMaxImages (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerCloseSession (IntPtr dwID);

		/// <summary>
		/// The out bool is marshaled as a four-byte Win32 BOOL, as are the other bool parameters in
		/// this class.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetShowUI (IntPtr dwID, out bool pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetShowUI (IntPtr dwID, bool newVal);

		// 
		// Supporting Save Methods
		//

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJPEGLumFactor (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJPEGChromFactor (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJPEGSubSampling (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJPEGProgressive (IntPtr dwID, bool newVal);

		/// <summary>
		/// Also uses default ANSI string marshaling, while the FTP user, FTP password and proxy
		/// setters that follow declare CharSet.Unicode.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetPICPassword (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSetFTPUserName (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSetFTPPassword (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSetProxyServer (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerCancelPendingXfers (IntPtr dwID);

		/// <summary>
		/// The count arrives as an int through the out parameter.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetPendingXfers (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveTIFFCompression (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSavePDFCompression (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSavePDFSwapBlackAndWhite (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJBIG2EncodeModeCompression (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJBIG2FileOrgCompression (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJBIG2InvertedRegion (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveJBIG2LoosenessCompression (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveMultiPage (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetDataSourceCount (IntPtr dwID, out int pVal);

		/// <summary>
		/// Returns one entry per call, selected by Index, as a bare IntPtr; reading several entries
		/// takes one call per index.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetDataSourceList (IntPtr dwID, int Index, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetDataSource (IntPtr dwID, int Index);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCurrentDataSource (IntPtr dwID, out int pVal);

		// 
		// Support Scanner Methods
		//

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerOpenDSM (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerDisplayUI (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapability (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapability (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapType (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapSupported (IntPtr dwID, out bool pVal);

		/// <summary>
		/// The value, default, min, max and step getters all return a float through the out
		/// parameter, while the type, count and support getters use int or bool.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapValue (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapDefault (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapMin (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapMax (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapStep (IntPtr dwID, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapNumItems (IntPtr dwID, out int pVal);

		/// <summary>
		/// Reads one float item per call by index; WorkerGetCapNumItems returns its int count in a
		/// separate call.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapItem (IntPtr dwID, int Index, out float pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetTwainConditionCode (IntPtr dwID, out int pVal);

		/// <summary>
		/// Description text comes back as an IntPtr that the caller converts.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetTwainConditionDescription (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapTypeOut (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapValueOut (IntPtr dwID, float newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapMinOut (IntPtr dwID, float newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapMaxOut (IntPtr dwID, float newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapNumItemsOut (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapItemOut (IntPtr dwID, int Index, float newVal);

		/// <summary>
		/// Takes only the object handle, unlike the Out setters before it, which each carry one
		/// value or one indexed item.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapOut (IntPtr dwID);

		/// <summary>
		/// A single call returns all four edges as out floats in left, top, right, bottom order,
		/// the same order WorkerSetImageLayout takes them.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetImageLayout (IntPtr dwID, out float pImageLeft, out float pImageTop, out float pImageRight, out float pImageBottom);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetImageLayout (IntPtr dwID, float ImageLeft, float ImageTop, float ImageRight, float ImageBottom);

		/// <summary>
		/// Indexed description returned as an IntPtr, one index per call.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapDesc (IntPtr dwID, int Index, out IntPtr pVal);

		// 
		// Support Image Methods
		//

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerGetCaption (IntPtr dwID, [MarshalAs(UnmanagedType.BStr)] out string pVal);

		/// <summary>
		/// CharSet.Unicode, matching the BStr getter above it.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm",CharSet=CharSet.Unicode)]
		internal static extern int WorkerSetCaption (IntPtr dwID, string newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCaptionLeft (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCaptionLeft (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCaptionTop (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCaptionTop (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCaptionWidth (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCaptionWidth (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCaptionHeight (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCaptionHeight (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetHAlign (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetHAlign (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetVAlign (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetVAlign (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetShadowText (IntPtr dwID, out bool pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetShadowText (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetClipCaption (IntPtr dwID, out bool pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetClipCaption (IntPtr dwID, bool newVal);

		/// <summary>
		/// The colour travels as a single int in both directions.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetForeColor (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetForeColor (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerCopyToClipboard (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerCutToClipboard (IntPtr dwID);

		// 
		// Support Extended Capability Methods
		//

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetEnableExtCaps (IntPtr dwID, out bool pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetEnableExtCaps (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCloseOnCancel (IntPtr dwID, out bool pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCloseOnCancel (IntPtr dwID, bool newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapAdvanced (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapAdvanced (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapExtInfoCount (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapExtInfoIndex (IntPtr dwID, int newVal);

		/// <summary>
		/// Both this and the indexed variant below return the string as an IntPtr for the caller to
		/// convert.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapString (IntPtr dwID, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetCapItemString (IntPtr dwID, int Index, out IntPtr pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetExtInfo (IntPtr dwID);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetTransferMode (IntPtr dwID, out int pVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetTransferMode (IntPtr dwID, int newVal);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveFileType (IntPtr dwID, int newVal);

		/// <summary>
		/// Another string import without CharSet, so ANSI marshaling applies to newVal.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetCapStringOut (IntPtr dwID, string newVal);

		// 
		// Utility Methods
		//

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerLockBuffer (IntPtr hBuffer, out IntPtr pBuffer, out int pnSize);

		/// <summary>
		/// Takes a buffer handle, not an object handle; WorkerLockBuffer takes the same kind of
		/// handle and yields a pointer and a byte count pnSize.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerUnlockAndFreeBuffer (IntPtr hBuffer);

		/// <summary>
		/// All three offset imports name their value dwMode, but this setter carries a bool while
		/// the getter and the other setter carry an int.
		/// </summary>
		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveUseIFDOffset (IntPtr dwID, bool dwMode);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerGetSaveIFDOffset (IntPtr dwID, out int dwMode);

		[DllImport("Drarivan.TwainPro6.Common.6.0.18.0.ssm")]
		internal static extern int WorkerSetSaveIFDOffset (IntPtr dwID, int dwMode);

		/// <summary>
		/// Returns exactly the library name used in every DllImport attribute above; it is passed
		/// as the first argument to WorkerLoaderInitialize.
		/// </summary>
		private static String  GetWorkerDllName()
		{
			return "Drarivan.TwainPro6.Common.6.0.18.0.ssm";
		}
		
		/// <summary>
		/// Chooses the embedded resource by process width; both names differ only in the Common or
		/// Common64 part.
		/// </summary>
		private static String GetWorkerDllResourceName()
		{
			// Example: a 64-bit process sees IntPtr.Size == 8 and takes the Common64 name; any
			// other size, including 4 in a 32-bit process, takes the name ending in the same file
			// name as GetWorkerDllName.
			if(IntPtr.Size == 8)
			{	
				return "Drarivan.TwainProSdk.Drarivan.TwainPro6.Common64.6.0.18.0.ssm";
			}
			else
			{	
				return "Drarivan.TwainProSdk.Drarivan.TwainPro6.Common.6.0.18.0.ssm";
			}
		}
		
		// load the internal code DLL from the embedded resource
		internal static void LoadWorkerDllFromResource()
		{
			// Serializes load and unload so a concurrent UnloadWorkerDll cannot terminate the
			// loader or clear the flag between the check and the initialization below.
			lock(typeof(WorkerImports))
			{
				// A new loader is stored only when the engine is not already loaded.
				// UnloadWorkerDll terminates whichever loader was stored last.
				if(!workerDllLoaded)
					workerLoader = new Drarivan.Loader.Net.WorkerLoader();
			
				// The flag is tested again inside the try, so a caller arriving after a successful
				// load neither creates a loader nor initializes a second time.
				try
				{ 
					if(!workerDllLoaded)
					{
						// Arguments in order: the import library name, the TPGUID constant and the
						// bitness-specific resource name.
						workerLoader.WorkerLoaderInitialize(GetWorkerDllName(), TPGUID, GetWorkerDllResourceName());
						// Set only after initialization returns; if it throws, the flag stays
						// false and the loader just created stays stored until the next call
						// replaces it.
						workerDllLoaded = true;
					}
				}
				catch(Drarivan.Loader.Net.WorkerLoaderException e)
				{
					// was DLL possibly locked?
					if(File.Exists(workerLoader.GetExtractionNameAndPath()))
					{
						// Reached when the loader failed but the file at its extraction path
						// exists; this new exception replaces the loader exception, so the
						// loader's own message is not carried along.
						throw new InternalErrorException("Could not initialize TwainPRO, are all of the correct files on this PC?");
					}
					else
					{				
						// No extracted file is present, so the loader exception propagates.
						throw e;
					}					
				}
				catch(Exception e)
				{
					// Any other exception from initialization propagates with its type unchanged.
					throw e;
				}
			}
		}
		
		/// <summary>
		/// Terminates the stored loader only after a successful load; calling it twice, or before
		/// any load, does nothing.
		/// </summary>
		internal static void UnloadWorkerDll ()
		{
			lock(typeof(WorkerImports))
			{
				if(workerDllLoaded)
				{
					workerLoader.WorkerLoaderTerminate();
					// After this, the next LoadWorkerDllFromResource creates a new loader and
					// initializes again.
					workerDllLoaded = false;
				}
			}
		}
	} // end class WorkerImports
}
