using System;
using System.Drawing;
using System.Collections;
using System.Globalization;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	///  Each Group has a collection of member elements in GroupElements.
	///  Use GroupElementCollection to set and change properties of the collection.
	/// </summary>
	[System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	public class GroupElementCollection : CollectionBase, IDisposable
	{
		private bool disposed = false;
	
		// Internal use only
		internal long NotateId = 0;
		internal int LayerId = 0;
		internal int GroupId = 0;

		internal GroupElementCollection() {}

		#region Internal Functions
		/// <summary>
		/// Internal use only  
		/// </summary>
		/// <param name="NXID"></param>
		internal void SetNotateID(long NXID)
		{
			int i = 0;
			int icount = this.Count;

			this.NotateId = NXID;
			for (i = 0; i < icount; i++)
				this[i].SetNotateID(this.NotateId);
		}

		/// <summary>
		/// Internal use only  
		/// </summary>
		internal void ClearNotateID()
		{
			int i = 0;
			int icount = this.Count;

			this.NotateId = 0;
			for (i = 0; i < icount; i++)
				this[i].ClearNotateID();
		}

		/// <summary>
		/// Internal use only  
		/// </summary>
		/// <param name="LID"></param>
		internal void SetLayerID(int LID)
		{
			int i = 0;
			int icount = this.Count;

			this.LayerId = LID;
			for (i = 0; i < icount; i++)
				this[i].SetLayerID(this.LayerId);
		}

		/// <summary>
		/// Internal use only
		/// </summary>
		internal void ClearLayerID()
		{
			int i = 0;
			int icount = this.Count;

			this.LayerId = 0;
			for (i = 0; i < icount; i++)
				this[i].ClearLayerID();
		}

		/// <summary>
		/// Internal use only  
		/// </summary>
		/// <param name="GID"></param>
		internal void SetGroupID(int GID)
		{
			this.GroupId = GID;
		}

		/// <summary>
		/// Internal use only  
		/// </summary>
		internal void ClearGroupID()
		{
			this.GroupId = 0;
		}
		#endregion

		/// <summary>
		/// Read and Set the bounding rectangle of the container for the GroupElements  
		/// </summary>
		public Rectangle GroupBoundingRectangle
		{
			get
			{
				int bottom  = 0;
				Rectangle newRec = new Rectangle(0, 0, 0, 0);

				// NotateId of zero means the collection is not attached to an engine instance;
				// error 3100 is raised and an empty rectangle at the origin is returned.
				if (NotateId != 0)
				{
					int left;
					int top;
					int right;
					int ret;
                    // The rectangle is filled from the out values before the error check, so on a
                    // failed call the result is built from whatever the engine left in them.
                    ret = WorkerImports.WrkrGrpGetRect(NotateId, LayerId, GroupId, out left, out top, out right, out bottom);
					newRec.Height = bottom - top;
					newRec.Width = right - left;
					newRec.Location = new System.Drawing.Point(left, top);
					if (ret != 0)
					{
						ErrorHandler.HandleNotateError(ret);
					}
					return newRec;
				}
				else
				{
					ErrorHandler.HandleNotateError(3100);
					return newRec;
				}
			}
			set
			{
				if (NotateId != 0)
				{
					int ret;
                    // The engine takes edges, not size: a rectangle at (10, 20) sized 30 by 40 is
                    // sent as left 10, top 20, right 40, bottom 60.
                    ret = WorkerImports.WrkrGrpSetRect(NotateId, LayerId, GroupId, value.Left, value.Top, value.Right, value.Bottom);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				else
					ErrorHandler.HandleNotateError(3100);
			}
		}

		/// <summary>
		/// Read and Set the selection state of the group.  
		/// </summary>
		public bool GroupSelected
		{
			get
			{
				bool groupSelect = false;

				// Without an engine instance the getter raises error 3100 and returns false.
				if (NotateId != 0)
				{
                    int ret = WorkerImports.WrkrGrpGetSelected(NotateId, LayerId, GroupId, out groupSelect);
					if (ret != 0)
					{
						ErrorHandler.HandleNotateError(ret);
					}
					return groupSelect;
				}		
				else
				{
					ErrorHandler.HandleNotateError(3100);
					return groupSelect;
				}
			}
			set
			{
				if (NotateId != 0)
				{
					int ret;
					ret = WorkerImports.WrkrGrpSetSelected(NotateId, LayerId, GroupId, value);
					if (ret != 0)
						ErrorHandler.HandleNotateError(ret);
				}
				else
					ErrorHandler.HandleNotateError(3100);
			}
		}

		/// <summary>
		/// Invert a group.
		/// </summary>
		public void GroupInvert()
		{
			// This call is made without checking NotateId first, so with no engine instance the
			// engine itself decides the result.
			int ret = WorkerImports.WrkrGrpInvert(NotateId, LayerId, GroupId);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
		}

		/// <summary>
		/// Mirror a group.
		/// </summary>
		public void GroupMirror()
		{
			int ret = WorkerImports.WrkrGrpMirror(NotateId, LayerId, GroupId);
			if (ret != 0)
				ErrorHandler.HandleNotateError(ret);
		}

		/// <summary>
		/// <para>Creates a new instance of Notate XpressText, Rectangle, Ellipse, Polygon, Polyline, Line, 
		/// Freehand, Stamp, Image, Button, Ruler, BlockHighlight, or Note.</para>
		/// Each element has its own element specific data.  
		/// </summary>
		/// <param name="AnnType"></param>
		/// <param name="AnnEventCurrentLayer"></param>
		/// <param name="Data"></param>
		internal void CreateAnElementGEC(int AnnType, Layer AnnEventCurrentLayer, int Data)
		{
			Element newElement;
		
			// AnnType comes from the engine's element type attribute; any value outside 4097 to
			// 4109 is skipped and nothing is added.
			switch((AnnTypes)AnnType)
			{
				case AnnTypes.FT_TEXT:
					newElement = new TextTool();
					// The new element takes this group's engine id but the layer id and parent of
					// the passed layer, not of this collection.
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					// AddInternal only updates the managed list; the element is already a group
					// member in the engine.
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_RECTANGLE:
					newElement = new RectangleTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_ELLIPSE:
					newElement = new EllipseTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_POLYGON:
					newElement = new PolygonTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_POLYLINE:
					newElement = new PolyLineTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_LINE:
					newElement = new LineTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_FREEHAND:
					newElement = new FreeHandTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_ANNSTAMP:
					newElement = new StampTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_IMAGE:
					newElement = new ImageTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_BUTTON:
					newElement = new ButtonTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_RULER:
					newElement = new RulerTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_BLOCKHIGHLIGHT:
					newElement = new BlockHighlightTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				case AnnTypes.FT_NOTE:
					newElement = new NoteTool();
					newElement.SetNotateID(NotateId);
					newElement.SetLayerID(AnnEventCurrentLayer.LayerID);
					newElement.SetElementID(Data);
					newElement.SetParent(AnnEventCurrentLayer.Elements);
					this.AddInternal(newElement);
					break;
				default:
					break;
			}
		}

		/// <summary>
		///  Internal use only  
		/// </summary>
		internal void Reload(Layer ParentLayer)
		{
			int element;
			int error;
			long elementType;
			
			// Walks the engine's group members in order; iteration ends when the engine hands back
			// element id zero.
			error = WorkerImports.WrkrGrpGetFirstItem(NotateId, LayerId, GroupId, out element);
			if (error != 0)
				ErrorHandler.HandleNotateError(error);
			while (element != 0)
			{
                // Attribute 129 holds the element type code that CreateAnElementGEC switches on.
                WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, element, 129, out elementType);
				CreateAnElementGEC((int)elementType, ParentLayer, element);
				// Errors are handled, but the loop stops only when the next element id is zero.
				error = WorkerImports.WrkrGrpGetNextItem(NotateId, LayerId, GroupId, out element);
				if (error != 0)
					ErrorHandler.HandleNotateError(error);
			}
		}

		internal Element FindElementID(long MatchElementID)
		{
			// Linear search by element id; with duplicates the first match wins, and null means no
			// match.
			for(int i = 0; i < this.Count; i++)
			{
				if(this[i].ElementId == MatchElementID)
					return this[i];
			}
			return null;
		}

		internal bool RemoveElement(Element element)
		{
			// Removes membership in the engine only; the managed list is left to the caller.
			int ret = WorkerImports.WrkrGrpRemoveItem(NotateId, LayerId, GroupId, element.ElementId);
			if(ret == 0)
			{
				return true;
			}
			else
			{
				ErrorHandler.HandleNotateError(ret);
				return false;
			}
		}

		/// <summary>
		///  Internal use only. Caller determines if the new element is already on Notate  
		/// </summary>
		/// <param name="element"></param>
		internal int AddInternal(Element element)
		{
			return List.Add(element);
		}

		/// <summary>
		///  Adds a new element to the group.  
		/// </summary>
		/// <param name="element"></param>
		/// <returns></returns>
		public int Add(Element element)
		{
			// The engine must accept the element before it is appended to the managed list, so the
			// two stay in step.
			if (!AddInsertElement(element))
				throw new ArgumentException(string.Format(CultureInfo.CurrentUICulture, "Could not add/insert element ")); 
			else
				return List.Add(element);
		}

		internal bool AddInsertElement(Element element)
		{
			int ret;
			
			// An element not bound to an engine instance raises error 3100, and the add is still
			// attempted.
			if(element.NotateId == 0)
			{
				ErrorHandler.HandleNotateError(3100);
			}

			// Add element to this group
			ret = WorkerImports.WrkrGrpAddItem(NotateId, LayerId, GroupId, element.ElementId);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
				return false;
			}
			
			// If this element is already in any groups, remove it from those groups
			int cGroups = element.Parent.Parent.Groups.Count;
			// With only one group there is no other group to clean up.
			if(cGroups > 1)
			{
				for(int i=0; i < cGroups; i++)
				{
					// An element belongs to at most one group: other groups drop it from their
					// managed lists without an engine call.
					if(element.Parent.Parent.Groups[i].GroupId != this.GroupId && element.Parent.Parent.Groups[i].GroupElements.FindElementID(element.ElementId) != null)
						element.Parent.Parent.Groups[i].GroupElements.List.Remove(element);
				}
			}
			return true;
		}
		
		/// <summary>
		///  Grabs the element defined by the index from the group and allows you to set it as well.  
		/// </summary>
		public Element this[int index]
		{
			get
			{
				// Index must be in 0 to Count - 1; otherwise ArgumentOutOfRangeException is
				// thrown.
				if ((index > this.Count - 1) || (index < 0))
					throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}",index));
				else
					return (Element)List[index];

			}
			set
			{
				if ((index > this.Count - 1) || (index < 0))
					throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}",index));
				else
				List[index] = value;
			}
		}

		/// <summary>
		///  Removes the group member at the indicated index.  
		/// </summary>

		public void RemoveAt(int index)
		{
			if((index > this.Count - 1) || (index < 0))
			{
				throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}",index));
			}

			// The managed entry is removed only after the engine removal succeeds, so a failure
			// leaves both sides unchanged.
			if (RemoveElement(this[index]))
				List.RemoveAt(index);
		}

		/// <summary>
		///  Internal use only.  
		/// </summary>
		/// <param name="index"></param>
		internal void RemoveNet(int index)
		{
			// Removes only the managed entry, for when the engine side is already gone.
			if((index > this.Count - 1) || (index < 0))
			{
				throw new ArgumentOutOfRangeException(string.Format(CultureInfo.CurrentUICulture, "Bad index: {0:d}",index));
			}
			List.RemoveAt(index);
		}
		/// <summary>
		///  Clears all of the elements out of the GroupElements. This includes all elements in a group as well.  
		/// </summary>
		public new void Clear()
		{
			// Each member is removed through RemoveAt so the engine drops it too; base.Clear then
			// empties what is left.
			int i = this.Count;
			switch(i)
			{
				case 0:
					base.Clear();
					break;
				case 1:
					this.RemoveAt(0);
					goto case 0;
				default:
					// Removes from the end so earlier indexes stay valid as the list shrinks.
					for(int j = i; j > 0; j--)
					{
						this.RemoveAt(j - 1);
					}
					goto case 0;
			}
		}
		
		/// <summary>
		///  Allows you to insert a new element instead of just adding it to the end of the group.  
		/// </summary>
		/// <param name="index"></param>
		/// <param name="element"></param>
		public void Insert(int index, Element element)
		{
			int i = this.Count;
			// An index past Count returns quietly instead of throwing; an index equal to Count
			// appends.
			if(index > i)
				return;
			
			if (!AddInsertElement(element))
				throw new ArgumentException(string.Format(CultureInfo.CurrentUICulture, "Could not add/insert element ")); 
			else
				List.Insert(index, element);
		}

		/// <summary>
		///  Removes the indicated element from the group.  
		/// </summary>
		/// <param name="element"></param>
		public void Remove(Element element)
		{
			int i = this.Count;
			int index = 0;
			// Matches by reference, not equality; an element not in the group is ignored.
			for(; (index < i) && ((object)this[index] != (object)element); index++);
			if(index >= i)
				return;
			RemoveAt(index);
		}

		/// <summary>
		///  Indicates whether or not the indicated element is in the group.  
		/// </summary>
		/// <param name="element"></param>
		/// <returns></returns>
		public bool Contains(Element element)
		{
			// Reference comparison, unlike IndexOf, which goes through the list's own equality.
			for(int i = this.Count -1 ; i >= 0; i--)
			{
				if((object)this[i] == (object)element)
				{
					return true;
				}
			}
			return false;
		}

		/// <summary>
		///  Internal use only.  
		/// </summary>
		/// <param name="array"></param>
		/// <param name="index"></param>
		public void CopyTo(Element[] array, int index)
		{
			List.CopyTo(array, index);
		}

		/// <summary>
		///  Returns an index for the requested element.  
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		public int IndexOf(Element value)
		{
			return(List.IndexOf(value));
		}

		/// <summary>
		///  Internal use only.  
		/// </summary>
		/// <param name="value"></param>
		protected override void OnValidate(Object value)
		{		
			// Runs for every add, insert or set, so only Element instances can enter the list.
			System.Resources.ResourceManager rm = new System.Resources.ResourceManager("en-US",System.Reflection.Assembly.GetExecutingAssembly());

			if (!(value is Element))
			
				throw new ArgumentException(rm.GetString("BadDocValue", System.Globalization.CultureInfo.CurrentUICulture), "value");
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}
		private void Dispose(bool disposing)
		{
			if (!this.disposed)
			{
				if (disposing)
				{
					// Dispose managed resources
					for (int i = this.Count - 1; i >= 0; i--)
					{
						this.RemoveAt(i);
					}
				}
			}
			// Set even when disposing is false, so a second call does nothing.
			this.disposed = true;
		}
	}
}
