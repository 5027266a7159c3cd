using System;
using System.Globalization;
using System.Resources;
using System.Reflection;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Typed collection whose entries mirror native items; removal through the public members also
	/// deletes the native item, while the Internal variants only change the managed list.
	/// </summary>
	public class ElementCollection : System.Collections.CollectionBase, IDisposable
	{
		/// <summary>
		/// Set by Dispose(bool), so a second Dispose call skips the removal loop.
		/// </summary>
		private bool disposed;
		/// <summary>
		/// Identifier passed first to every native call; zero means the collection is detached, and
		/// public members then report AnnotErrNotDefined instead of calling native code.
		/// </summary>
		internal long NotateId;
		/// <summary>
		/// Native layer number used by the layer-scoped calls; reset to 0 by ClearLayerID.
		/// </summary>
		internal int LayerId;
		/// <summary>
		/// Owning layer; RemoveElement reaches its Groups through it and Reload passes it on to
		/// CreateAnElementEC.
		/// </summary>
		internal Layer lclParent;


		internal ElementCollection()
		{
		}

		/// <summary>
		/// Stores the owning layer and points every current element's parent back at this
		/// collection, so both levels agree after the collection is re-homed.
		/// </summary>
		internal void SetParent(Layer parent)
		{
			int i;
			int intCnt = Count;
			this.lclParent = parent;
			for(i=0; i<intCnt; i++)
				this[i].SetParent(this);
		}

		/// <summary>
		/// Propagates the native instance ID to every element, so the collection and its elements
		/// address the same native instance.
		/// </summary>
		internal void SetNotateID(long NXID)
		{
			int i;
			int intCnt = Count;
			this.NotateId = NXID;
			for(i=0; i<intCnt; i++)
				this[i].SetNotateID(NotateId);
		}

		/// <summary>
		/// Detaches the collection and every element; after this, the collection's public members
		/// report the not-defined error instead of calling native code.
		/// </summary>
		internal void ClearNotateID()
		{
			int i;
			int intCnt = Count;
			this.NotateId = 0;
			for(i=0; i<intCnt; i++)
				this[i].ClearNotateID();
		}

		/// <summary>
		/// Propagates the layer number to every element so that their layer-scoped attribute calls
		/// hit the same native layer.
		/// </summary>
		internal void SetLayerID(int LID)
		{
			int i;
			int intCnt = Count;
			this.LayerId = LID;
			for(i=0; i < intCnt; i++)
				this[i].SetLayerID(LayerId);
		}

		/// <summary>
		/// Resets the layer number on the collection and on each element to 0.
		/// </summary>
		internal void ClearLayerID()
		{
			int i;
			int intCnt = Count;
			this.LayerId = 0;
			for(i=0; i<intCnt; i++)
				this[i].ClearLayerID();
		}
		
		internal  Layer Parent
		{
			get
			{
				return lclParent;
			}
		}

		//	Property:  IsSelection
		//	Type:			Read-only property
		//	Purpose:		So I can tell if the element is a selection or not
		//

		public bool IsSelection
		{
			get
			{
				// Starts false, so a detached collection, or a failed call whose error handler
				// returns, yields false.
				bool isSelectionReturn = false;
				long nErrorCode = 0;
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrGetIsSelection (
						NotateId,
						LayerId,
						out isSelectionReturn);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				else
				{
					ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
				}
				return isSelectionReturn;
			}
		}
	
		//	Property:	IsPasteAvailable
		//	Type:			Read-only property
		//	Purpose:		To check if some elements have been cut or copied to the clipboard which may be pasted now
		//

		public bool IsPasteAvailable
		{
			get
			{
				bool IsPasteAvailableReturn = false;
				long nErrorCode = 0;
				// The query passes only NotateId, so it reflects the whole native instance and not
				// just this layer.
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrIsElementPasteAvailable (
						NotateId,
						out IsPasteAvailableReturn);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				else
				{
					ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
				}
				return IsPasteAvailableReturn;
			}
		}

		//		Method:			FirstSelected
		//		Description:	This returns the first selected of the elements in the collection
		//		Parameters:		None

		public Element FirstSelected()
		{
			int nErrorCode;
			int nElementID = 0;

			// The native call yields an element ID, which FindElementID maps back to a managed
			// object by linear search; an ID with no entry in this collection gives null.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrPrgGetFirstSelected (
					NotateId,
					LayerId,
					out nElementID);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
				return FindElementID(nElementID);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
				return null;
			}
		}

		//		Method:			NextSelected
		//		Description:	This returns the next selected of the elements in the collection
		//		Parameters:		None

		public Element NextSelected()
		{
			int nErrorCode;
			int nElementID = 0;

			// No cursor is kept in managed code, so the position after FirstSelected is held by
			// the native call; the result is mapped to a managed entry the same way, with null for
			// an unmatched ID.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrPrgGetNextSelected (
					NotateId,
					LayerId,
					out nElementID);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
				return FindElementID(nElementID);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
				return null;
			}
		}
		
		//		Method:			DeleteSelected
		//		Description:	This deletes all of the selected elements
		//		Parameters:		None

		public void DeleteSelected()
		{
			int nErrorCode;
			// Only the native items are deleted here; the managed entries for those elements stay
			// in the list until they are removed or the list is rebuilt.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrDeleteElementSelected (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}
		
		//	Method	:	Cut
		//	Description:	Clean out any existing selections
		//			and copy to clipboard any elements
		//			which may be currently selected
		//			and delete the selected elements
		//	Parameters:		None

		public void Cut()
		{
			int nErrorCode;
			// The native call handles both the clipboard copy and the deletion; the managed list
			// is not changed here.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrCutElement (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	Copy
		//	Description:	If any of the layers have selected elements
		//			don't clear any existing selections
		//			copy these selected elements
		//			to the clipboard
		//	Parameters:		None

		public void Copy()
		{
			int nErrorCode;
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrCopyElement (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	Paste
		//	Description:	Clean out any existing selections
		//			if there is something on the clipboard,
		//			paste the clipboard contents to the current layer
		//	Parameters:		None
		public void Paste()
		{
			int nErrorCode;
			// Pasted items exist only on the native side afterwards; no managed Element objects
			// are created here.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrPasteElement (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	BringToFront
		//	Description:	Send all selected objects to the front of the layer
		//	Parameters:		None

		public void BringToFront()
		{
			int nErrorCode;
			// Changes only the native stacking order; the order of the managed list is left as it
			// was.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrBringToFrontElement (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	SendToBack
		//	Description:	Send all selected objects to the back of the object list on the layer
		//	Parameters:		None

		public void SendToBack()
		{
			int nErrorCode;
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrSendToBackElement (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	Reverse
		//	Description:	Reverse the order of the current selections
		//	Parameters:		None

		public void Reverse()
		{
			int nErrorCode;
			// Affects only the native order; managed indexes do not change.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrReverse (
					NotateId,
					LayerId);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	SelectAll
		//	Description:	Select or de-select all items in the object list of the active layer
		//			if "false" passed to the function, all items currently selected will be unselected
		//			otherwise, all items will be selected
		//	Parameters:		boolean
		public void SelectAll(bool selection)
		{
			int nErrorCode;
			// The flag is passed straight through: true selects every item on the layer and false
			// deselects them.
			if (NotateId != 0)
			{
				nErrorCode =  WorkerImports.WrkrPrgSelectAll (
					NotateId,
					LayerId,
					selection);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
			}
			else
			{
				ErrorHandler.HandleNotateError((long)AnnotErrorCodes.AnnotErrNotDefined);
			}
		}

		//	Method	:	SetElement
		//	Description:	put all the properties in the element
		//	Parameters:		Element

		private void SetElement(Element element)
		{
			// Writes an element's managed state onto the native element named by its current
			// ElementId; AddInsertElement calls it right after the native element is created and
			// before the tool-specific attributes are set.
			int nErrorCode;
			long lElementType;
			Rectangle rr;

			// The first matching type check wins, so a subclass of a listed tool gets that tool's
			// code, and any unlisted Element type falls back to FT_BUTTON.
			if (element is RectangleTool)
				lElementType = (int)AnnTypes.FT_RECTANGLE;
			else if (element is FreeHandTool)
				lElementType = (int)AnnTypes.FT_FREEHAND;
			else if (element is LineTool)
				lElementType = (int)AnnTypes.FT_LINE;
			else if (element is PolyLineTool)
				lElementType = (int)AnnTypes.FT_POLYLINE;
			else if (element is PolygonTool)
				lElementType = (int)AnnTypes.FT_POLYGON;
			else if (element is EllipseTool)
				lElementType = (int)AnnTypes.FT_ELLIPSE;
			else if (element is StampTool)
				lElementType = (int)AnnTypes.FT_ANNSTAMP;
			else if (element is TextTool)
				lElementType = (int)AnnTypes.FT_TEXT;
			else if (element is ImageTool)
				lElementType = (int)AnnTypes.FT_IMAGE;
			else if (element is ButtonTool)
				lElementType = (int)AnnTypes.FT_BUTTON;
			else if (element is RulerTool)
				lElementType = (int)AnnTypes.FT_RULER;
			else if (element is BlockHighlightTool)
				lElementType = (int)AnnTypes.FT_BLOCKHIGHLIGHT;
			else if (element is NoteTool)
				lElementType = (int)AnnTypes.FT_NOTE;
			else
				lElementType = (int)AnnTypes.FT_BUTTON;

			// The type code chosen above is written as a long attribute under index 128.
			nErrorCode=WorkerImports.WrkrPrgSetElementAttributeLong (
				NotateId,
				element.ElementId,
				128,
				lElementType);

			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);

			// Rectangle exposes edges, not sizes: for a rectangle at (10,20) with size 30x40, this
			// sends 10, 20, 40, 60.
			rr = element.BoundingRectangle;
			nErrorCode =  WorkerImports.WrkrElementSetBoundingRect (
				NotateId,
				element.ElementId,
				rr.Left,
				rr.Top,
				rr.Right,
				rr.Bottom);

			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			// Each flag is a separate native call; a failure is reported, but if the handler
			// returns, the remaining attributes are still written.
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_LOCKED,
				element.Locked);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_VISIBLE,
				element.Visible);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_HANDLES,
				element.ShowHandles);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_MOVE,
				element.Moveable);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_SELECTED,
				element.Selected);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_SIZE,
				element.Sizeable);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeBool (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_FIXED,
				element.Fixed);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_USERLONG,
				element.UserLong);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeString (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_USERSTRING,
				0);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeString (
				NotateId,
				element.ElementId,
				(int)ObjectAttributes.OATTR_HILITE,
				0);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			// Copies every user data pair through FindFirst and FindNext; ItemNotFoundException
			// marks the end by blanking Key.
			String Key, KeyVal;
			try 
			{
				KeyVal = element.UserDataFindFirst (out Key);
			}
			catch (ItemNotFoundException) 
			{
				Key=String.Empty;
				KeyVal=String.Empty;
			}
			// The loop stops at the first empty key, so a pair whose key is empty also ends the
			// copy.
			while (Key.Length > 0)
			{
				nErrorCode = WorkerImports.WrkrElementUserDataAdd (
					NotateId,
					element.ElementId,
					Key,
					KeyVal);
				if (nErrorCode != 0)
					ErrorHandler.HandleNotateError((long)nErrorCode);
				try 
				{
					KeyVal = element.UserDataFindNext (out Key);
				}
				catch (ItemNotFoundException) 
				{
					Key=String.Empty;
					KeyVal=String.Empty;
				}
			}
		}

		//	Method	:	CreateAnElementEC
		//	Description:	Make the proper element type
		//	Parameters:		int AnnType
		//				Layer AnnEventCurrentLayer
		//				int Data
		internal void CreateAnElementEC (
			int AnnType,
			Layer AnnEventCurrentLayer,
			int Data)
		{
			// Builds the managed tool object for an existing native element whose ID is Data and
			// adds it to AnnEventCurrentLayer.Elements, which may be a different collection from
			// this one; AddInternal is used because the native item already exists.
			Element element;
			// Each case sets the instance, layer and element IDs before setting the parent and
			// adding the element, so the entry is fully addressed when it joins the list.
			switch ((AnnTypes)AnnType)
			{
				case AnnTypes.FT_TEXT:
					element=new Drarivan.NotateXpressSdk.TextTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_RECTANGLE:
					element=new Drarivan.NotateXpressSdk.RectangleTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_ELLIPSE:
					element=new Drarivan.NotateXpressSdk.EllipseTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_POLYGON:
					element=new Drarivan.NotateXpressSdk.PolygonTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_POLYLINE:
					element=new Drarivan.NotateXpressSdk.PolyLineTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_LINE:
					element=new Drarivan.NotateXpressSdk.LineTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_FREEHAND:
					element=new Drarivan.NotateXpressSdk.FreeHandTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_ANNSTAMP:
					element=new Drarivan.NotateXpressSdk.StampTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_IMAGE:
					element=new Drarivan.NotateXpressSdk.ImageTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_BUTTON:
					element=new Drarivan.NotateXpressSdk.ButtonTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_RULER:
					element=new Drarivan.NotateXpressSdk.RulerTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_BLOCKHIGHLIGHT:
					element=new Drarivan.NotateXpressSdk.BlockHighlightTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				case AnnTypes.FT_NOTE:
					element=new Drarivan.NotateXpressSdk.NoteTool();
					element.SetNotateID(NotateId);
					element.SetLayerID(AnnEventCurrentLayer.LayerID);
					element.SetElementID(Data);
					element.SetParent(AnnEventCurrentLayer.Elements);
					AnnEventCurrentLayer.Elements.AddInternal(element);
					break;
				// Unrecognised type codes produce no managed object, so the matching native item
				// has no entry.
				default:
					break;
			}
		}

		//	Method	:	Reload
		//	Description:	Reload the item list
		//	Parameters:		Layer ParentLayer
		internal void Reload(Layer ParentLayer)
		{
			// Rebuilds managed entries from the native item list of this layer: it reads the first
			// item ID, then the next, until an ID of 0 ends the walk. Existing entries are not
			// removed first.
			int nElementID, nErrorCode;
			long nAnnotationType;

			nErrorCode = WorkerImports.WrkrPrgGetFirstItem (
				NotateId,
				LayerId,
				out nElementID);
			if (nErrorCode != 0)
			{
				ErrorHandler.HandleNotateError((long)nErrorCode);
			}

			while (nElementID !=0)
			{
				// Reads the item's type code from long attribute 129, then creates the matching
				// tool object through the parent layer.
				nErrorCode = WorkerImports.WrkrGetObjectAttributeLong (
					NotateId,
					LayerId,
					nElementID,
					129,
					out nAnnotationType);

				CreateAnElementEC ((int)nAnnotationType, this.Parent, nElementID);
				nErrorCode = WorkerImports.WrkrPrgGetNextItem (
					NotateId,
					LayerId,
					out nElementID);
				if (nErrorCode != 0)
				{
					ErrorHandler.HandleNotateError((long)nErrorCode);
				}
			}
		}

		/// <summary>
		/// Linear scan that returns the first entry whose ElementId matches, or null if there is
		/// none.
		/// </summary>
		internal Element FindElementID(int MatchElementID)
		{
			for (int i = 0; i < Count; i++)
				if (this[i].ElementId == MatchElementID)
					return this[i];
			return null;
		}

		/// <summary>
		/// Same scan, but returns the list index, or -1 when no entry matches; Add uses it to
		/// detect an entry that is already present.
		/// </summary>
		internal int FindElementListID(long MatchElementID)
		{
			for (int i = 0; i < Count; i++)
				if (this[i].ElementId == MatchElementID)
					return i;
			return -1;
		}

		//	Method	:	RemoveElement
		//	Description:	Remove the specified element
		//	Parameters:		Element element
		internal bool RemoveElement(Element element)
		{
			// Removes the element from its group first: the first group with the matching GroupId,
			// then the first member with the same ElementId. It then deletes the native item using
			// the element's own LayerId.
			long nErrorCode;
			if (element.IsGroupMember)
			{
				for (int i=0; i < this.Parent.Groups.Count;i++)
				{
					if (this.Parent.Groups[i].GroupId == element.eGroupId)
					{
						for (int j=0; j < this.Parent.Groups[i].GroupElements.Count;j++)
						{
							if (this.Parent.Groups[i].GroupElements[j].ElementId == element.ElementId)
							{
								this.Parent.Groups[i].GroupElements.RemoveNet(j);
								break;
							}
						}
						break;
					}
				}
			}
			// Group membership has already been dropped, so it stays dropped even if this delete
			// fails and false is returned.
			nErrorCode =  WorkerImports.WrkrPrgDeleteItem (
				NotateId,
				element.LayerId,
				element.ElementId);
			if (nErrorCode != 0)
			{
				ErrorHandler.HandleNotateError(nErrorCode);
				return false;
			}

			// Only after a successful delete are the IDs cleared and a public Dispose method
			// invoked by reflection when the element's type declares one.
			element.ClearNotateID();
			element.ClearLayerID();
			element.ClearElementID();
			MethodInfo mi = element.GetType().GetMethod("Dispose");
			if (mi != null)
				mi.Invoke(element, null);

			return true;
		}
		#region IList Members
		
		//	Method	:	Add (element)
		//	Description:	Add the specified element
		//	Parameters:		Element element
		public int Add(Element element)
		{
			// The native counterpart is created before the list is checked, so a failure throws
			// without touching the managed list.
			if (!AddInsertElement(element))
				throw new ArgumentException(string.Format(CultureInfo.CurrentUICulture, "Could not add/insert element ")); 

			int retVal;
			// When an entry with the same ElementId already exists, no second entry is added; the
			// element takes that entry's parent and its index is returned.
			if ((retVal = FindElementListID(element.ElementId)) < 0)
				return List.Add(element);

			element.SetParent(this[retVal].lclParent);
			return retVal;
		}

		/// <summary>
		/// Adds without creating anything natively; used for elements that already exist on the
		/// native side, as in CreateAnElementEC.
		/// </summary>
		internal int AddInternal(Element element)
		{
			return List.Add(element);
		}


		//	Method	:	AddInsertElement
		//	Description:	Actually put the element in the collection
		//	Parameters:		Element element
		internal bool AddInsertElement(Element element)
		{
			// Order matters: create the native element, adopt its ID, copy the common and
			// tool-specific attributes onto it, then append it to the layer. Any failure is
			// reported and returns false.
			long  muhwnd;
			int  nErrorCode = WorkerImports.WrkrElementCreate (
				NotateId,
				out muhwnd);
			if (nErrorCode != 0)
			{
				ErrorHandler.HandleNotateError((long)nErrorCode);
				return false;
			}

			element.SetLayerID(LayerId);
			element.SetElementID (muhwnd);
			SetElement (element);
			// Receives NotateId as an argument because the element's own NotateId is only set on
			// the next line.
			element.SetSpecificElement(NotateId);
			element.SetNotateID(NotateId);

			// The append returns a new ID in muhwnd; the element first created is then destroyed,
			// and the element adopts the appended ID.
			nErrorCode = WorkerImports.WrkrElementLayerAppend ( NotateId, element.LayerId, element.ElementId, out muhwnd);
			if (nErrorCode != 0)
			{
				ErrorHandler.HandleNotateError((long)nErrorCode);
				return false;
			}

			nErrorCode =  WorkerImports.WrkrElementDestroy (
				NotateId,
				element.ElementId);
			if (nErrorCode != 0)
			{
				ErrorHandler.HandleNotateError((long)nErrorCode);
				return false;
			}
			element.SetElementID(muhwnd);
			return true;
		}

		/// <summary>
		/// Both accessors throw ArgumentOutOfRangeException outside 0..Count-1; the setter replaces
		/// the managed entry without any native call, and CollectionBase runs OnValidate on the new
		/// value.
		/// </summary>
		public Element this[int index]
		{
			get
			{
				if (index > Count-1 || index < 0)
					throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}", index)); 
				return (Element)List[index];
			}
			set 
			{
				if (index > Count-1 || index < 0)
					throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}", index)); 
				List[index]=value;
			}
		}

		//	Method	:	RemoveAt
		//	Description:	Remove the element at the specified index
		//	Parameters:		int index
		public new void RemoveAt(int index)
		{
			// Declared with new, so calls made through CollectionBase or IList reach the base
			// RemoveAt and skip the native delete.
			if (index > Count-1 || index < 0)
				throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}", index)); 
			// The native item is deleted and the element cleared; the entry is then taken out of
			// the managed list when the native delete succeeded.
			if (RemoveElement(this [index]))
				List.RemoveAt(index);
		}

		public new void Clear()
		{
			// Removes from the highest index down, so earlier indexes stay valid: with Count 3 it
			// removes 2, then 1, then 0.
			int j = Count;
			for(int i=j;i>0;i--)
				RemoveAt(i-1);
			// The managed list is emptied afterwards because RemoveAt keeps entries whose native delete failed.
			base.Clear();
		}

		internal void ClearInternal()
		{
			// Detaches and disposes every element and empties the list without deleting any native
			// item, unlike Clear.
			int j = Count;
			for(int i=j;i>0;i--)
			{
				((Element)List[i-1]).ClearNotateID();
				((Element)List[i-1]).ClearLayerID();
				((Element)List[i-1]).ClearElementID();
				MethodInfo m = ((Element)List[i-1]).GetType().GetMethod("Dispose");
				if (m != null)
					m.Invoke(((Element)List[i-1]), null);
				List.RemoveAt(i-1);
			}
			base.Clear();
		}

		//	Method	:	Insert
		//	Description:	Insert the specified element
		//	Parameters:		Element element
		public void Insert(int index,Element element)
		{
			// An index past the end is silently ignored; an index equal to Count appends.
			if (index > Count)
				return;
			// The native element is created before the managed entry is inserted at index.
			if (!AddInsertElement(element))
				throw new ArgumentException(string.Format(CultureInfo.CurrentUICulture, "Could not add/insert element ")); 
			List.Insert(index, element);
		}

		//	Method	:	Remove
		//	Description:	Remove the specified element
		//	Parameters:		Element element
		public void Remove(Element element)
		{
			int i;
			// Finds the first entry equal to element; an element that is not present is ignored
			// without error.
			for (i = 0; i < Count && this[i] != element; i++);
			if (i >= Count)
				return;
			RemoveAt(i);
		}
		
		internal void RemoveInternal(Element element)
		{
			// Like Remove, but it skips the native delete and the group bookkeeping; it only
			// detaches and disposes the element and drops its entry.
			int i;
			for (i = 0; i < Count && this[i] != element; i++) ;
			if(i >= Count)
				return;
			if (i > Count-1 || i < 0)
				throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}", i)); 
			element.ClearNotateID();
			element.ClearLayerID();
			element.ClearElementID();
			MethodInfo mi = element.GetType().GetMethod("Dispose");
			if (mi != null)
				mi.Invoke(element, null);
			List.RemoveAt (i);
		}
		
		/// <summary>
		/// Linear search with ==, returning true on the first match.
		/// </summary>
		public bool Contains(Element element)
		{
			int i;
			for (i=0; i < Count; i++)
				if (this[i] == element)
					return true;
			return false;
		}

		public void CopyTo(Element[] array, int index)
		{
			List.CopyTo(array, index);
		}

		/// <summary>
		/// Delegates to the inner list, which compares entries with Equals.
		/// </summary>
		public int IndexOf(Element value)
		{
			return List.IndexOf(value);
		}
		/// <summary>
		/// CollectionBase calls this before each insert or set, so only Element instances can enter
		/// the list; the error text comes from the assembly's resources.
		/// </summary>
		protected override void OnValidate(object value)
		{
			ResourceManager rm = new ResourceManager("en-US", Assembly.GetExecutingAssembly());
			if (!(value is Element))
			{
				throw new ArgumentException(rm.GetString( "BadDocValue", CultureInfo.CurrentUICulture), "value");
			}
		}

		/// <summary>
		/// Standard dispose pattern: all removal work happens in Dispose(true), and finalization is
		/// suppressed.
		/// </summary>
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}

		/// <summary>
		/// The disposed flag makes later calls no-ops; only the disposing path removes elements,
		/// and it deletes their native items as it goes.
		/// </summary>
		private void Dispose(bool disposing)
		{
			if (!this.disposed)
			{
				if (disposing)
				{
					// Each element is handed to RemoveAt, which deletes its native item and drops
					// its entry; removal runs from the last index down so no entry is skipped.
					for (int i=Count; i > 0; i--)
						RemoveAt (i-1);
				}
			}
			this.disposed = true;
		}
		#endregion
			
	};

	/// <summary>
	/// Ellipse element with pen, fill, hatch and back-style attributes; each property keeps a local
	/// field that is the value while detached and is refreshed from the native element on every
	/// read once attached.
	/// </summary>
	public class EllipseTool :  Element
	{
		System.Drawing.Color lclPenColor;
		System.Drawing.Color lclFillColor;
		/// <summary>
		/// Defaults apply until a native read or a setter replaces them: a pen width of 1, an
		/// opaque back style and no hatch.
		/// </summary>
		long lclPenWidth = 1;
		Drarivan.NotateXpressSdk.BackStyle lclBackStyle = Drarivan.NotateXpressSdk.BackStyle.Opaque;
		Drarivan.NotateXpressSdk.HatchStyle lclHatchStyle = Drarivan.NotateXpressSdk.HatchStyle.None;
		System.Drawing.Color lclHatchColor;

		/// <summary>
		/// Default colours: blue pen, cyan fill (0,255,255) and black hatch.
		/// </summary>
		public EllipseTool()
		{
			lclPenColor = Color.Blue;
			lclFillColor = Color.FromArgb(0,255,255);
			lclHatchColor = Color.Black;
		}

		/// <summary>
		/// Pushes all six cached attributes onto the native element using the element ID alone,
		/// with no layer argument; AddInsertElement calls it before NotateId is set, which is why
		/// the instance ID is a parameter.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			int nErrorCode;
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_PENWIDTH,
				lclPenWidth);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			// ToWin32 packs a colour as 0x00BBGGRR, so the default blue pen is sent as 0xFF0000
			// (16711680).
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_PENCOLOR,
				ColorTranslator.ToWin32(lclPenColor));
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_FILLCOLOR,
				ColorTranslator.ToWin32(lclFillColor));
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_HATCHCOLOR,
				ColorTranslator.ToWin32(lclHatchColor));
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_BACKSTYLE,
				(int)lclBackStyle);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			nErrorCode =  WorkerImports.WrkrPrgSetElementAttributeLong (
				internalNotateId,
				ElementId,
				(int)ObjectAttributes.OATTR_HATCHSTYLE,
				(int)lclHatchStyle);
			if (nErrorCode != 0)
				ErrorHandler.HandleNotateError((long)nErrorCode);
			return;
		}

		//		Method:   PenWidth
		//		Type  :   Property
		//		Description: The element's pen width
		//		Parameter:   Pen Width
		public int PenWidth
		{
			get
			{
				int nErrorCode;
				// When attached, the out argument writes the native width straight into
				// lclPenWidth, so the cache stays current; when detached, the cached width is
				// returned.
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_PENWIDTH,
						out lclPenWidth);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				return (int)lclPenWidth;
			}
			set
			{
				// The value is cached before the attachment check, so a width set while detached
				// still reaches the native element through SetSpecificElement when the element is
				// added.
				lclPenWidth = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_PENWIDTH,
					value);
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError((long)nErrorCode);
			}
		} 

		//		Method:			PenColor
		//		Type  :			Property
		//		Description:	 The element's pen color
		//		Parameter:		SystemColor
		public System.Drawing.Color PenColor
		{
			get
			{
				long muhcolor;
				int nErrorCode;
				// FromOle reverses ToWin32 for plain RGB values: a native 255 becomes red. The
				// cache is overwritten with whatever the call returned.
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_PENCOLOR,
						out muhcolor);
					lclPenColor = System.Drawing.ColorTranslator.FromOle((int)muhcolor);
					if(nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				return lclPenColor;
			}
			set
			{
				// Cached first, so a colour set while detached is applied at attach time; when
				// attached, it is also written to the native element.
				lclPenColor = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_PENCOLOR,
					ColorTranslator.ToWin32(lclPenColor));
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError((long)nErrorCode);
			}
		} 

		//		Method:			FillColor
		//		Type  :			Property
		//		Description:	 The element's fill color
		//		Parameter:		SystemColor
		public System.Drawing.Color FillColor
		{
			get
			{
				long muhcolor;
				int nErrorCode;
				// Same read path as PenColor: the native value is converted with FromOle and
				// replaces the cached fill colour.
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_FILLCOLOR,
						out muhcolor);
					lclFillColor = ColorTranslator.FromOle((int)muhcolor);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				return lclFillColor;
			}
			set
			{
				// The cached fill colour is what SetSpecificElement sends if the element is still
				// detached.
				lclFillColor = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_FILLCOLOR,
					ColorTranslator.ToWin32(lclFillColor));
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError ((long)nErrorCode);
			}
		} 

		//		Method:			HatchColor
		//		Type  :			Property
		//		Description:	 The element's hatch color
		//		Parameter:		SystemColor
		public System.Drawing.Color HatchColor
		{
			get
			{
				long muhcolor;
				int nErrorCode;
				// Same read path as PenColor, using the hatch colour attribute.
				if (NotateId != 0)
				{
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_HATCHCOLOR,
						out muhcolor);
					lclHatchColor = ColorTranslator.FromOle((int)muhcolor);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				return lclHatchColor;
			}
			set
			{
				// Cached for the next attach, and written to the native element at once when
				// already attached.
				lclHatchColor = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_HATCHCOLOR,
					ColorTranslator.ToWin32(lclHatchColor));
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError((long)nErrorCode);
			}
		} 

		//		Method:			BackStyle
		//		Type  :			Property
		//		Description:	 The element's back style
		//		Parameter:		enum BackStyle
		public Drarivan.NotateXpressSdk.BackStyle BackStyle
		{
			get
			{
				long muhstyle;
				// Seeded from the cache so a detached element returns its cached style; the cast
				// goes through int because the native value is a long.
				muhstyle = (int) (lclBackStyle);
				int nErrorCode;
				if (NotateId != 0)
				{
					muhstyle = (int)(lclBackStyle);
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_BACKSTYLE,
						out muhstyle);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError ((long)nErrorCode);
				}
				lclBackStyle = (BackStyle)(int)muhstyle;
				return lclBackStyle;
			}
			set
			{
				// Cached before the attachment check, then sent as the enum's integer value when
				// attached.
				lclBackStyle = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_BACKSTYLE,
					(int)value);
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError((long)nErrorCode);
			}
		} 

		//		Method:			HatchStyle
		//		Type  :			Property
		//		Description:	 The element's hatch style
		//		Parameter:		enum HatchStyle
		public Drarivan.NotateXpressSdk.HatchStyle HatchStyle
		{
			get
			{
				long muhstyle;
				// Same pattern as BackStyle: the cached value is used when detached, and a native
				// read replaces it when attached.
				muhstyle = (int)lclHatchStyle;
				int nErrorCode;
				if (NotateId != 0)
				{
					muhstyle = (int)lclHatchStyle;
					nErrorCode =  WorkerImports.WrkrGetObjectAttributeLong (
						NotateId,
						LayerId,
						ElementId,
						(int)ObjectAttributes.OATTR_HATCHSTYLE,
						out muhstyle);
					if (nErrorCode != 0)
						ErrorHandler.HandleNotateError((long)nErrorCode);
				}
				lclHatchStyle = (HatchStyle)(int)muhstyle;
				return lclHatchStyle;
			}
			set
			{
				// Cached for SetSpecificElement, then written to the native element as an integer
				// when attached.
				lclHatchStyle = value;
				int nErrorCode;
				if (NotateId == 0)
					return;
				nErrorCode =  WorkerImports.WrkrSetObjectAttributeLong (
					NotateId,
					LayerId,
					ElementId,
					(int)ObjectAttributes.OATTR_HATCHSTYLE,
					(int)value);
				if (nErrorCode == 0)
					return;
				ErrorHandler.HandleNotateError ((long)nErrorCode);
			}
		} 


	}
}
