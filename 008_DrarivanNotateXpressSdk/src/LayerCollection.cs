using System;
using System.Collections;
using System.Globalization;
using System.Resources;
using System.Reflection;
using System.Windows.Forms;
using System.IO;
using System.Text;

namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// A collection of Layers.
	/// </summary>
	public class LayerCollection : System.Collections.CollectionBase , IDisposable
	{
		// IDisposable Implementation
		private bool disposed;

		/// <summary>
		/// Zero means the collection is not attached to a native annotation instance; ClearNotateID
		/// resets it to zero.
		/// </summary>
		internal long NotateId;
		internal NotateXpress lclParent;

		/// <summary>
		/// Internal only, so instances are created inside the SDK and then wired up with SetParent
		/// and SetNotateID.
		/// </summary>
		internal LayerCollection() : base()
		{	
		}
		
		internal void SetParent(NotateXpress parent)
		{
			this.lclParent = parent;
		}
		
		/// <summary>
		/// Pushes the id down to every layer already held, so layers added before attachment use
		/// the same native instance as the collection.
		/// </summary>
		internal void SetNotateID(long NXID)
		{
			int count = this.Count;
			this.NotateId = NXID;
			for (int i = 0; i < count; i++)
			{
				this[i].SetNotateID(this.NotateId);
			}
		}
		
		/// <summary>
		/// Detaches the collection and each of its layers. The native layers themselves are not
		/// deleted here.
		/// </summary>
		internal void ClearNotateID()
		{
			int count = this.Count;
			this.NotateId = 0;
			for (int i = 0; i < count; i++)
			{
				this[i].ClearNotateID();
			}
		}
		
		/// <summary>
		/// Only the layer ids are reset. The collection's own NotateId is kept.
		/// </summary>
		internal void ClearLayerID()
		{
			int count = this.Count;
			for (int i = 0; i < count; i++)
			{
				this[i].ClearLayerID();
			}
		}

		/// <summary>
		/// Gets reference to the Collection's parent
		/// </summary>
		internal NotateXpress Parent
		{
			get { return lclParent; }
		}

		/// <summary>
		/// Gets and sets the "comment" attribute written to saved annotations.
		/// </summary>
		public string Comments
		{
			// Reads the document-wide default attribute, not a per-layer value. A nonzero native
			// result is passed to ErrorHandler before the string is returned.
			get 
			{
				string retVal = "";
				int result = WorkerImports.WrkrGetDefaultAttributeString(this.NotateId,Defs.NAAT_COMMENTS_STRING, ref retVal);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				return retVal;
			}
			set 
			{
				int result = WorkerImports.WrkrSetDefaultAttributeString(this.NotateId, Defs.NAAT_COMMENTS_STRING, value);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
		}

		/// <summary>
		/// Gets and sets the "title" attribute written to saved annotations.
		/// </summary>
		public string Title
		{
			get 
			{
				string retVal = "";
				// Same pattern as Comments, keyed by the title attribute.
				int result = WorkerImports.WrkrGetDefaultAttributeString(this.NotateId ,Defs.NAAT_TITLE_STRING, ref retVal);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				return retVal;
			}
			set 
			{
				int result = WorkerImports.WrkrSetDefaultAttributeString(this.NotateId, Defs.NAAT_TITLE_STRING, value);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
		}
		/// <summary>
		/// Gets and sets the "subject" attribute written to saved annotations.
		/// </summary>
		public string Subject
		{
			get 
			{
				string retVal = "";
				// Same pattern as Comments, keyed by the subject attribute.
				int result = WorkerImports.WrkrGetDefaultAttributeString(this.NotateId ,Defs.NAAT_SUBJECT_STRING, ref retVal);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				return retVal;
			}
			set 
			{
				int result = WorkerImports.WrkrSetDefaultAttributeString(this.NotateId, Defs.NAAT_SUBJECT_STRING, value);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
		}
		/// <summary>
		/// Gets and sets the "author" attribute written to saved annotations.
		/// </summary>
		public string Author
		{
			get 
			{
				string retVal = "";
				// Same pattern as Comments, keyed by the author attribute.
				int result = WorkerImports.WrkrGetDefaultAttributeString(this.NotateId ,Defs.NAAT_AUTHOR_STRING, ref retVal);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				return retVal;
			}
			set 
			{
				int result = WorkerImports.WrkrSetDefaultAttributeString(this.NotateId, Defs.NAAT_AUTHOR_STRING, value);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
		}
		/// <summary>
		/// TRUE if the clipboard contains a layer that is available for paste.
		/// </summary>
		public bool IsPasteAvailable
		{
			get
			{
				bool retVal;
				// Asks the native side rather than the Windows clipboard directly, so the answer
				// reflects what the native paste would accept.
				int result = WorkerImports.WrkrIsLayerPasteAvailable(NotateId, out retVal);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
				return retVal;
			}
		}
		/// <summary>
		/// Sets the <see cref="SaveOptions"/> for the next file operation
		/// </summary>
		/// <param name="saveOptions">New settings for file storing</param>
		public void SetSaveOptions(SaveOptions saveOptions)
		{
			// Each option is pushed to the native instance one call at a time. A failure midway
			// leaves the earlier options already applied.
			int result;
			if (saveOptions == null)
			{
				throw new ArgumentNullException("saveOptions");
			}

			// The enum is cast to int because the native call takes a plain integer.
			result = WorkerImports.WrkrSetTIFFAnnotationType(this.NotateId, (int)saveOptions.AnnType);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetPreserveWangLayers(this.NotateId, saveOptions.PreserveWangLayers);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetSaveMapping(this.NotateId, (int)saveOptions.Mapping);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetSaveUserData(this.NotateId, saveOptions.SaveUserData);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
		}

		/// <summary>
		/// Sets the <see cref="LoadOptions"/> for the next file operation.
		/// </summary>
		/// <param name="loadOptions">New settings for file storing</param>
		public void SetLoadOptions(LoadOptions loadOptions)
		{
			// Mirrors SetSaveOptions, but also sets the Unicode text flag. The load path also uses
			// WrkrSetSaveMapping for the mapping.
			int result;

			if (loadOptions == null)
			{
				throw new ArgumentNullException("loadOptions");
			}
			result = WorkerImports.WrkrSetTIFFAnnotationType(this.NotateId, (int)loadOptions.AnnType);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetPreserveWangLayers(this.NotateId, loadOptions.PreserveWangLayers);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			// The Unicode flag is a default attribute that takes a 64-bit value, so the bool is
			// converted through HelperNX.
			result = WorkerImports.WrkrSetDefaultAttribute(this.NotateId,Defs.NAAT_EDIT_TEXTISUNICODE, HelperNX.Bool2Int64(loadOptions.UnicodeMode));
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetSaveMapping(this.NotateId, (int)loadOptions.Mapping);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result = WorkerImports.WrkrSetLoadUserData(this.NotateId, loadOptions.LoadUserData);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
		}

		/// <summary>
		/// Copies a managed Layer's settings onto its native layer. LayerID must already be
		/// assigned, which AddInsertLayer does just before calling this.
		/// </summary>
		private void SetLayer(Layer layer)
		{
			int result;
			int result2;
			int result3;
			int result4;
			int result5;
			System.String lclstring;
			System.String lclstring2;

			// Each attribute has its own result variable and error check, so a failure is reported
			// for the specific attribute that failed.
			result = WorkerImports.WrkrSetLayerAttributeBool(this.NotateId,layer.LayerID,Defs.NAAT_ACTIVE, layer.Active);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			result2 = WorkerImports.WrkrSetLayerAttributeBool(this.NotateId,layer.LayerID,Defs.NAAT_VISIBLE, layer.Visible);
			if (result2 != 0)
			{
				ErrorHandler.HandleNotateError(result2);
			}
			result3 = WorkerImports.WrkrSetPassword(this.NotateId,layer.LayerID, layer.Password);
			if (result3 != 0)
			{
				ErrorHandler.HandleNotateError(result3);
			}
			result4 = WorkerImports.WrkrSetLayerAttributeString(this.NotateId,layer.LayerID,Defs.NAAT_DESCRIPTION_STRING, layer.Description);
			if (result4 != 0)
			{
				ErrorHandler.HandleNotateError(result4);
			}
			result5 = WorkerImports.WrkrSetLayerAttributeString(this.NotateId,layer.LayerID,Defs.NAAT_NAME_STRING, layer.Name);
			if (result5 != 0)
			{
				ErrorHandler.HandleNotateError(result5);
			}

			try
			{
				// User data is walked with a first/next cursor on the layer. ItemNotFoundException
				// is treated the same as an empty key, which ends the walk.
				lclstring2 = layer.UserDataFindFirstNoExceptions(out lclstring);
			}
			catch (ItemNotFoundException)
			{
				lclstring = "";
				lclstring2 = "";
			}

			// An empty key from the first lookup means the layer has no user data, so nothing is
			// sent.
			if (lclstring.Length <= 0) 
			{
				return;
			}
			// The first key/value pair is added before the loop because the cursor must be started
			// with FindFirst.
			int result6 = WorkerImports.WrkrLayerUserDataAdd(this.NotateId,layer.LayerID, lclstring, lclstring2);
			if (result6 != 0)
			{
				ErrorHandler.HandleNotateError(result6);
			}

			try
			{
				lclstring2 = layer.UserDataFindNextNoExceptions(out lclstring);
			}
			catch (ItemNotFoundException)
			{
				lclstring = "";
				lclstring2 = "";
			}
			// The loop stops on the first empty key. A key stored as an empty string would
			// therefore also end the copy.
			while (lclstring.Length > 0)
			{
				int result7 = WorkerImports.WrkrLayerUserDataAdd(this.NotateId,layer.LayerID, lclstring, lclstring2);
				if (result7 != 0)
				{
					ErrorHandler.HandleNotateError(result7);
				}
				try
				{
					lclstring2 = layer.UserDataFindNextNoExceptions(out lclstring);
				}
				catch (ItemNotFoundException)
				{
					lclstring = "";
					lclstring2 = "";
				}
			}
		}

		/// <summary>
		/// Saves the document or layer to memory and returns a MemoryStream that represents.
		/// </summary>
		/// <param name="saveOptions">Contains options and a reference to the current
		/// layer which is used when saving a single layet to memory.</param>
		public MemoryStream SaveToMemoryStream(SaveOptions saveOptions)
		{
			// The native save returns an object that holds a byte array, which is cast below.
			int result;
			object outData;
			byte[] tempByteArray;

			if (saveOptions == null)
			{
				throw new ArgumentNullException("saveOptions");
			}
			
			// Options must be set before the save call, because the native save reads the state
			// they configure.
			SetSaveOptions(saveOptions);
			if (saveOptions.AllLayers)
			{
				result = WorkerImports.WrkrSaveStream(this.NotateId, out outData);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
			else
			{
				// For a single layer, SaveLayer must be set. Its LayerID selects which native
				// layer is written.
				result = WorkerImports.WrkrSaveLayerStream(this.NotateId, saveOptions.SaveLayer.LayerID, out outData);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
			tempByteArray = (byte[])outData;
			// The stream's position is left at the end after Write. Callers reading it back must
			// rewind first.
			MemoryStream val = new MemoryStream();
			val.Write(tempByteArray, 0, tempByteArray.Length);
			return val;	   	  
		}

		/// <summary>
		/// Saves the annotation data to a byte array and returns that.
		/// </summary>
		/// <param name="saveOptions">Contains options and a reference to the current
		/// layer which is used when saving a single layet to memory.</param>
		public byte[] SaveToByteArray(SaveOptions saveOptions)
		{
			// Returns the native buffer directly, without wrapping it in a stream.
			int result;
			object outData;
			byte [] byteArray;
			
			SetSaveOptions(saveOptions);

			if (saveOptions == null)
			{
				throw new ArgumentNullException("saveOptions");
			}
			if (saveOptions.AllLayers)
			{
				result = WorkerImports.WrkrSaveStream(this.NotateId, out outData);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
			else
			{
				result = WorkerImports.WrkrSaveLayerStream(this.NotateId, saveOptions.SaveLayer.LayerID, out outData);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
				}
			}
			// The result is the same format as SaveToMemoryStream, so FromByteArray and
			// FromMemoryStream accept either.
			byteArray = (byte[])outData;
			return byteArray;
		}

		/// <summary>
		/// Saves the document or current layer to file.
		/// </summary>
		/// <param name="filename">The name of the file to save to.</param>
		/// <param name="saveOptions">Contains options and a reference to the current
		/// layer which is used when saving a single layet to memory.</param>
		public void SaveToFile(string filename, SaveOptions saveOptions)
		{
			// File storage supports whole documents only. With AllLayers false, Error_FileOneLayer
			// is raised through ErrorHandler before anything is stored.
			int result;

			if (saveOptions == null)
			{
				throw new ArgumentNullException("saveOptions");
			}
			SetSaveOptions(saveOptions);
			if (!saveOptions.AllLayers)
			{
				ErrorHandler.HandleNotateError(NotateXpressResult.Error_FileOneLayer);
			}
			// The two boolean arguments are passed as fixed values on every file save.
			result = WorkerImports.WrkrStoreAnnotation(this.NotateId, filename, false, true);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
		}

		/// <summary>
		/// Adds layer or layers from file to the annotation.
		/// </summary>
		/// <param name="filename">The name of the file to load from.</param>
		/// <param name="loadOptions">The options for this load</param>
		public void FromFile(string filename, LoadOptions loadOptions)
		{
			// Like SaveToFile, this refuses single-layer loads. Loaded layers are added to the
			// annotation rather than replacing it.
			int result;
			if (loadOptions == null)
			{
				throw new ArgumentNullException("loadOptions");
			}
			SetLoadOptions(loadOptions);
			if (!loadOptions.AllLayers)
			{
				ErrorHandler.HandleNotateError(NotateXpressResult.Error_FileOneLayer);
			}
			result = WorkerImports.WrkrRetrieveAnnotation(this.NotateId, filename);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
		}

		/// <summary>
		/// Constructs, initializes, and returns a layer from the stream.
		/// </summary>
		/// <param name="stream">The bytes to load. See <see cref="SaveToMemoryStream"/>.</param>
		/// <param name="loadOptions">The options for this load</param>
		public Layer FromMemoryStream(System.IO.MemoryStream stream, LoadOptions loadOptions)
		{
			// Either a layer is returned, or null after ErrorHandler is invoked on a nonzero
			// result.
			object input;
			int result;
			int layerID;
			if (loadOptions == null)
			{
				throw new ArgumentNullException("loadOptions");
			}
			if (stream == null)
			{
				throw new System.ArgumentNullException("stream");
			}
			
			SetLoadOptions(loadOptions);
			// ToArray copies only the stream's written Length, not the whole underlying buffer.
			input = stream.ToArray();
			if (loadOptions.AllLayers)
			{
				result = WorkerImports.WrkrLoadStream(this.NotateId, ref input);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
					return null;
				}
				else
				{
					// For a whole-document load, the layer returned is whichever layer is current
					// afterwards, not necessarily one that was just loaded.
					return Selected();
				}
			}
			else
			{
				result = WorkerImports.WrkrLoadLayerStream(this.NotateId, out layerID, ref input);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
					return null;
				}
				else
				{
					// For a single-layer load, the native side reports the new layer id. The layer
					// is then looked up among this collection's managed layers.
					return FindLayerID(layerID);
				}
			}
		}

		/// <summary>
		/// Constructs, initializes, and returns a layer from the byte array.
		/// </summary>
		/// <param name="bytearray">The bytes to load. See <see cref="SaveToByteArray"/>.</param>
		/// <param name="loadOptions">The options for this load</param>
		public Layer FromByteArray(byte[] bytearray, LoadOptions loadOptions)
		{
			// Same flow as FromMemoryStream, but the array is passed as given.
			object input;
			int result;
			int layerID;
			if (loadOptions == null)
			{
				throw new ArgumentNullException("loadOptions");
			}
			SetLoadOptions(loadOptions);
			input = bytearray;
			if (loadOptions.AllLayers)
			{
				result = WorkerImports.WrkrLoadStream(this.NotateId, ref input);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
					return null;
				}
				else
				{
					return Selected();
				}
			}
			else
			{
				result = WorkerImports.WrkrLoadLayerStream(this.NotateId, out layerID, ref input);
				if (result != 0)
				{
					ErrorHandler.HandleNotateError(result);
					return null;
				}
				else
				{
					return FindLayerID(layerID);
				}
			}
		}

		/// <summary>
		/// Brands the active image with the Notate product name to show that it
		/// is running.
		/// </summary>
		/// <param name="bitsPerPixel">The number of bits in order to use for drawing the product
		/// name on the image.</param>
		public void Brand(int bitsPerPixel)
		{
			// bitsPerPixel is forwarded unchanged to the native call.
			int result = WorkerImports.WrkrBrand(this.NotateId, bitsPerPixel);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
		}

		/// <summary>
		/// Gets the layer that is the active layer.
		/// </summary>
		/// <returns>The current layer</returns>
		public Layer Selected()
		{
			int layerID;
			// The current layer is tracked by the native side. Null is returned if no managed
			// layer has that id.
			int result = WorkerImports.WrkrGetCurrentLayer(this.NotateId, out layerID);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			return FindLayerID(layerID);
		}

		/// <summary>
		/// Pastes the layer that was last cut.
		/// </summary>
		/// <returns>The new layer.</returns>
		public Layer Paste()
		{
			int layerID;
			// The id comes from the native paste, and the managed collection is then searched for
			// it.
			int result = WorkerImports.WrkrPasteLayer(this.NotateId, out layerID);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
			}
			return FindLayerID(layerID);
		}

		/// <summary>
		/// A linear scan by LayerID that returns the first match or null. Ids are expected to be
		/// unique within the collection.
		/// </summary>
		internal Layer FindLayerID(int MatchLayerID)
		{
			int count = this.Count;
			for(int i= 0; i < count; i++)
			{
				if (this[i].LayerID == MatchLayerID) 
				{
					return this[i];
				}
			}
			return null;
		}

		/// <summary>
		/// Native events are suppressed while the new layer is created and configured, so handlers
		/// do not see it half set up.
		/// </summary>
		internal bool AddInsertLayer(Layer layer)
		{
			int LayerID;
			int result;

			WorkerImports.WrkrSetIsRefuseEvents(this.NotateId, true);

			// The layer id and settings are applied only when the native layer was created.
			result = WorkerImports.WrkrCreateLayer(this.NotateId,out LayerID);
			if (result == 0)
			{
				layer.SetLayerID(LayerID);
				SetLayer(layer);
				layer.SetNotateID(this.NotateId);
				layer.Toolbar.SetToolbar();
			}
			WorkerImports.WrkrSetIsRefuseEvents(this.NotateId, false);

			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
				return false;
			}
			else
			{
				// Events were turned back on above, on both paths.
				return true;
			}
		}

		/// <summary>
		/// Elements are cleared before the native layer is deleted. After a successful delete, the
		/// layer's ids are reset so it is no longer tied to this instance.
		/// </summary>
		internal bool RemoveLayer(Layer layer)
		{
			int result;
			layer.Elements.ClearInternal();
			result = WorkerImports.WrkrDeleteLayer(this.NotateId, layer.LayerID);
			if (result != 0)
			{
				ErrorHandler.HandleNotateError(result);
				return false;
			}
			layer.ClearNotateID();
			layer.ClearLayerID();
			return true;
		}

		/// <summary>
		/// Adds a layer to the end of the collection.
		/// </summary>
		/// <param name="layer">The layer to add.</param>
		/// <returns>The position of the layer in the collection.</returns>
		public int Add(Layer layer)
		{
			int Retval;

			// The native layer is created first. It is added to the managed list only if that
			// creation succeeds.
			if (!AddInsertLayer(layer))
			{
				throw new System.ArgumentException(System.String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Could not add/insert layer "));
			}

			Retval = this.List.Add(layer);
			// Raises the parent's current-layer notification for the newly added layer.
			Parent.OnCurrentLayerChange(this.NotateId, layer.LayerID);
			return Retval;
		}

		/// INTERNAL function.  Same as >>Add except doesn't throw error or fire any events.
		internal int AddInternal(Layer layer) 
		{
			// Used when the native layer already exists, for example when mirroring layers loaded
			// from data.
			return this.List.Add(layer);
		}

		/// <summary>
		/// Gets or sets a layer in the collection.
		/// </summary>
		public Layer this[int index]  
		{
			get  
			{
				// Valid range is 0 to Count-1. An empty collection rejects every index.
				if (index > this.Count-1 || index < 0)
				{
					throw(new System.ArgumentOutOfRangeException(System.String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}", index)));
				}	
				return (Layer)(List[index]);
			}
			set  
			{
				if (index > this.Count-1 || index < 0)
				{
					throw(new System.ArgumentOutOfRangeException(System.String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}", index)));
				}
				// Setting an item replaces only the managed entry. No native layer is created or
				// deleted.
				List[index] = value;
			}
		}

		/// <summary>
		/// Removes the layer in a given position in the collection.
		/// </summary>
		/// <param name="index">The index of the layer to return.</param>
		public void RemoveAt(int index) 
		{
			if (index > this.Count-1 || index < 0)
			{
				throw(new System.ArgumentOutOfRangeException(System.String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Bad index: {0:d}", index)));
			}
			// The managed entry stays in the list if the native delete fails, so the two sides
			// keep matching.
			if (!RemoveLayer((Layer)this[index]))
			{
				return;
			}
			this.List.RemoveAt(index);
		}

		/// <summary>
		/// Removes all layers from the collection.
		/// </summary>
		public new void Clear() 
		{
			// Every branch removes layers one by one, so each native layer is deleted before
			// base.Clear empties the list.
			int count = this.Count;
			switch (count)
			{
				case (0) :
					base.Clear();
					break;
				case (1) :
					this.RemoveAt(0);
					base.Clear();
					break;
				default :
					// Layers are removed from the end, so the indices still to be visited stay
					// valid.
					for (int i = count; i > 0; i--)
					{
						this.RemoveAt(i-1);
					}
					base.Clear();
					break;
			}
		}

		/// <summary>
		/// Empties the managed list without deleting any native layers.
		/// </summary>
		internal void ClearInternal()
		{
			int count = this.Count;
			switch (count)
			{
				case (0) :
					base.Clear();
					break;
				case (1) :
					this.List.RemoveAt(0);
					base.Clear();
					break;
				default :
					for (int i = count; i > 0; i--)
					{
						this.List.RemoveAt(i-1);
					}
					base.Clear();
					break;
			}
		}

		/// <summary>
		/// Inserts a layer into the collection at a given position.
		/// </summary>
		/// <param name="index">The index at which to insert the layer</param>
		/// <param name="layer">The layer to insert.</param>
		public void Insert(int index, Layer layer) 
		{
			int count = this.Count;
			// An index past Count returns without adding anything.
			if (index > count)
			{
				return;
			}
			if (!AddInsertLayer(layer))
			{
				throw new System.ArgumentException(System.String.Format(System.Globalization.CultureInfo.CurrentUICulture,"Could not add/insert layer "));
			}
			this.List.Insert(index, layer);
			Parent.OnCurrentLayerChange(this.NotateId, layer.LayerID);
		}

		/// <summary>
		/// Removes a specific layer from the collection.
		/// </summary>
		/// <param name="layer">The layer to remove from the collection.</param>
		public void Remove(Layer layer) 
		{
			int count = this.Count;
			int i = 0;
			// Matching is by reference, and only the first occurrence is removed.
			for(; i < count && this[i] != layer; i++);
			if (i >= count)
			{
				return;
			}
			RemoveAt(i);
		}

		/// <summary>
		/// TRUE if the layer is a member of this collection.
		/// </summary>
		/// <param name="layer">The layer being tested.</param>
		public bool Contains(Layer layer) 
		{
			int count = this.Count;
			// Contains uses reference equality, the same as Remove.
			for(int i = 0; i < count; i++)
			{
				if (this[i] == layer)
				{
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Copies the collection values to a one dimensional Array instance at 
		/// the specified index.
		/// </summary>
		/// <param name="array">The one dimensional Array that is the destination
		/// of the values copied from Notate</param>
		/// <param name="index">The index in array where copying begins</param>
		public void CopyTo(Layer[] array, int index) 
		{
			this.List.CopyTo((Layer[])array, index);
		}

		/// <summary>
		/// Returns the index of a layer in the collection.
		/// </summary>
		/// <param name="value">The layer to find in the collection.</param>
		/// <returns>Returns -1 if the layer is not present in the collection or the 
		/// index that points to it.</returns>
		public int IndexOf(Layer value) 
		{	
			return this.List.IndexOf(value);
		}

		/// <summary>
		/// Tests if the layer is a Layer type.
		/// </summary>
		protected override void OnValidate(Object value) 
		{
			// Only the exact Layer type is accepted, so subclasses of Layer are rejected.
			System.Resources.ResourceManager resManager = new ResourceManager("en-US", System.Reflection.Assembly.GetExecutingAssembly());
			if (value.GetType() != typeof(Layer))
			{
				throw new System.ArgumentException(resManager.GetString("BadDocValue",System.Globalization.CultureInfo.CurrentUICulture),"value");
			}
		}

		/// <summary>
		/// See <see cref="Layer.Dispose()"/>.
		/// </summary>
		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}	
	
		/// <summary>
		/// Layers are removed from last to first, which deletes their native layers. A second call
		/// does nothing.
		/// </summary>
		private void Dispose(bool disposing)
		{
			if(!this.disposed)
			{
				if(disposing)
				{
					for (int i = this.Count - 1; i >= 0; i--)
					{
						this.RemoveAt(i);
					}									 
				}
			}
			disposed = true;
		}
	}
}
