/*
 * Declares the native worker's entry points and loads the worker library, at most once per
 * process, from a resource in this assembly. LoadWorkerDllFromResource picks the 32- or 64-bit
 * resource and gives it to WorkerLoader along with the single library name that every DllImport
 * here binds to. Almost every entry point takes the instance as its first argument, returns an int
 * or long result code of the kind ErrorHandler.HandleNotateError accepts, and hands data back
 * through out or ref parameters. The delegate types are the callbacks that the worker is given
 * through the WrkrSet...Event and proc registration calls.
 */
using System;
using System.Runtime.InteropServices;
using Drarivan.Common;
using Drarivan.Loader.Net;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// The native worker's entry points, declared as the component's files call them, and the
	/// loading of the worker from this assembly's resources.
	/// </summary>
	internal class WorkerImports
	{
		/// <summary>
		/// The DllImport runtime resolves this name when an entry point is first called, not when
		/// the class loads. LoadWorkerDllFromResource passes this same name to the loader as its
		/// first argument, whichever bitness's resource it reads.
		/// </summary>
		private const string Worker = WorkerName.workerDLL;
		/// <summary>
		/// Handed to the loader with the worker's name; the worker is unpacked under it.
		/// </summary>
		private const string NXGUID = "{5B0E8A1C-6D3F-4B52-9A47-2C81F0D6E3B9}";
		/// <summary>
		/// The static field keeps the loader object reachable after LoadWorkerDllFromResource
		/// returns. It is assigned only inside the lock.
		/// </summary>
		private static WorkerLoader workerLoader;
		/// <summary>
		/// This flag is read and written only under the lock. It becomes true only after
		/// WorkerLoaderInitialize has returned without throwing.
		/// </summary>
		private static bool workerDllLoaded = false;

		/// <summary>
		/// Fails on a platform that the worker does not support.
		/// </summary>
		internal WorkerImports()
		{
			// The check runs when an instance is built. LoadWorkerDllFromResource is static and
			// does not make this check itself.
			WorkerLoader.CheckSupportedPlatform();
		}

		internal static void LoadWorkerDllFromResource()
		{
			// The lock makes the check and the load one step. Two threads arriving together load
			// once, and the second one finds the flag already true.
			lock (typeof(WorkerImports))
			{
				// Every call after a successful load returns here without touching the loader.
				if (workerDllLoaded)
					return;
				// Each attempt builds a new loader. If WorkerLoaderInitialize throws, the flag
				// stays false, so a later call builds another loader and tries again.
				workerLoader = new WorkerLoader();
				// IntPtr.Size is 8 in a 64-bit process. That process reads the resource
				// "Drarivan.NotateXpressSdk." + worker64DLL, while a 32-bit process reads
				// "Drarivan.NotateXpressSdk." + workerDLL.
				workerLoader.WorkerLoaderInitialize(Worker, NXGUID, "Drarivan.NotateXpressSdk." + (IntPtr.Size == 8 ? WorkerName.worker64DLL : WorkerName.workerDLL));
				// This is set last so that a throw from the line above leaves the flag false.
				workerDllLoaded = true;
			}
		}

		/// <summary>
		/// Win32 DeleteObject frees a GDI handle, such as the HFONT handles that the font entry
		/// points below pass as IntPtr. It returns false when the handle is not valid or is still
		/// selected into a device context.
		/// </summary>
		[DllImport("gdi32.dll")] internal static extern bool DeleteObject(IntPtr hObject);

		/// <summary>
		/// When a delegate is passed to an extern method, the worker receives a function pointer
		/// that stays valid only while the delegate object is reachable. A registered delegate must
		/// therefore stay referenced for as long as the worker may call it.
		/// </summary>
		internal delegate void CurrentLayerChangeEventProc(long Instance, int LayerHandle);
		/// <summary>
		/// The bool return value is marshalled as a 4-byte Win32 BOOL, so the worker sees 0 or 1.
		/// </summary>
		internal delegate bool DesignRunProc(IntPtr pNotate);
		internal delegate void DroppedEventProc(int Instance, string DroppedData);
		/// <summary>
		/// The ref string lets the handler write a password that goes back to the worker for the
		/// named layer.
		/// </summary>
		internal delegate void GetLayerPasswordEventProc(int Instance, string LayerName, ref string Password);
		internal delegate void ItemChangedEventProc(int Instance, int LayerHandle, int SequenceNumber, int Attribute);
		internal delegate void LayerRestoredEventProc(int Instance, int LayerHandle);
		/// <summary>
		/// This is the only callback that returns a value to the worker. It is registered through
		/// WrkrSetLayersCollectionProc, which takes no slot.
		/// </summary>
		internal delegate int LayersCollectionProc(int SpareVal);
		/// <summary>
		/// Coordinates arrive as doubles, and the new ones go back through ref IntPtr.
		/// MappingOutputEventProc works the other way round: ints arrive and doubles go back
		/// through ref.
		/// </summary>
		internal delegate void MappingInputEventProc(int Instance, double X, double Y, ref IntPtr NewX, ref IntPtr NewY);
		internal delegate void MappingOutputEventProc(int Instance, int X, int Y, ref double NewX, ref double NewY);
		/// <summary>
		/// It has the same menu, tool, topMenuId, subMenuId, user1 and user2 parameters that
		/// WrkrMenuAddItem takes.
		/// </summary>
		internal delegate void MenuEventProc(int Instance, int Menu, int Tool, int TopMenuId, int SubMenuId, int User1, int User2, int LayerHandle, int SequenceNumber);
		internal delegate void RunmodeEventProc(int Instance, int Type, int LayerHandle, int SequenceNumber, int Parm1, int Parm2, int Parm3, int Parm4);
		internal delegate void StampingEventProc(int Instance);
		internal delegate void ToolbarCloseEventProc(int Instance);
		internal delegate void ToolbarEventProc(int Instance, int Tool, int LayerHandle);
		internal delegate void ToolbarOpenEventProc(int Instance, IntPtr Handle);
		/// <summary>
		/// The device context arrives as an int named hdc, together with the area to draw and the
		/// element's layer, sequence number and user long.
		/// </summary>
		internal delegate void UserDrawEventProc(int Instance, int hdc, int X, int Y, int Width, int Height, int LayerHandle, int SequenceNumber, int UserLong);
		internal delegate void UserGroupCreatedEventProc(int Instance, int LayerHandle, int GroupId);
		internal delegate void UserGroupDestroyedEventProc(int Instance, int LayerHandle, int GroupId);

		/// <summary>
		/// EntryPoint binds the native export WrkrSetDesignRun to the C# name SetDesignRun. Its
		/// user value is an IntPtr, while the event setters below take an int.
		/// </summary>
		[DllImport(Worker, EntryPoint = "WrkrSetDesignRun")] internal static extern int SetDesignRun(long notateId, DesignRunProc ptrDesignRun, IntPtr user);
		[DllImport(Worker)] internal static extern int WrkrBrand(long notateId, int bitsPerPixel);
		[DllImport(Worker)] internal static extern int WrkrBringToFrontElement(long notateId, int layerId);
		[DllImport(Worker)] internal static extern int WrkrCopyElement(long notateId, int layerId);
		[DllImport(Worker)] internal static extern int WrkrCopyLayer(long notateId, int layerID);
		/// <summary>
		/// The new instance comes back as an out IntPtr, while every later entry point takes the
		/// instance as a long. On a 32-bit process the IntPtr value widens into the long.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrCreateANotate(out IntPtr notateId);
		/// <summary>
		/// The id of the new layer comes back through layerID. The layer-scoped calls take that id
		/// as layerId.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrCreateLayer(long notateId, out int layerID);
		[DllImport(Worker)] internal static extern int WrkrCutElement(long notateId, int layerId);
		[DllImport(Worker)] internal static extern int WrkrDeleteElementSelected(long notateId, int layerId);
		[DllImport(Worker)] internal static extern int WrkrDeleteLayer(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrDestroyNotate(long notateId);
		/// <summary>
		/// Points, the bounding rectangle, the font and user data are set on an element id from
		/// WrkrElementCreate. These calls take no layer, unlike the WrkrPrg item calls.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrElementAddPoint(long notateId, long elementId, int x, int y);
		[DllImport(Worker)] internal static extern int WrkrElementCreate(long notateId, out long elementId);
		[DllImport(Worker)] internal static extern int WrkrElementDestroy(long notateId, long value);
		/// <summary>
		/// Appending gives back a second id through layerElementId, separate from the elementId
		/// that was passed in.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrElementLayerAppend(long notateId, int layerId, long elementId, out long layerElementId);
		[DllImport(Worker)] internal static extern int WrkrElementSetBoundingRect(long notateId, long elementId, int left, int top, int right, int bottom);
		[DllImport(Worker)] internal static extern int WrkrElementSetFont(long notateId, long elementId, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrElementUserDataAdd(long notateId, long elementId, string key, string keyVal);
		[DllImport(Worker)] internal static extern int WrkrForceAllUpdate(long notateId);
		/// <summary>
		/// With default marshalling, an out bool is a 4-byte Win32 BOOL. The worker writes 32 bits,
		/// and any nonzero value reads as true.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetAllowPaint(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetAllowUserGrouping(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetCurrentLayer(long notateId, out int layerID);
		[DllImport(Worker)] internal static extern int WrkrGetDebug(long notateId, out bool value);
		/// <summary>
		/// No CharSet is given, so strings marshal as ANSI. For an out string, the marshaller
		/// copies the native string and frees the buffer with CoTaskMemFree, so the worker has to
		/// allocate returned strings with the COM task allocator.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetDebugLogFile(long notateId, out string value);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultAttribute(long notateId, int attribute, out long value);
		/// <summary>
		/// Unlike the out string getters, ref string also passes the caller's current string into
		/// the worker before reading the result back.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetDefaultAttributeString(long notateId, int attribute, ref string value);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultButtonFont(long notateId, out IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultNoteFont(long notateId, out IntPtr logFontStruct);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultRulerFont(long notateId, out IntPtr pLogFontSave);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultStampFont(long notateId, out IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrGetDefaultTextFont(long notateId, out IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrGetErrorLevel(long notateId, out int value);
		/// <summary>
		/// WrkrGetNextLayer takes no position, so the worker keeps the walk's position per
		/// instance. A first call has to start each walk before any next call.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetFirstLayer(long notateId, out int layerId);
		[DllImport(Worker)] internal static extern int WrkrGetImageMappingDimensions(long notateId, out int width, out int height);
		[DllImport(Worker)] internal static extern int WrkrGetIsRefuseEvents(long notateId, out bool refuseEvents);
		/// <summary>
		/// This returns its code as a long rather than an int. HandleNotateError(long) takes it
		/// without a cast, as it does for WrkrIsElementPasteAvailable and WrkrPrgDeleteItem.
		/// </summary>
		[DllImport(Worker)] internal static extern long WrkrGetIsSelection(long notateId, int layerId, out bool isSelectionReturn);
		[DllImport(Worker)] internal static extern int WrkrGetLargeIcons(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetLayerAttributeBool(long notateId, int layerId, int attribute, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetLayerAttributeString(long notateId, int layerId, int attribute, out string value);
		[DllImport(Worker)] internal static extern int WrkrGetLayerFont(long notateId, int layerId, int attribute, out IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrGetNextLayer(long notateId, out int layerId);
		[DllImport(Worker)] internal static extern int WrkrGetObjectAttributeBool(long notateId, int layerId, long elementId, int attribute, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetObjectAttributeLong(long notateId, int layerId, long elementId, int attribute, out long value);
		[DllImport(Worker)] internal static extern int WrkrGetObjectAttributeString(long notateId, int layerId, long elementId, int attribute, out string value);
		/// <summary>
		/// Among the object attribute getters, this is the only one whose value comes back as a
		/// DateTime rather than a bool, long or string.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetObjectAttributeVariant(long notateId, int layerId, long elementId, int attribute, out DateTime value);
		[DllImport(Worker)] internal static extern int WrkrGetPassword(long notateId, int layerID, out string value);
		/// <summary>
		/// The tool attribute calls address a tool within a layer. The WrkrGetToolDefaultAttribute
		/// family below takes only the tool, with no layer.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGetToolAttributeBool(long notateId, int layerId, int tool, int attribute, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetToolAttributeLong(long notateId, int layerId, int tool, int attribute, out long value);
		[DllImport(Worker)] internal static extern int WrkrGetToolAttributeString(long notateId, int layerId, int tool, int attribute, ref string value);
		[DllImport(Worker)] internal static extern int WrkrGetToolbarActivated(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetToolbarHeight(long notateId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGetToolbarHwnd(long notateId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGetToolbarWidth(long notateId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGetToolDefaultAttribute(long notateId, int tool, int attribute, out long value);
		[DllImport(Worker)] internal static extern int WrkrGetToolDefaultAttributeBool(long notateId, int tool, int attribute, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetToolDefaultAttributeString(long notateId, int tool, int attribute, ref string value);
		[DllImport(Worker)] internal static extern int WrkrGetUpdate(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGetUseCursorType(long notateId, int cursor, out int value);
		[DllImport(Worker)] internal static extern int WrkrGetUseCustomCursorType(long notateId, int cursor, int tool, out int value);
		/// <summary>
		/// Group calls address a group by layerId and groupId. Adding and removing items pass the
		/// element id as a long.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGrpAddItem(long notateId, int layerId, int groupId, long value);
		/// <summary>
		/// The name and userLong are given when the group is created, and the new group's id comes
		/// back through groupId.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGrpCreateGroup(long notateId, int layerId, string name, int userLong, out int groupId);
		[DllImport(Worker)] internal static extern int WrkrGrpDestroyGroup(long notateId, int layerId, int value);
		/// <summary>
		/// Groups and their items follow the same first-then-next walk as layers. The item walk
		/// hands element ids back as int.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGrpGetFirstGroupID(long notateId, int layerId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGrpGetFirstItem(long notateId, int layerId, int groupId, out int element);
		[DllImport(Worker)] internal static extern int WrkrGrpGetName(long notateId, int layerId, int groupId, out string value);
		[DllImport(Worker)] internal static extern int WrkrGrpGetNextGroupID(long notateId, int layerId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGrpGetNextItem(long notateId, int layerId, int groupId, out int element);
		[DllImport(Worker)] internal static extern int WrkrGrpGetRect(long notateId, int layerId, int groupId, out int left, out int top, out int right, out int bottom);
		[DllImport(Worker)] internal static extern int WrkrGrpGetSelected(long notateId, int layerId, int groupId, out bool groupSelect);
		[DllImport(Worker)] internal static extern int WrkrGrpGetUserLong(long notateId, int layerId, int groupId, out int value);
		[DllImport(Worker)] internal static extern int WrkrGrpGetUserString(long notateId, int layerId, int groupId, out string value);
		[DllImport(Worker)] internal static extern int WrkrGrpGetYoked(long notateId, int layerId, int groupId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrGrpInvert(long notateId, int layerId, int groupId);
		[DllImport(Worker)] internal static extern int WrkrGrpMirror(long notateId, int layerId, int groupId);
		[DllImport(Worker)] internal static extern int WrkrGrpRemoveItem(long notateId, int layerId, int groupId, long value);
		[DllImport(Worker)] internal static extern int WrkrGrpSetName(long notateId, int layerId, int groupId, string value);
		[DllImport(Worker)] internal static extern int WrkrGrpSetRect(long notateId, int layerId, int groupId, int left, int top, int right, int bottom);
		[DllImport(Worker)] internal static extern int WrkrGrpSetSelected(long notateId, int layerId, int groupId, bool value);
		[DllImport(Worker)] internal static extern int WrkrGrpSetUserLong(long notateId, int layerId, int groupId, int value);
		[DllImport(Worker)] internal static extern int WrkrGrpSetUserString(long notateId, int layerId, int groupId, string value);
		[DllImport(Worker)] internal static extern int WrkrGrpSetYoked(long notateId, int layerId, int groupId, bool value);
		/// <summary>
		/// User data is a set of key and value string pairs kept for a group. The layer, page and
		/// layer item families follow the same Add, Delete, Find, FindFirst and FindNext shape, and
		/// FindFirst and FindNext return a key and its value together.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrGrpUserDataAdd(long notateId, int layerId, int groupId, string key, string newVal);
		[DllImport(Worker)] internal static extern int WrkrGrpUserDataDelete(long notateId, int layerId, int groupId, string key);
		[DllImport(Worker)] internal static extern int WrkrGrpUserDataFind(long notateId, int layerId, int groupId, string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrGrpUserDataFindFirst(long notateId, int layerId, int groupId, out string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrGrpUserDataFindNext(long notateId, int layerId, int groupId, out string key, out string value);
		[DllImport(Worker)] internal static extern long WrkrIsElementPasteAvailable(long notateId, out bool isPasteAvailableReturn);
		[DllImport(Worker)] internal static extern int WrkrIsLayerPasteAvailable(long notateId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrLayerUserDataAdd(long notateId, int layerID, string key, string newVal);
		[DllImport(Worker)] internal static extern int WrkrLayerUserDataDelete(long notateId, int layerID, string key);
		[DllImport(Worker)] internal static extern int WrkrLayerUserDataFind(long notateId, int layerID, string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrLayerUserDataFindFirst(long notateId, int layerID, out string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrLayerUserDataFindNext(long notateId, int layerID, out string key, out string value);
		/// <summary>
		/// MarshalAs(UnmanagedType.Struct) on an object marshals it as a COM VARIANT. With ref, the
		/// caller's data goes in and whatever the worker leaves in the VARIANT comes back.
		/// WrkrLoadLayerStream also returns the new layer's id.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrLoadLayerStream(long notateId, out int layerID, [MarshalAs(UnmanagedType.Struct)] ref object input);
		[DllImport(Worker)] internal static extern int WrkrLoadStream(long notateId, [MarshalAs(UnmanagedType.Struct)] ref object input);
		/// <summary>
		/// A menu item is addressed by menu, tool, topMenuId and subMenuId. Its text and the two
		/// user values go in when it is added.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrMenuAddItem(long notateId, int menu, int tool, int topMenuId, int subMenuId, string menuText, int user1, int user2);
		[DllImport(Worker)] internal static extern int WrkrMenuChangeItem(long notateId, int menu, int tool, int topMenuId, int subMenuId, string menuText, out bool value);
		[DllImport(Worker)] internal static extern int WrkrMenuDeleteItem(long notateId, int menu, int tool, int topMenuId, int subMenuId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrMenuGetEnabled(long notateId, int menu, int tool, out bool value);
		/// <summary>
		/// The walk returns both ids of each item. WrkrMenuGetNextItemID takes no position, so it
		/// continues from the worker's last first or next call.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrMenuGetFirstItemID(long notateId, int menu, int tool, out int topMenuId, out int subMenuId);
		[DllImport(Worker)] internal static extern int WrkrMenuGetItem(long notateId, int menu, int tool, int topMenuId, int subMenuId, out string value);
		[DllImport(Worker)] internal static extern int WrkrMenuGetItemChecked(long notateId, int menu, int tool, int topMenuId, int subMenuId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrMenuGetItemEnabled(long notateId, int menu, int tool, int topMenuId, int subMenuId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrMenuGetItemVisible(long notateId, int menu, int tool, int topMenuId, int subMenuId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrMenuGetNextItemID(long notateId, int menu, int tool, out int topMenuId, out int subMenuId);
		[DllImport(Worker)] internal static extern int WrkrMenuSetEnabled(long notateId, int menu, int tool, bool enabled);
		/// <summary>
		/// The item setters take an exclusive flag next to the new state. The getters take the same
		/// four ids and return the state through an out bool.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrMenuSetItemChecked(long notateId, int menu, int tool, int topMenuId, int subMenuId, bool checkedItem, bool exclusive);
		[DllImport(Worker)] internal static extern int WrkrMenuSetItemEnabled(long notateId, int menu, int tool, int topMenuId, int subMenuId, bool enabled, bool exclusive);
		[DllImport(Worker)] internal static extern int WrkrMenuSetItemVisible(long notateId, int menu, int tool, int topMenuId, int subMenuId, bool visible, bool exclusive);
		/// <summary>
		/// These nudge calls take the layer and the element id as a long.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrNudgeDn(long notateId, int layerId, long elementId);
		[DllImport(Worker)] internal static extern int WrkrNudgeUp(long notateId, int layerId, long elementId);
		/// <summary>
		/// Page user data takes no layer or element id, only the instance.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPageUserDataAdd(long notateId, string key, string newVal);
		[DllImport(Worker)] internal static extern int WrkrPageUserDataDelete(long notateId, string key);
		[DllImport(Worker)] internal static extern int WrkrPageUserDataFind(long notateId, string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrPageUserDataFindFirst(long notateId, out string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrPageUserDataFindNext(long notateId, out string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrPasteElement(long notateId, int layerId);
		/// <summary>
		/// Pasting a layer returns the new layer's id through layerID. Pasting an element takes the
		/// target layer instead.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPasteLayer(long notateId, out int layerID);
		[DllImport(Worker)] internal static extern long WrkrPrgDeleteItem(long notateId, int layerId, long elementId);
		/// <summary>
		/// Items and selected items each have their own first-then-next walk over a layer. Ids come
		/// back as int while the item calls below take them as long.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgGetFirstItem(long notateId, int layerId, out int nElementID);
		[DllImport(Worker)] internal static extern int WrkrPrgGetFirstSelected(long notateId, int layerId, out int nElementID);
		[DllImport(Worker)] internal static extern int WrkrPrgGetItemFont(long notateId, int layerId, long elementId, out IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrPrgGetItemGroupID(long notateId, int layerId, long elementId, out int groupId);
		/// <summary>
		/// The index picks which point of the item to read. WrkrPrgSetItemPoint writes a point by
		/// the same index.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgGetItemPoint(long notateId, int layerId, long elementId, int index, out int x, out int y);
		[DllImport(Worker)] internal static extern int WrkrPrgGetItemRect(long notateId, int layerId, long elementId, out int left, out int top, out int right, out int bottom);
		[DllImport(Worker)] internal static extern int WrkrPrgGetNextItem(long notateId, int layerId, out int nElementID);
		[DllImport(Worker)] internal static extern int WrkrPrgGetNextSelected(long notateId, int layerId, out int nElementID);
		/// <summary>
		/// A ruler's length comes back as a float.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgGetRulerLength(long notateId, int layerId, long elementId, out float value);
		[DllImport(Worker)] internal static extern int WrkrPrgItemUserDataAdd(long notateId, int layerId, long elementId, string key, string newVal);
		[DllImport(Worker)] internal static extern int WrkrPrgItemUserDataDelete(long notateId, int layerId, long elementId, string key);
		[DllImport(Worker)] internal static extern int WrkrPrgItemUserDataFind(long notateId, int layerId, long elementId, string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrPrgItemUserDataFindFirst(long notateId, int layerId, long elementId, out string key, out string value);
		[DllImport(Worker)] internal static extern int WrkrPrgItemUserDataFindNext(long notateId, int layerId, long elementId, out string key, out string value);
		/// <summary>
		/// The bool is the selection state given for all items of the layer.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgSelectAll(long notateId, int layerId, bool selection);
		/// <summary>
		/// These setters address an element by id alone, with no layerId, just as the WrkrElement
		/// calls do.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgSetElementAttributeBool(long notateId, long elementId, int attribute, bool value);
		[DllImport(Worker)] internal static extern int WrkrPrgSetElementAttributeLong(long notateId, long elementId, int attribute, long value);
		/// <summary>
		/// Both overloads bind to the same export. C# picks by argument type: a long value calls
		/// this one, and a string value calls the next.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrPrgSetElementAttributeString(long notateId, long elementId, int attribute, long value);
		[DllImport(Worker)] internal static extern int WrkrPrgSetElementAttributeString(long notateId, long elementId, int attribute, string value);
		[DllImport(Worker)] internal static extern int WrkrPrgSetItemFont(long notateId, int layerId, long elementId, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrPrgSetItemPoint(long notateId, int layerId, long elementId, int index, int x, int y);
		[DllImport(Worker)] internal static extern int WrkrPrgSetItemRect(long notateId, int layerId, long elementId, int left, int top, int right, int bottom);
		/// <summary>
		/// The annotation is read from the file named by filename. WrkrStoreAnnotation writes to a
		/// named file with two extra bools.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrRetrieveAnnotation(long notateId, string filename);
		[DllImport(Worker)] internal static extern int WrkrReverse(long notateId, int layerId);
		/// <summary>
		/// The saved data comes back as a COM VARIANT through the out object. The caller receives
		/// whatever type the worker puts in it.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSaveLayerStream(long notateId, int layerId, [MarshalAs(UnmanagedType.Struct)] out object outData);
		[DllImport(Worker)] internal static extern int WrkrSaveStream(long notateId, [MarshalAs(UnmanagedType.Struct)] out object outData);
		[DllImport(Worker)] internal static extern int WrkrSelectLayer(long notateId, int layerID);
		[DllImport(Worker)] internal static extern int WrkrSendToBackElement(long notateId, int layerId);
		[DllImport(Worker)] internal static extern int WrkrSetAllowPaint(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetAllowUserGrouping(long notateId, bool value);
		/// <summary>
		/// The client window is passed as an int handle. WrkrSetClientWindowRuntime has the same
		/// signature.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSetClientWindow(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetClientWindowRuntime(long notateId, int value);
		/// <summary>
		/// Each event setter takes a slot, the delegate and an int user value. The delegate has to
		/// stay referenced after this call returns.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSetCurrentLayerChangeEvent(long notateId, int slot, CurrentLayerChangeEventProc ptrCurrentLayerChangeEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetDebug(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetDebugLogFile(long notateId, string value);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultAttribute(long notateId, int attribute, long value);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultAttributeString(long notateId, int attribute, string value);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultButtonFont(long notateId, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultNoteFont(long notateId, IntPtr logFontStruct);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultRulerFont(long notateId, IntPtr pLogFontSave);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultStampFont(long notateId, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrSetDefaultTextFont(long notateId, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrSetDroppedEvent(long notateId, int slot, DroppedEventProc ptrDroppedEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetErrorLevel(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetGetLayerPasswordEvent(long notateId, int slot, GetLayerPasswordEventProc ptrGetLayerPasswordEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetImageMappingDimensions(long notateId, int width, int height);
		[DllImport(Worker)] internal static extern int WrkrSetIsRefuseEvents(long notateId, bool refuse);
		[DllImport(Worker)] internal static extern int WrkrSetItemChangedEvent(long notateId, int slot, ItemChangedEventProc ptrItemChangedEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetLargeIcons(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetLayerAttributeBool(long notateId, int layerId, int attribute, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetLayerAttributeString(long notateId, int layerId, int attribute, string value);
		[DllImport(Worker)] internal static extern int WrkrSetLayerFont(long notateId, int layerId, int attribute, IntPtr hFont);
		[DllImport(Worker)] internal static extern int WrkrSetLayerRestoredEvent(long notateId, int slot, LayerRestoredEventProc ptrLayerRestoredEventProc, int user);
		/// <summary>
		/// This setter takes no slot, only the delegate and one int.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSetLayersCollectionProc(long notateId, LayersCollectionProc ptrLayersCollectionProc, int value);
		[DllImport(Worker)] internal static extern int WrkrSetLoadUserData(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetMappingInputEvent(long notateId, int slot, MappingInputEventProc ptrMappingInputEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetMappingOutputEvent(long notateId, int slot, MappingOutputEventProc ptrMappingOutputEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetMenuEvent(long notateId, int slot, MenuEventProc ptrMenuEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetObjectAttributeBool(long notateId, int layerId, long elementId, int attribute, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetObjectAttributeLong(long notateId, int layerId, long elementId, int attribute, long value);
		[DllImport(Worker)] internal static extern int WrkrSetObjectAttributeString(long notateId, int layerId, long elementId, int attribute, string value);
		[DllImport(Worker)] internal static extern int WrkrSetPassword(long notateId, int layerID, string value);
		[DllImport(Worker)] internal static extern int WrkrSetPreserveWangLayers(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetRunmodeEvent(long notateId, int slot, RunmodeEventProc ptrRunmodeEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetSaveMapping(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetSaveUserData(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetStampingEvent(long notateId, int slot, StampingEventProc ptrStampingEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetTIFFAnnotationType(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetToolAttributeBool(long notateId, int layerId, int tool, int attribute, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetToolAttributeLong(long notateId, int layerId, int tool, int attribute, long value);
		[DllImport(Worker)] internal static extern int WrkrSetToolAttributeString(long notateId, int layerId, int tool, int attribute, string value);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarActivated(long notateId, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarCloseEvent(long notateId, int slot, ToolbarCloseEventProc ptrToolbarCloseEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarEvent(long notateId, int slot, ToolbarEventProc ptrToolbarEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarHeight(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarOpenEvent(long notateId, int slot, ToolbarOpenEventProc ptrToolbarOpenEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetToolbarWidth(long notateId, int value);
		[DllImport(Worker)] internal static extern int WrkrSetToolDefaultAttribute(long notateId, int tool, int attribute, long value);
		[DllImport(Worker)] internal static extern int WrkrSetToolDefaultAttributeBool(long notateId, int tool, int attribute, bool value);
		[DllImport(Worker)] internal static extern int WrkrSetToolDefaultAttributeString(long notateId, int tool, int attribute, string value);
		/// <summary>
		/// This call takes only the instance.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSetupContextPtr(long notateId);
		[DllImport(Worker)] internal static extern int WrkrSetUpdate(long notateId, bool value);
		/// <summary>
		/// Cursor settings are kept per cursor number. The custom variants also take a tool.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrSetUseCursorType(long notateId, int cursor, int value);
		[DllImport(Worker)] internal static extern int WrkrSetUseCustomCursorType(long notateId, int cursor, int tool, int value);
		[DllImport(Worker)] internal static extern int WrkrSetUserDrawEvent(long notateId, int slot, UserDrawEventProc ptrUserDrawEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetUserGroupCreatedEvent(long notateId, int slot, UserGroupCreatedEventProc ptrUserGroupCreatedEventProc, int user);
		[DllImport(Worker)] internal static extern int WrkrSetUserGroupDestroyedEvent(long notateId, int slot, UserGroupDestroyedEventProc ptrUserGroupDestroyedEventProc, int user);
		/// <summary>
		/// The two bools pass through unnamed as option1 and option2.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrStoreAnnotation(long notateId, string filename, bool option1, bool option2);
		/// <summary>
		/// The toolbar calls take a layerId, but the tooltip calls take only the instance and the
		/// tool.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrToolbarDeleteTool(long notateId, int layerId, int value);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetEnabled(long notateId, int layerId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetTool(long notateId, int layerId, out int tool);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetToolEnabled(long notateId, int layerId, int tool, out bool enabled);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetToolTip(long notateId, int tool, out string value);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetToolVisible(long notateId, int layerId, int tool, out bool visible);
		[DllImport(Worker)] internal static extern int WrkrToolbarGetVisible(long notateId, int layerId, out bool value);
		[DllImport(Worker)] internal static extern int WrkrToolbarSetEnabled(long notateId, int layerId, bool value);
		/// <summary>
		/// The active tool is set and read as an int tool number per layer.
		/// </summary>
		[DllImport(Worker)] internal static extern int WrkrToolbarSetTool(long notateId, int layerId, int value);
		[DllImport(Worker)] internal static extern int WrkrToolbarSetToolEnabled(long notateId, int layerId, int tool, bool enabled);
		[DllImport(Worker)] internal static extern int WrkrToolbarSetToolTip(long notateId, int tool, string toolTip);
		[DllImport(Worker)] internal static extern int WrkrToolbarSetToolVisible(long notateId, int layerId, int tool, bool visible);
		[DllImport(Worker)] internal static extern int WrkrToolbarSetVisible(long notateId, int layerId, bool value);
	}
}
