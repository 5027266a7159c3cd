/*
 * A Group holds one annotation group's name, user number, user string, yoked flag and keyed user
 * data. GroupCollection keeps a layer's Group objects in step with the worker. While NotateId is
 * 0, a Group keeps its values in fields and a SortedList; once attached, every access goes to the
 * worker by NotateId, LayerId and GroupId. Add, Insert and the setter create the worker group,
 * copy the detached values in, and only then attach the Group. Reload wraps groups the worker
 * already has, and id changes flow from the collection to each Group and on to its
 * GroupElementCollection.
 */
using System;
using System.Collections;
using System.Text;

namespace Drarivan.NotateXpressSdk
{

	/// <summary>
	/// Summary description for Group.
	/// </summary>
	public class Group : IDisposable
	{
		/// <summary>
		/// Zero means detached; every member checks it to choose between the worker and the local
		/// fields.
		/// </summary>
		internal long NotateId;
		internal int LayerId;
		internal int GroupId;
		string lclName = "";
		int lclUserLong;
		string lclUserString = "";
		bool lclYoked;
		/// <summary>
		/// Detached user data, sorted by key, so FindFirst and FindNext walk the keys in sorted
		/// order.
		/// </summary>
		private SortedList lclUserData = new SortedList();
		/// <summary>
		/// Cursor for the detached FindFirst and FindNext walk: FindFirst resets it to 0 and
		/// FindNext advances it.
		/// </summary>
		int lclUserDataCount;

		GroupElementCollection lclGroupElements;


		public Group()
		{
			lclGroupElements = new GroupElementCollection();
		}

		/// <summary>
		/// Each Set and Clear method also forwards the id to GroupElements, so the elements stay
		/// addressed to the same worker group.
		/// </summary>
		internal void SetNotateID(long NXID)
		{
			NotateId = NXID;
			GroupElements.SetNotateID(NotateId);
		}

		internal void ClearNotateID()
		{
			NotateId = 0;
			GroupElements.ClearNotateID();
		}

		internal void SetLayerID(int LID)
		{
			LayerId = LID;
			GroupElements.SetLayerID(LayerId);
		}

		internal void ClearLayerID()
		{
			LayerId = 0;
			GroupElements.ClearLayerID();
		}

		internal void SetGroupID(int GID)
		{
			GroupId = GID;
			GroupElements.SetGroupID(GroupId);
		}

		internal void ClearGroupID()
		{
			GroupId = 0;
			GroupElements.ClearGroupID();
		}


		/// <summary>
		/// Get group elements
		/// </summary>
		public GroupElementCollection GroupElements
		{
			get
			{
				return lclGroupElements;
			}
		}

		

		/// <summary>
		/// Get or set group name.
		/// </summary>
		public string Name
		{
			get
			{
				if(NotateId != 0)
				{
					// The out argument writes straight into lclName, so the cached name follows
					// the worker while attached.
					int lclResult = WorkerImports.WrkrGrpGetName(NotateId,
						LayerId,
						GroupId,
						out lclName);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				// When detached, returns the last value set, or "" for a new group.
				return lclName;
			}
			set
			{
				// Stored locally first, so a name set before attachment reaches the worker through
				// WrkrGrpCreateGroup.
				lclName = value;
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpSetName(NotateId,
						LayerId,
						GroupId,
						value);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}

		/// <summary>
		/// Get or set UserLong
		/// </summary>
		public int UserLong
		{
			get
			{
				if(NotateId != 0)
				{
					// Reads directly into the cached field, as Name does.
					int lclResult = WorkerImports.WrkrGrpGetUserLong(NotateId,
						LayerId,
						GroupId,
						out lclUserLong);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				return lclUserLong;
			}
			set
			{
				lclUserLong = value;
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpSetUserLong(NotateId,
						LayerId,
						GroupId,
						value);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}

		/// <summary>
		/// Get or set UserString
		/// </summary>
		public string UserString
		{
			get
			{
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpGetUserString(NotateId,
						LayerId,
						GroupId,
						out lclUserString);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				return lclUserString;
			}
			set
			{
				// A user string set while detached is later copied to the worker by
				// GroupCollection's SetGroup.
				lclUserString = value;
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpSetUserString(NotateId,
						LayerId,
						GroupId,
						value);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}

		/// <summary>
		/// Get or set Yoked
		/// </summary>
		public bool Yoked
		{
			get
			{
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpGetYoked(NotateId,
						LayerId,
						GroupId,
						out lclYoked);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				return lclYoked;
			}
			set
			{
				// A yoked flag set while detached is copied to the worker by SetGroup.
				lclYoked = value;
				if(NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrGrpSetYoked(NotateId,
						LayerId,
						GroupId,
						value);
					if(lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
			}
		}


		/// <summary>
		/// Finds user data for a specified key.
		/// </summary>
		/// <param name="key">String user data</param>
		/// <returns>User data</returns>
		public String UserDataFind(String key)
		{
			string lclUserdata="";
			if(NotateId != 0)
			{
				int lclResult = WorkerImports.WrkrGrpUserDataFind(NotateId,
					LayerId,
					GroupId,
					key,
					out lclUserdata);
				if(lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
			else
			{
				try 
				{
					// A missing key makes IndexOfKey return -1. GetByIndex(-1) then throws
					// ArgumentOutOfRangeException, which is reported as Error_ItemNotFound. If the
					// handler returns, the method returns "".
					return (string)lclUserData.GetByIndex(lclUserData.IndexOfKey(key));
				}
				catch (System.ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ItemNotFound);
				}
			}
			return lclUserdata;
		}

		/// <summary>
		/// This method finds the user data with a key value first in the group.
		/// </summary>
		/// <param name="key">String user data</param>
		/// <returns>Userata</returns>
		public String UserDataFindFirst(out String key)
		{
			key = "";
			string lclUserdata = "";
			if (NotateId != 0)
			{
				int lclResult = WorkerImports.WrkrGrpUserDataFindFirst(NotateId,
					LayerId,
					GroupId,
					out key,
					out lclUserdata);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
			else
			{
				try 
				{
					// Example with keys "a" and "b": FindFirst gives "a", FindNext gives "b", and
					// another FindNext moves to index 2 and reports Error_ItemNotFound. An empty
					// list reports Error_ItemNotFound at once.
					lclUserDataCount = 0;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return (string)lclUserData.GetByIndex(lclUserDataCount);
				}
				catch (System.ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ItemNotFound);
				}
			}
			return lclUserdata;
		}

		/// <summary>
		/// Returns the next occurrence of the user data specified by key in the group.
		/// </summary>
		/// <param name="key">String user data</param>
		/// <returns></returns>
		public String UserDataFindNext(out String key)
		{
			key = "";
			string lclUserdata = "";
			if (NotateId != 0)
			{
				int lclResult = WorkerImports.WrkrGrpUserDataFindNext(NotateId,
					LayerId,
					GroupId,
					out key,
					out lclUserdata);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
			else
			{
				try 
				{
					// The cursor is shared with FindFirst. Calling FindNext on a fresh group
					// without FindFirst starts at index 1 and skips the first key.
					lclUserDataCount++;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return (string)lclUserData.GetByIndex(lclUserDataCount);
				}
				catch (System.ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ItemNotFound);
				}
			}
			return lclUserdata;

		}

		/// <summary>
		/// Adds user data.
		/// </summary>
		/// <param name="key">String user data key</param>
		/// <param name="newVal">User data data</param>
		public void UserDataAdd(String key, String newVal)
		{
			if (NotateId != 0)
			{
				int lclResult = WorkerImports.WrkrGrpUserDataAdd(NotateId,
					LayerId,
					GroupId,
					key,
					newVal);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
			else
			{
				// SortedList.Add throws ArgumentException on a duplicate key, so re-adding an
				// existing key while detached fails instead of replacing it.
				lclUserData.Add(key,newVal);
			}
		}

		/// <summary>
		/// Deletes user data specified by the key.
		/// </summary>
		/// <param name="key"></param>
		public void UserDataDelete(String key)
		{
			if (NotateId != 0)
			{
				int lclResult = WorkerImports.WrkrGrpUserDataDelete(NotateId,
					LayerId,
					GroupId,
					key);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
			else
			{
				// Removing a key that is not present does nothing while detached.
				lclUserData.Remove(key);
			}
		}


		// Implement IDisposable.
		protected virtual void Dispose( bool disposing )
		{
		}

		#region IDisposable Members

		/// <summary>
		/// Dispose(bool) is empty in Group, so disposing releases nothing and does not destroy the
		/// worker group.
		/// </summary>
		public void Dispose()
		{
			Dispose( true );
			GC.SuppressFinalize(this);
		}
		#endregion
	}

	/// <summary>
	/// GroupCollection class
	/// 
	/// </summary>
	public class GroupCollection : System.Collections.CollectionBase, IDisposable
	{
		// Track whether Dispose has been called.
		private bool disposed = false;
		
		/// <summary>
		/// Ids handed down to every contained Group; NotateId 0 means no worker.
		/// </summary>
		internal long NotateId;
		internal int LayerId;


		internal GroupCollection()
		{
		}

		internal void SetNotateID(long NXID)
		{
			// Count is read once, which holds because the loop neither adds nor removes items.
			int cnt = Count;

			NotateId = NXID;
			for (int loop = 0; loop < cnt; loop++)
			{
				this[loop].SetNotateID(NotateId);
			}
		}

		internal void ClearNotateID()
		{
			int cnt = Count;

			NotateId = 0;
			for (int loop = 0; loop < cnt; loop++)
			{
				this[loop].ClearNotateID();
			}
		}

		internal void SetLayerID(int LID)
		{
			int cnt = Count;

			LayerId= LID;
			for (int loop = 0; loop < cnt; loop++)
			{
				this[loop].SetLayerID(LayerId);
			}
		}

		internal void ClearLayerID()
		{
			int cnt = Count;

			LayerId = 0;
			for (int loop = 0; loop < cnt; loop++)
			{
				this[loop].ClearLayerID();
			}
			// Clearing the layer also resets every group's GroupId to 0.
			ClearGroupID();
		}

        internal void ClearGroupID()
		{
			int cnt = Count;

			for (int loop = 0; loop < cnt; loop++)
			{
				this[loop].ClearGroupID();
			}
		}
			

		/// <summary>
		/// Gets or sets a value indicating whether to perform users grouping or not.
		/// </summary>
		public bool AllowUserGrouping
		{
			get
			{
				// A worker-wide setting keyed by NotateId alone; LayerId plays no part.
				if (NotateId != 0)
				{
					bool lclAllow;
					int lclResult = WorkerImports.WrkrGetAllowUserGrouping(NotateId,
						out lclAllow);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					return lclAllow;
				}
				else
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_NoWorkerAttached);
				}
				return false;
			}
			set
			{
				if (NotateId != 0)
				{
					int lclResult = WorkerImports.WrkrSetAllowUserGrouping(NotateId,
						value);
					if (lclResult != (int) NotateXpressResult.Success) 
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
				}
				else
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_NoWorkerAttached);
				}
			}
		}

		private void SetGroup(Group group)
		{
			// AddInsertGroup calls this before group.SetNotateID. So group.Yoked, group.UserString
			// and the user-data walk still read the Group's local values, not the newly created,
			// empty worker group.
			int lclResult = WorkerImports.WrkrGrpSetYoked(NotateId, LayerId, group.GroupId, group.Yoked);
			if (lclResult != (int)NotateXpressResult.Success)
			{
				ErrorHandler.HandleNotateError(lclResult);
			}
			lclResult = WorkerImports.WrkrGrpSetUserString(NotateId, LayerId, group.GroupId, group.UserString);
			if (lclResult != (int)NotateXpressResult.Success)
			{
				ErrorHandler.HandleNotateError(lclResult);
			}
			string lclUserDataKey;
			string lclTmpUserdata;
			try
			{
				// An ItemNotFoundException from the walk is treated as the end of the data.
				lclTmpUserdata = group.UserDataFindFirst(out lclUserDataKey);
			}
			catch (ItemNotFoundException)
			{
				lclUserDataKey = "";
				lclTmpUserdata = "";
			}
			// A key of length 0 is the stop signal, so entries are copied one by one until the
			// walk yields such a key or throws ItemNotFoundException.
			if (lclUserDataKey.Length > 0) 
			{
				lclResult = WorkerImports.WrkrGrpUserDataAdd(NotateId, LayerId, group.GroupId, lclUserDataKey, lclTmpUserdata);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
				try 
				{
					lclTmpUserdata = group.UserDataFindNext(out lclUserDataKey);
				}
				catch (ItemNotFoundException)
				{
					lclUserDataKey = "";
					lclTmpUserdata = "";
				}
				while(lclUserDataKey.Length > 0)
				{
					lclResult = WorkerImports.WrkrGrpUserDataAdd(NotateId, LayerId, group.GroupId, lclUserDataKey, lclTmpUserdata);
					if (lclResult != (int)NotateXpressResult.Success)
					{
						ErrorHandler.HandleNotateError(lclResult);
					}
					try 
					{
						lclTmpUserdata = group.UserDataFindNext(out lclUserDataKey);
					}
					catch (ItemNotFoundException)
					{
						lclUserDataKey = "";
						lclTmpUserdata = "";
					}
				}
			}
		}

		internal void Reload(Layer ParentLayer)
		{
			int lclGroup;
			// Walks the worker's group ids with first/next and stops at id 0.
			int lclResult = WorkerImports.WrkrGrpGetFirstGroupID(NotateId, LayerId, out lclGroup);
			if (lclResult != (int)NotateXpressResult.Success)
			{
				ErrorHandler.HandleNotateError(lclResult);
			}
			while (lclGroup != 0)
			{
				Group tmpGroup = new Group();
				tmpGroup.SetNotateID(NotateId);
				tmpGroup.SetLayerID(LayerId);
				tmpGroup.SetGroupID(lclGroup);
				// AddInternal skips worker creation because these groups already exist. The ids
				// are set before GroupElements.Reload so the elements can be addressed.
				AddInternal(tmpGroup);
				tmpGroup.GroupElements.Reload(ParentLayer);
				lclResult = WorkerImports.WrkrGrpGetNextGroupID(NotateId, LayerId, out lclGroup);
				if (lclResult != (int)NotateXpressResult.Success)
				{
					ErrorHandler.HandleNotateError(lclResult);
				}
			}
		}

		internal Group FindGroupID(int MatchGroupID)
		{
			// Linear search by GroupId; returns null when none matches.
			int cnt = Count;

			for (int loop = 0; loop < cnt; loop++)
			{
				if (this[loop].GroupId == MatchGroupID)
				{
					return this[loop];
				}
			}
			return null;
		}

		internal bool RemoveGroup(Group group)
		{
			// Ids are cleared only when the worker destroy succeeds, so a failed removal leaves
			// the Group attached.
			int lclResult = WorkerImports.WrkrGrpDestroyGroup(NotateId, LayerId, group.GroupId);
			if (lclResult != (int) NotateXpressResult.Success) 
			{
				ErrorHandler.HandleNotateError(lclResult);
				return false;
			}
			group.ClearNotateID();
			group.ClearLayerID();
			group.ClearGroupID();
			return true;
		}

		/// <summary>
		/// Add a new group to grouping toolbar.
		/// </summary>
		/// <param name="group">Group object.</param>
		/// <returns>Index of group</returns>
		public int Add(Group group)
		{
			// The worker group is created before List.Add, which also runs OnValidate.
			if (!AddInsertGroup(group))
			{
				throw new System.ArgumentException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Could not add/insert group "));
			}
			return List.Add(group);
		}

		internal int AddInternal(Group group)
		{
			return List.Add(group);
		}

		internal bool AddInsertGroup(Group group)
		{
			int lclGroupId;
			// Name and UserLong go in with the create call; Yoked, UserString and user data follow
			// in SetGroup.
			int lclResult = WorkerImports.WrkrGrpCreateGroup(NotateId, LayerId, group.Name, group.UserLong, out lclGroupId);
			if (lclResult != (int)NotateXpressResult.Success)
			{
				ErrorHandler.HandleNotateError(lclResult);
				return false;
			}
			// Layer and group ids are set first so SetGroup writes to the new group. NotateId is
			// set last so SetGroup's reads still use local values.
			group.SetLayerID(LayerId);
			group.SetGroupID(lclGroupId);
			SetGroup(group);
			group.SetNotateID(NotateId);
			return true;
		}

		/// <summary>
		/// Accesses a particular group by index.
		/// </summary>
		public Group this[int index]
		{
			get
			{
				if ((index > Count-1) || (index < 0))
				{
					throw new System.ArgumentOutOfRangeException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}",index));
				}
				return (Group) List[index];
			}
			set
			{
				if ((index > Count-1) || (index < 0))
				{
					throw new System.ArgumentOutOfRangeException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}", index));
				}
				// The replacement is created in the worker before the old group is destroyed, and
				// the list slot is overwritten afterwards.
				if (!AddInsertGroup(value))
				{
					throw new System.ArgumentException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Could not add/insert group "));
				}
				RemoveGroup((Group)List[index]);
				List[index] = value;
			}
		}

		/// <summary>
		/// Removes the groups at the specified index.
		/// </summary>
		/// <param name="index"></param>
		public void RemoveAt(int index)
		{
			if ((index > Count-1) || (index < 0))
			{
				throw new System.ArgumentOutOfRangeException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}", index));
			}
			// The entry leaves the list only when the worker destroyed the group.
			if (RemoveGroup((Group)this[index]))
			{				
				List.RemoveAt(index);				
			}
		}

		/// <summary>
		///Clears groups from the collection.
		/// </summary>
		public void Clear()
		{
			int lclPanelCount = Count;

			// All three cases end with base.Clear; they differ only in how many RemoveAt calls run
			// first.
			switch (lclPanelCount)
			{
				case 0:
					base.Clear();
					break;
				case 1:
					RemoveAt(0);
					base.Clear();
					break;
				default:
					// Removes from the end so the remaining indexes do not shift. base.Clear then
					// drops any entries whose worker removal failed, if the handler returned.
					for (int i=lclPanelCount; i > 0; i--)
					{
						RemoveAt(i-1);
					}
					base.Clear();
					break;
			}
			

		}

		/// <summary>
		/// Inserts the group at specified index.
		/// </summary>
		/// <param name="index"></param>
		/// <param name="group"></param>
		public void Insert(int index, Group group)
		{
			int lclCount = Count;
			// Index greater than Count is ignored without error; index equal to Count appends.
			if(index <= lclCount)
			{
				if (AddInsertGroup(group))
				{
					List.Insert(index, group);
				}
				else
				{
					throw new System.ArgumentException(String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Could not add/insert group "));
				}
			}
		}

		/// <summary>
		/// Removes the specified item from collection.
		/// </summary>
		/// <param name="group"></param>
		public void Remove(Group group)
		{
			int lclCount = Count;
			int i=0;
			// Group defines no == operator, so this compares references and removes only that
			// exact instance. A group not in the list is ignored.
			while ((i<lclCount) && (this[i] != group))
			{
				i++;
			}
			if (i < lclCount)
			{
				RemoveAt(i);
			}
		}


		public bool Contains(Group group)
		{
			int lclCount = Count;
			bool lclResult = false;
			for (int i=0;i<lclCount;i++)
			{
				// Also a reference comparison, as in Remove.
				if (this[i] == group)
				{
					lclResult = true;
					break;
				}
			}
			return lclResult;
		}

		public void CopyTo(Group[] array, int index)
		{
			List.CopyTo(array, index);
		}


		public int IndexOf(Group value)
		{
			return(List.IndexOf(value));
		}


		protected override void OnValidate(Object value)
		{
			// A ResourceManager with base name "en-US" is built on every validation, only to fetch
			// the "BadDocValue" message.
			System.Resources.ResourceManager lclResourceManager = new System.Resources.ResourceManager("en-US",System.Reflection.Assembly.GetExecutingAssembly());
			// Compares exact types, so an instance of a class derived from Group is rejected too.
			if (value.GetType() != typeof(Group))
			{
				throw new System.ArgumentException(lclResourceManager.GetString("BadDocValue", System.Globalization.CultureInfo.CurrentUICulture),"value");
			}
		}
		#region IDisposable Members

		public void Dispose()
		{
			Dispose( true );
			GC.SuppressFinalize(this);
		}


		private void Dispose(bool disposing)
		{
			// Each group is removed from the end, which destroys it in the worker. The disposed
			// flag makes later calls do nothing, and a call with disposing false only sets the
			// flag.
			if (!this.disposed && disposing)
			{
				// remove each entry in list
				for(int idx=Count-1; idx>=0; idx--)
				{
					RemoveAt(idx);
				}
			}

			disposed = true;
		}
		#endregion
	}
}
