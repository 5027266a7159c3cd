/*
 * Wraps one annotation group held by the native worker, addressed by the notate, layer and group
 * ids. Owning collections set those ids and the parent layer through the internal setters. Erase,
 * Delete, Update, Add, Remove, GetGroupElementIndex and GroupSize throw an invalid-state exception
 * while the notate id is zero; nonzero worker return codes go to the error handler. Reload walks a
 * layer's groups with the worker's first/next calls and adds a memberwise copy of this object per
 * group. Each copy keeps the ids this object held at the moment it was cloned.
 */
using System;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Summary description for Group.
	/// </summary>
	public class Group
	{
		/// <summary>
		/// Sets the info buffer size in Map: 4 * 4 * 20 gives 320 bytes.
		/// </summary>
		private long lcl_Info_Size = 20;
		/// <summary>
		/// Both the user-info buffer and the UID buffer are sized from this value: 2 * 16 gives 32
		/// bytes each.
		/// </summary>
		private long lcl_UserInfo_Size = 16;

		// Private Variables
		private long lpUserInfo = 0;
		private string TheGroupUserInfo;
		private byte[] bytes_GroupUserInfo;
		private byte[] bytes_UID;
        private byte[] bytes_Info;
        private NotateUid lclUID;
        private NotateInfo lclInfo;

		/// <summary>
		/// Zero means the group is not attached to a worker instance, and the guarded operations
		/// throw until SetNotateID supplies an id.
		/// </summary>
		private long NotateId = 0;
		private long LayerId = 0;
		private long GroupId = 0;
		private bool allocated = false;
		private Layer parent;

		public Group()
		{
		}

		internal void SetNotateID(long NotateId)
		{
			this.NotateId = NotateId;
		}

		internal void ClearNotateID()
		{
			NotateId = 0;
		}

		internal void SetLayerID(long LayerId)
		{
			this.LayerId = LayerId;
		}

		internal void ClearLayerID()
		{
			LayerId = 0;
		}

 		internal void SetParent(Layer parent)
		{
			this.parent = parent;
		}

		internal void ClearParent()
		{
			parent = null;
		}

		internal void SetGroupID(long SequenceNumber)
		{
			GroupId = SequenceNumber;
		}

		internal void ClearGroupID()
		{
			GroupId = 0;
		}

		internal void SetAllocated(bool state)
		{
			allocated = state;
		}

		internal bool GetAllocated()
		{
			return allocated;
		}


        /// <summary>
        /// Asks the parent layer's element collection to add an element under this group's id, then
        /// returns the entry at Count - 1. Returns null when Add reports failure. The parent must
        /// be set first.
        /// </summary>
        public Element CreateElement()
        {
            if ( ! parent.Elements.Add( this.ID ) )
                return null;
            
            return parent.Elements.Item(parent.Elements.Count -1);
        }
 
		public void Erase()
		{
			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.Erase";
				throw ae;
			}
		
			int ret = WorkerImports.WrkrGroupErase(NotateId, LayerId, GroupId);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);
		}

		public void Delete()
		{
			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.Delete";
				throw ae;
			}
		
			int ret = WorkerImports.WrkrGroupDelete(NotateId, LayerId, GroupId);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);
		}

        public void Update(string groupName, string groupUserInfo)
		{
			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.Update";
				throw ae;
			}
				
			int ret = WorkerImports.WrkrGroupUpdate(NotateId, LayerId, GroupId, groupName, groupUserInfo);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);
		}

        public void Add(Element element)
		{
			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.Add";
				throw ae;
			}
		
			int ret = WorkerImports.WrkrGroupAdd(NotateId, LayerId, GroupId, element.ElementID);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);
		}

        public void Remove(Element element)
		{
			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.Remove";
				throw ae;
			}
		
			int ret = WorkerImports.WrkrGroupRemove(NotateId, LayerId, GroupId, element.ElementID);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);
		}

        /// <summary>
        /// Asks the worker for the element id at the given position within the group. The int is
        /// cast to short, so only its low 16 bits are kept.
        /// </summary>
        public short GetGroupElementIndex( short index )
		{
			int ElementId;

			if (NotateId == 0)
			{
				Exception ae = new NotateException(ErrorCodes.InvalidState);
				ae.Source = "Drarivan.NotateXpressSdk.Group.GetGroupElementIndex";
				throw ae;
			}
							
			int ret = WorkerImports.WrkrGroupGetElementIndex(NotateId, LayerId, GroupId, index, out ElementId);
			if (ret != 0) ErrorHandler.HandleNotateError(ret);

            // The return value comes from ElementId.
            return (short)ElementId;
		}

        /// <summary>
        /// Moves worker focus to the element, then scans the parent layer's elements for the same
        /// id. A match becomes the selected index and the method returns true. With no match the
        /// selection is cleared and it returns false. Unlike the other worker operations, this one
        /// has no zero-id guard.
        /// </summary>
        public bool FocusTo(int elementId)
		{
			int ret = WorkerImports.WrkrGroupFocusTo(NotateId, LayerId, GroupId, elementId);
			if( ret != 0 ) 
                ErrorHandler.HandleNotateError( ret );
            
            int z = parent.Elements.Count;
            
			for( int i = 0; i < z; i++ ) 
            {
				if ( parent.Elements.Item((short)i).ElementID == elementId ) 
                {
					parent.Elements.Selected = i;
					return true;
				}
			}
            
		    parent.Elements.ClearSelected();
		    return false;
		}

		/// <summary>
		/// Allocates the scratch buffers Reload hands to the worker: 32 bytes each for user info
		/// and UID, and 320 for info. It must run before any call that fills bytes_Info.
		/// </summary>
		internal void Map()
		{
			// Map the Info struct's each variable's local size
			int sizeU = 4;

            // Allocate and Set UserInfo bytes
            bytes_GroupUserInfo = new byte[2 * lcl_UserInfo_Size];

            // Allocate and Set Group UID bytes
            bytes_UID = new byte[2 * lcl_UserInfo_Size];

			int size = (int)(sizeU * sizeU * lcl_Info_Size);
			bytes_Info = new byte[size];
		}

		/// <summary>
		/// Drops the buffers and decoded objects. Clones made during Reload keep their own
		/// references.
		/// </summary>
		internal void Unmap()
		{
			lclInfo = null;
			lclUID = null;
			bytes_Info = null;
			bytes_UID = null;
			bytes_GroupUserInfo = null;
		}

		/// <summary>
		/// Walks the layer's groups first/next and adds a copy of this object to the parent's groups
		/// each time. The loop runs on the GroupId field, which Unmarshal sets from the info buffer.
		/// </summary>
		internal void Reload(Layer parent, int GroupId)
		{
			int ret;

			// Maps Info into bytes
			Map();

            // Load Info bytes
            ret = WorkerImports.WrkrGroupGetFirst(NotateId, parent.LayerID, bytes_Info, ref lpUserInfo, out GroupId);

			if (ret != 0) ErrorHandler.HandleNotateError(ret);
			if (GroupId != 0)
			{
				// Load Info from bytes
				Unmarshal();

				// Load UID from bytes
				lclUID = new NotateUid(ref bytes_UID);
				// Fills the UID bytes for this group; the UID is decoded only when the worker
				// reports success.
				ret = WorkerImports.WrkrGetUidBystem(NotateId, 3, 0, bytes_UID, GroupId);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);
				else lclUID.Unmarshal();

				// Load UserInfo from bytes
				TheGroupUserInfo = "";

				// Writes the user-info pointer back to the worker, keyed by the group id Unmarshal
				// decoded from the info buffer.
				ret = WorkerImports.WrkrGroupSetFirst(NotateId, parent.LayerID, this.GroupId, lpUserInfo);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);

				SetGroupID(this.GroupId);
				SetParent(parent);
				SetNotateID(this.NotateId);

				// MemberwiseClone is shallow: the copy shares this object's buffers and decoded
				// objects but holds its own copies of the id fields and parent.
				parent.Groups.Add((Group)MemberwiseClone());
			}

			while (this.GroupId != 0)
			{
				// Load Info bytes
				ret = WorkerImports.WrkrGroupGetNext(NotateId, parent.LayerID, bytes_Info, ref lpUserInfo, out GroupId);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);
				if (this.GroupId == 0) break;

				// Load Info from bytes
				Unmarshal();

				// Load UID from bytes
				bytes_UID = new byte[2 * lcl_UserInfo_Size];
				lclUID = new NotateUid(ref bytes_UID);
				ret = WorkerImports.WrkrGetUidBystem(NotateId, 3, 0, bytes_UID, GroupId);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);
				else lclUID.Unmarshal();

				// Load UserInfo from bytes
				TheGroupUserInfo = "";

				ret = WorkerImports.WrkrGroupSetNext(NotateId, parent.LayerID, this.GroupId, lpUserInfo);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);

				SetGroupID(this.GroupId);
				SetParent(parent);
				SetNotateID(this.NotateId);

				parent.Groups.Add((Group)MemberwiseClone());
			}

			// Unmap variables
			Unmap();
		}

		/// <summary>
		/// Wraps the current buffers, decodes the info bytes and copies the decoded Id into the
		/// GroupId field. Does nothing when bytes_Info is null, that is, before Map or after Unmap.
		/// </summary>
		private void Unmarshal()
		{
			if (bytes_Info == null) return;

			// UID
			lclUID = new NotateUid(ref bytes_UID);

			// Info
			lclInfo = new NotateInfo(ref bytes_Info);
			lclInfo.Unmarshal();

			// Group ID
			GroupId = lclInfo.Id;
		}

		#region Properties

        /// <summary>
        /// When the cached parent's layer id differs from this group's layer id, looks the layer up
        /// through the parent's owner and caches the result. If no layer is found it returns null
        /// and keeps the old parent cached.
        /// </summary>
        public Layer ParentLayer
        {
            get
            {
                // Safety check
                if (parent.LayerID != this.LayerId)
                {
                    Layer found = parent.Parent.Layers.FindLayerID(this.LayerId);
                    if (found == null) return null;
                    parent = found;
                }

                // In case the Layer still cannot be found
                return parent;
            }
        }

		public int ID
		{
			get
			{
				return (int)GroupId;
			}
		}

		/// <summary>
		/// Queries the worker for the number of elements in the group on every read.
		/// </summary>
		public int GroupSize
		{
			get
			{
				if (NotateId == 0)
				{
					Exception ae = new NotateException(ErrorCodes.InvalidState);
					ae.Source = "Drarivan.NotateXpressSdk.Group.GroupSize";
					throw ae;
				}
					
				int value;
				int ret = WorkerImports.WrkrGroupGetGroupSize(NotateId, LayerId, GroupId, out value);
				if (ret != 0) ErrorHandler.HandleNotateError(ret);
			
				return value;
			}
		}

        /// <summary>
        /// Same worker query as GroupSize, cast to short.
        /// </summary>
        public short ElementCount
        {
            get
            {
                return (short)GroupSize;
            }
        }
		#endregion
	}
}
