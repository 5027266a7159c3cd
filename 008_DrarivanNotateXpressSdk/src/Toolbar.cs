/*
 * Holds the annotation toolbar's settings for one engine instance and layer, plus one defaults
 * object per annotation tool type. NotateId set to 0 means not connected: Visible, Enabled and
 * Selected then only update local caches, which SetToolbar later sends to the engine, while the
 * per-tool methods report error 3100 and do nothing. SetNotateID, SetLayerID and their Clear
 * counterparts store the id and forward the same call to each defaults object. When connected,
 * getters ask the engine, and the Visible and Enabled reads also refresh the cache.
 */
namespace Drarivan.NotateXpressSdk
{
	public class Toolbar
	{
		/// <summary>
		/// Zero stands for not connected. Every public member checks it before calling the engine;
		/// SetToolbar does not.
		/// </summary>
		internal long NotateId;

		/// <summary>
		/// Passed with every toolbar call; after ClearLayerID it is 0, and 0 is then sent as is.
		/// </summary>
		internal int LayerId;

		/// <summary>
		/// This field, lclEnabled and lclSelected keep values set while disconnected so that
		/// SetToolbar can apply them. They start as hidden, enabled and the enum's zero value.
		/// </summary>
		private bool lclVisible;

		private bool lclEnabled = true;

		private AnnotationTool lclSelected;

		private StampToolbarDefaults lclStampToolbarDefaults;

		private TextToolbarDefaults lclTextToolbarDefaults;

		private ButtonToolbarDefaults lclButtonToolbarDefaults;

		private ImageToolbarDefaults lclImageToolbarDefaults;

		private LineToolbarDefaults lclLineToolbarDefaults;

		private FreehandToolbarDefaults lclFreehandToolbarDefaults;

		private PolyLineToolbarDefaults lclPolyLineToolbarDefaults;

		private PolygonToolbarDefaults lclPolygonToolbarDefaults;

		private RectangleToolbarDefaults lclRectangleToolbarDefaults;

		private EllipseToolbarDefaults lclEllipseToolbarDefaults;

		private RulerToolbarDefaults lclRulerToolbarDefaults;

		private BlockHighlightToolbarDefaults lclBlockHighlightToolbarDefaults;

		private NoteToolbarDefaults lclNoteToolbarDefaults;

		/// <summary>
		/// All thirteen defaults objects are created here, so the forwarding methods below never
		/// find an unset field unless a property setter replaces one.
		/// </summary>
		public Toolbar()
		{
			this.lclStampToolbarDefaults = new StampToolbarDefaults();
			this.lclTextToolbarDefaults = new TextToolbarDefaults();
			this.lclButtonToolbarDefaults = new ButtonToolbarDefaults();
			this.lclImageToolbarDefaults = new ImageToolbarDefaults();
			this.lclLineToolbarDefaults = new LineToolbarDefaults();
			this.lclFreehandToolbarDefaults = new FreehandToolbarDefaults();
			this.lclPolyLineToolbarDefaults = new PolyLineToolbarDefaults();
			this.lclPolygonToolbarDefaults = new PolygonToolbarDefaults();
			this.lclRectangleToolbarDefaults = new RectangleToolbarDefaults();
			this.lclEllipseToolbarDefaults = new EllipseToolbarDefaults();
			this.lclRulerToolbarDefaults = new RulerToolbarDefaults();
			this.lclBlockHighlightToolbarDefaults = new BlockHighlightToolbarDefaults();
			this.lclNoteToolbarDefaults = new NoteToolbarDefaults();
		}

		/// <summary>
		/// The toolbar and every defaults object receive the same instance id. The layer id is set
		/// by a separate call, and this code does not require the two calls to come in a particular
		/// order.
		/// </summary>
		internal void SetNotateID(long NXID)
		{
			this.NotateId = NXID;
			this.lclStampToolbarDefaults.SetNotateID(NXID);
			this.lclTextToolbarDefaults.SetNotateID(NXID);
			this.lclButtonToolbarDefaults.SetNotateID(NXID);
			this.lclImageToolbarDefaults.SetNotateID(NXID);
			this.lclLineToolbarDefaults.SetNotateID(NXID);
			this.lclFreehandToolbarDefaults.SetNotateID(NXID);
			this.lclPolyLineToolbarDefaults.SetNotateID(NXID);
			this.lclPolygonToolbarDefaults.SetNotateID(NXID);
			this.lclRectangleToolbarDefaults.SetNotateID(NXID);
			this.lclEllipseToolbarDefaults.SetNotateID(NXID);
			this.lclRulerToolbarDefaults.SetNotateID(NXID);
			this.lclBlockHighlightToolbarDefaults.SetNotateID(NXID);
			this.lclNoteToolbarDefaults.SetNotateID(NXID);
		}

		/// <summary>
		/// Each defaults object is reset as well, so none of them keeps addressing the old
		/// instance.
		/// </summary>
		internal void ClearNotateID()
		{
			this.NotateId = 0L;
			this.lclStampToolbarDefaults.ClearNotateID();
			this.lclTextToolbarDefaults.ClearNotateID();
			this.lclButtonToolbarDefaults.ClearNotateID();
			this.lclImageToolbarDefaults.ClearNotateID();
			this.lclLineToolbarDefaults.ClearNotateID();
			this.lclFreehandToolbarDefaults.ClearNotateID();
			this.lclPolyLineToolbarDefaults.ClearNotateID();
			this.lclPolygonToolbarDefaults.ClearNotateID();
			this.lclRectangleToolbarDefaults.ClearNotateID();
			this.lclEllipseToolbarDefaults.ClearNotateID();
			this.lclRulerToolbarDefaults.ClearNotateID();
			this.lclBlockHighlightToolbarDefaults.ClearNotateID();
			this.lclNoteToolbarDefaults.ClearNotateID();
		}

		/// <summary>
		/// Every defaults object gets the same layer id, which its layer-based calls then use.
		/// </summary>
		internal void SetLayerID(int LID)
		{
			this.LayerId = LID;
			this.lclStampToolbarDefaults.SetLayerID(LID);
			this.lclTextToolbarDefaults.SetLayerID(LID);
			this.lclButtonToolbarDefaults.SetLayerID(LID);
			this.lclImageToolbarDefaults.SetLayerID(LID);
			this.lclLineToolbarDefaults.SetLayerID(LID);
			this.lclFreehandToolbarDefaults.SetLayerID(LID);
			this.lclPolyLineToolbarDefaults.SetLayerID(LID);
			this.lclPolygonToolbarDefaults.SetLayerID(LID);
			this.lclRectangleToolbarDefaults.SetLayerID(LID);
			this.lclEllipseToolbarDefaults.SetLayerID(LID);
			this.lclRulerToolbarDefaults.SetLayerID(LID);
			this.lclBlockHighlightToolbarDefaults.SetLayerID(LID);
			this.lclNoteToolbarDefaults.SetLayerID(LID);
		}

		internal void ClearLayerID()
		{
			this.LayerId = 0;
			this.lclStampToolbarDefaults.ClearLayerID();
			this.lclTextToolbarDefaults.ClearLayerID();
			this.lclButtonToolbarDefaults.ClearLayerID();
			this.lclImageToolbarDefaults.ClearLayerID();
			this.lclLineToolbarDefaults.ClearLayerID();
			this.lclFreehandToolbarDefaults.ClearLayerID();
			this.lclPolyLineToolbarDefaults.ClearLayerID();
			this.lclPolygonToolbarDefaults.ClearLayerID();
			this.lclRectangleToolbarDefaults.ClearLayerID();
			this.lclEllipseToolbarDefaults.ClearLayerID();
			this.lclRulerToolbarDefaults.ClearLayerID();
			this.lclBlockHighlightToolbarDefaults.ClearLayerID();
			this.lclNoteToolbarDefaults.ClearLayerID();
		}

		/// <summary>
		/// Sends the cached state to the engine. Visibility is always applied; Enabled and Selected
		/// are applied only when default attribute 130 reads back 0. Each failure is reported
		/// separately, and if the handler returns, the remaining steps still run.
		/// </summary>
		internal void SetToolbar()
		{
			int hr = WorkerImports.WrkrToolbarSetVisible(this.NotateId, this.LayerId, this.lclVisible);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
			long lValue;
			int hrAttribute = WorkerImports.WrkrGetDefaultAttribute(this.NotateId, 130, out lValue);
			if (hrAttribute != 0)
			{
				ErrorHandler.HandleNotateError(hrAttribute);
			}
			// lValue is compared even when the attribute read reported an error.
			if (lValue == 0L)
			{
				int hr2 = WorkerImports.WrkrToolbarSetEnabled(this.NotateId, this.LayerId, this.lclEnabled);
				if (hr2 != 0)
				{
					ErrorHandler.HandleNotateError(hr2);
				}
				int hr3 = WorkerImports.WrkrToolbarSetTool(this.NotateId, this.LayerId, (int)this.lclSelected);
				if (hr3 != 0)
				{
					ErrorHandler.HandleNotateError(hr3);
				}
			}
		}

		public bool Visible
		{
			get
			{
				if (this.NotateId != 0L)
				{
					// The out argument writes straight into lclVisible, so a connected read also
					// refreshes the cache that SetToolbar uses.
					int hr = WorkerImports.WrkrToolbarGetVisible(this.NotateId, this.LayerId, out this.lclVisible);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
				return this.lclVisible;
			}
			set
			{
				// The cache is updated before the connection check, so a value set while
				// disconnected is kept for SetToolbar.
				this.lclVisible = value;
				if (this.NotateId != 0L)
				{
					int hr = WorkerImports.WrkrToolbarSetVisible(this.NotateId, this.LayerId, value);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
			}
		}

		public bool Enabled
		{
			get
			{
				if (this.NotateId != 0L)
				{
					// As in Visible, a connected read refreshes lclEnabled directly.
					int hr = WorkerImports.WrkrToolbarGetEnabled(this.NotateId, this.LayerId, out this.lclEnabled);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
				return this.lclEnabled;
			}
			set
			{
				this.lclEnabled = value;
				if (this.NotateId != 0L)
				{
					int hr = WorkerImports.WrkrToolbarSetEnabled(this.NotateId, this.LayerId, value);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
			}
		}

		public AnnotationTool Selected
		{
			get
			{
				// The engine's answer goes into a local, so, unlike Visible and Enabled, a read
				// never updates lclSelected. When disconnected, the last value that was set is
				// returned.
				int tool = (int)this.lclSelected;
				if (this.NotateId != 0L)
				{
					int hr = WorkerImports.WrkrToolbarGetTool(this.NotateId, this.LayerId, out tool);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
				return (AnnotationTool)tool;
			}
			set
			{
				this.lclSelected = value;
				if (this.NotateId != 0L)
				{
					int hr = WorkerImports.WrkrToolbarSetTool(this.NotateId, this.LayerId, (int)value);
					if (hr != 0)
					{
						ErrorHandler.HandleNotateError(hr);
					}
				}
			}
		}

		/// <summary>
		/// This method and the other per-tool methods have no cache: when disconnected they report
		/// error 3100 and return without storing anything.
		/// </summary>
		public void ToolDelete(AnnotationTool tool)
		{
			if (this.NotateId == 0L)
			{
				ErrorHandler.HandleNotateError(3100);
				return;
			}
			int hr = WorkerImports.WrkrToolbarDeleteTool(this.NotateId, this.LayerId, (int)tool);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
		}

		public void SetToolEnabled(AnnotationTool tool, bool enabled)
		{
			if (this.NotateId == 0L)
			{
				ErrorHandler.HandleNotateError(3100);
				return;
			}
			int hr = WorkerImports.WrkrToolbarSetToolEnabled(this.NotateId, this.LayerId, (int)tool, enabled);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
		}

		public bool GetToolEnabled(AnnotationTool tool)
		{
			// The true initializer is never returned. A disconnected call returns false, and a
			// connected call returns the value written through the out argument.
			bool enabled = true;
			if (this.NotateId == 0L)
			{
				ErrorHandler.HandleNotateError(3100);
				return false;
			}
			int hr = WorkerImports.WrkrToolbarGetToolEnabled(this.NotateId, this.LayerId, (int)tool, out enabled);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
			return enabled;
		}

		public void SetToolVisible(AnnotationTool tool, bool visible)
		{
			if (this.NotateId == 0L)
			{
				ErrorHandler.HandleNotateError(3100);
				return;
			}
			int hr = WorkerImports.WrkrToolbarSetToolVisible(this.NotateId, this.LayerId, (int)tool, visible);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
		}

		public bool GetToolVisible(AnnotationTool tool)
		{
			// As in GetToolEnabled, a disconnected call returns false and not the initializer.
			bool visible = true;
			if (this.NotateId == 0L)
			{
				ErrorHandler.HandleNotateError(3100);
				return false;
			}
			int hr = WorkerImports.WrkrToolbarGetToolVisible(this.NotateId, this.LayerId, (int)tool, out visible);
			if (hr != 0)
			{
				ErrorHandler.HandleNotateError(hr);
			}
			return visible;
		}

		public StampToolbarDefaults StampToolbarDefaults
		{
			get
			{
				return this.lclStampToolbarDefaults;
			}
			// The replacement object is not given the current NotateId or LayerId here. The next
			// SetNotateID or SetLayerID on this toolbar forwards them, because those methods read
			// this field.
			set
			{
				this.lclStampToolbarDefaults = value;
			}
		}

		public TextToolbarDefaults TextToolbarDefaults
		{
			get
			{
				return this.lclTextToolbarDefaults;
			}
			// As with StampToolbarDefaults, a replaced object gets ids only from later SetNotateID
			// or SetLayerID calls.
			set
			{
				this.lclTextToolbarDefaults = value;
			}
		}

		public ButtonToolbarDefaults ButtonToolbarDefaults
		{
			get
			{
				return this.lclButtonToolbarDefaults;
			}
			set
			{
				this.lclButtonToolbarDefaults = value;
			}
		}

		public ImageToolbarDefaults ImageToolbarDefaults
		{
			get
			{
				return this.lclImageToolbarDefaults;
			}
			set
			{
				this.lclImageToolbarDefaults = value;
			}
		}

		public LineToolbarDefaults LineToolbarDefaults
		{
			get
			{
				return this.lclLineToolbarDefaults;
			}
			set
			{
				this.lclLineToolbarDefaults = value;
			}
		}

		public FreehandToolbarDefaults FreehandToolbarDefaults
		{
			get
			{
				return this.lclFreehandToolbarDefaults;
			}
			set
			{
				this.lclFreehandToolbarDefaults = value;
			}
		}

		public PolyLineToolbarDefaults PolyLineToolbarDefaults
		{
			get
			{
				return this.lclPolyLineToolbarDefaults;
			}
			set
			{
				this.lclPolyLineToolbarDefaults = value;
			}
		}

		public PolygonToolbarDefaults PolygonToolbarDefaults
		{
			get
			{
				return this.lclPolygonToolbarDefaults;
			}
			set
			{
				this.lclPolygonToolbarDefaults = value;
			}
		}

		public RectangleToolbarDefaults RectangleToolbarDefaults
		{
			get
			{
				return this.lclRectangleToolbarDefaults;
			}
			set
			{
				this.lclRectangleToolbarDefaults = value;
			}
		}

		public EllipseToolbarDefaults EllipseToolbarDefaults
		{
			get
			{
				return this.lclEllipseToolbarDefaults;
			}
			set
			{
				this.lclEllipseToolbarDefaults = value;
			}
		}

		public RulerToolbarDefaults RulerToolbarDefaults
		{
			get
			{
				return this.lclRulerToolbarDefaults;
			}
			set
			{
				this.lclRulerToolbarDefaults = value;
			}
		}

		public BlockHighlightToolbarDefaults BlockHighlightToolbarDefaults
		{
			get
			{
				return this.lclBlockHighlightToolbarDefaults;
			}
			set
			{
				this.lclBlockHighlightToolbarDefaults = value;
			}
		}

		public NoteToolbarDefaults NoteToolbarDefaults
		{
			get
			{
				return this.lclNoteToolbarDefaults;
			}
			set
			{
				this.lclNoteToolbarDefaults = value;
			}
		}
	}
}
