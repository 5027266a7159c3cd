/*
 * Wraps native worker calls in managed classes for annotation tool defaults and for single
 * annotation elements. BaseToolbarDefaults holds a notate id and an optional layer id: each of its
 * properties reports Error_ListNotInitialized until the notate id is set, and otherwise calls
 * either the per-layer or the global tool-default worker function, passing a tool type taken from
 * the runtime subclass. Element holds notate, layer and element ids plus a local cache of its
 * attributes. While its notate id is zero, most of its setters only update the cache and most
 * getters return it; once the id is set, they go to the worker and refresh the cache. Nonzero
 * worker return codes are handed to ErrorHandler.HandleNotateError.
 */
namespace Drarivan.NotateXpressSdk 
{
	using System;

	//
	// DefaultsBase - base class for all ToolbarDefault classes, with members
	//  that are common for all
	//
	public class BaseToolbarDefaults
	{
		/// <summary>
		/// Zero means not connected: Connected tests this, and every property below reports
		/// Error_ListNotInitialized instead of calling the worker while it is zero.
		/// </summary>
		internal long NotateId = 0;
		/// <summary>
		/// Zero selects the global tool-default worker calls; any nonzero value routes the same
		/// property through the per-layer calls with this id.
		/// </summary>
		internal int LayerId = 0;		

		/// <summary>
		/// Sets the id that Connected and every worker call use; ClearNotateID returns the object
		/// to the unconnected state.
		/// </summary>
		internal void SetNotateID(long NXID) 
		{NotateId = NXID;}

		internal void ClearNotateID ()
		{NotateId = 0;}

		internal void SetLayerID(int LID)
		{LayerId = LID;}

		internal void ClearLayerID ()
		{LayerId = 0;}

		/// <summary>
		/// Decides, in every property below, which of the two worker call families is used.
		/// </summary>
		internal bool LayerBased
		{get{return (LayerId != 0);}}

		internal bool Connected
		{get{return (NotateId != 0);}}

		//Locaation to use the visual basic BaseToolTypeConstants enumeration
		//to return the correct value for the derived class
		private int BaseToolType()
		{
			// Maps the runtime subclass to its tool type constant, so the shared properties below
			// address the right tool. Because `is` also matches derived types, the first matching
			// branch wins. A class not listed falls through to the button tool type, the same
			// value ButtonToolbarDefaults gets.
			int toolDefault;
			if (this is RectangleToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolRectangle;
			}
			else if (this is FreehandToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolFreehand;
			}
			else if (this is LineToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolLine;
			}
			else if (this is PolyLineToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolPolyLine;			
			}
			else if (this is PolygonToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolPolygon;
			}
			else if (this is EllipseToolbarDefaults)
			{
				toolDefault  = (int)TBaseToolTypeConstants.nxeToolEllipse;						
			}
			else if (this is StampToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolStamp;			
			}
			else if (this is TextToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolText;			
			}
			else if (this is ImageToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolImage;			
			}
			else if (this is ButtonToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolButton;
			}
			else if (this is RulerToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolRuler;
			}
			else if (this is BlockHighlightToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolBlockHighlight;
			}
			else if (this is NoteToolbarDefaults)
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolNote;
			}
			else
			{
				toolDefault = (int)TBaseToolTypeConstants.nxeToolButton;
			}
			return toolDefault;
		}

		//---- Common proerties that all tools have (are public in DLL)-----------

		public int UserLong
		{
			// The worker returns a 64-bit value that is cast down to int on return, so bits above
			// 32 are lost; when not connected the getter reports the error and returns 0.
			get 
			{
				long userLong=0;
				if (Connected!=false)
				{
					int NotateRet;					
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolUserLong, out userLong);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolUserLong, out userLong);
					// The value is still returned after a nonzero code is passed to the error
					// handler, so the caller gets whatever the worker wrote.
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
				return (int)userLong;
			}
			// The int value widens to the worker's long parameter with no loss.
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;					
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolUserLong, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolUserLong, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public string UserString
		{
			get 
			{
				// Passed by ref so the worker can fill it; it stays empty if the worker writes
				// nothing.
				string userString="";
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeString(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolUserString, ref userString);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeString(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolUserString, ref userString);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return userString;
				}
				// Reached only when not connected; the empty string is returned after the error is
				// reported.
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return "";
			}
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeString(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolUserString, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeString(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolUserString, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public bool Locked
		{
			get 
			{
				// Same pattern as the other Boolean properties: attribute constant picks the flag,
				// LayerBased picks the worker function, and false is returned when not connected.
				bool lock1=false;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolLocked, out lock1);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolLocked, out lock1);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return lock1;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolLocked, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolLocked, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public bool Visible
		{
			get 
			{
				// The true initial value is not what an unconnected caller sees; that path returns
				// false below.
				bool visible=true;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolVisible, out visible);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolVisible, out visible);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return visible;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolVisible, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolVisible, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}
		
		public bool ShowHandles
		{
			get 
			{
				bool handles=true;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolShowHandles, out handles);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolShowHandles, out handles);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return handles;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolShowHandles, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolShowHandles, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public bool Moveable
		{
			get 
			{
				bool moveable=true;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolMoveable, out moveable);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolMoveable, out moveable);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return moveable;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolMoveable, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolMoveable, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public bool Selected
		{
			get 
			{
				bool Select=false;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolSelected, out Select);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolSelected, out Select);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return Select;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolSelected, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolSelected, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		/// <summary>
		/// Virtual so a derived defaults class can replace how its sizing flag is read or written.
		/// </summary>
		public virtual bool Sizeable
		{
			get 
			{
				bool sizeable=true;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolSizeable, out sizeable);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolSizeable, out sizeable);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return sizeable;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolSizeable, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolSizeable, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}

		public bool Fixed
		{
			get 
			{
				bool fixed1=false;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolFixed, out fixed1);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolFixed, out fixed1);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return fixed1;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return false;
			}
			set
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolFixed, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolFixed, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}
		
		/// <summary>
		/// Uses the same string worker functions as UserString, differing only in the attribute
		/// constant.
		/// </summary>
		public string ToolTipText
		{
			get 
			{
				string text ="";
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeString(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolToolTipText, ref text);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttributeString(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolToolTipText, ref text);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}
					return text;
				}
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				return "";
			}
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeString(NotateId, LayerId, BaseToolType(), (int)TToolAttributes.nxaToolToolTipText, value);
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttributeString(NotateId, BaseToolType(), (int)TToolAttributes.nxaToolToolTipText, value);
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}	
	}

	//
	// Element - Use this class to manipulate a single element of your NotateXpress
	//  object
	//
	public class Element
	{
		/// <summary>
		/// Zero means the element is not attached; the cached fields below then serve as the
		/// attribute store.
		/// </summary>
		internal long NotateId = 0;
		internal int LayerId = 0;
		/// <summary>
		/// Together with NotateId and LayerId, identifies the element in every worker call.
		/// </summary>
		internal long ElementId = 0;
		/// <summary>
		/// Holds the group id last read by IsGroupMember or GroupMember; zero means no group.
		/// </summary>
		internal int eGroupId=0;
		/// <summary>
		/// Set through SetParent; GroupMember walks Parent.Parent.Groups, so this must be set
		/// before that property is read.
		/// </summary>
		internal ElementCollection lclParent;
		
	    /// <summary>
	    /// Local copies of attributes: setters write them before any worker call, so values set
	    /// while unattached are kept here and returned by the getters.
	    /// </summary>
	    private System.Drawing.Rectangle lclRect = new System.Drawing.Rectangle(0,0,0,0);
		private long lclNumberPoints = 0;
		private long lclUserLong = 0;
		/// <summary>
		/// Placeholder returned by CreateTime until a worker read replaces it.
		/// </summary>
		private System.DateTime lclDateTime = new DateTime(1968,2,29);
		private bool lclLocked = false;
		private bool lclSelected = false;		
		private bool lclFixed = false;
		private bool lclShowHandles = true;
		private bool lclSizeable = true;
		private bool lclVisible = true;
		private bool lclMoveable=true;
		private string lclUserString = "";		
		private string lclToolTipText = "";
		/// <summary>
		/// Cursor into lclUserData for UserDataFindFirst and UserDataFindNext while unattached.
		/// </summary>
		private int lclUserDataCount = 0;
		/// <summary>
		/// Local user data store used while unattached; SortedList keeps keys in sorted order, so
		/// the find-first/next walk visits them in that order.
		/// </summary>
		private System.Collections.SortedList lclUserData = new System.Collections.SortedList();

		internal void SetParent(ElementCollection parent)
		{
			lclParent = parent;
		}
	    
		internal void SetNotateID(long NXID) 
		{NotateId = NXID;}
		
		internal void ClearNotateID ()
		{NotateId = 0;}
		
		internal void SetLayerID(int LID)
		{LayerId = LID;}
		
		internal void ClearLayerID ()
		{LayerId = 0;}
		
		internal void SetElementID (long EID)
		{ElementId = EID;}
		
		internal void ClearElementID ()
		{ElementId = 0;}

		internal ElementCollection Parent
		{get{return lclParent;}}

		//
		// SetSpecificElement - Leave this subroutine, do not put anything in it
		//  or attempt to override this, it is used for polymorphism and class 
		//  delegates
		//
		protected internal virtual void SetSpecificElement(long internalNotateId)
		{}
		
		//Properties for Element
		public System.Drawing.Rectangle BoundingRectangle
		{
			// The worker gives edges, which become a Rectangle: left 10, top 20, right 110, bottom
			// 70 gives Location (10,20), Width 100, Height 50. The cache is updated before the
			// return code is checked, so on failure it holds whatever the worker wrote.
			get
			{
				int bottom = 0;
				if (NotateId!=0)
				{
					int left, top, right;					
					int wrkrRet = WorkerImports.WrkrPrgGetItemRect(NotateId, LayerId, ElementId, out left, out top, out right, out bottom);
					lclRect.Height = bottom-top;
					lclRect.Width = right-left;
					lclRect.Location = new System.Drawing.Point(left,top);					
					if (wrkrRet!=0) {ErrorHandler.HandleNotateError(wrkrRet);}				
				}
				return lclRect;
			}
			set 
			{
				// Cached first so an unattached element keeps the value.
				lclRect = value;
				if (NotateId!=0)
				{
					// Rectangle.Right and Bottom are Left+Width and Top+Height, so a Rectangle at
					// (10,20) sized 100×50 is sent as 10, 20, 110, 70, the same edge form the
					// getter reads back.
					int wrkrRet = WorkerImports.WrkrPrgSetItemRect(this.NotateId, this.LayerId, this.ElementId, value.Left, value.Top, value.Right, value.Bottom);
					if (wrkrRet!=0) {ErrorHandler.HandleNotateError(wrkrRet); return;}				
				}
			}
		}

		/// <summary>
		/// Read-only: with no setter, an unattached element always reports the initial cache value
		/// of 0.
		/// </summary>
		public int NumberPoints
		{
			get 
			{
				if (NotateId!=0)
				{
					// The out parameter writes straight into the cache field, so the cache is
					// refreshed even when the call returns an error code.
					int notateRet = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int)TElementAttribs.nxaNumberPoints, out lclNumberPoints);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				// The 64-bit count is cast to int on return.
				return (int)lclNumberPoints;
			}
		}
		
		public int UserLong 
		{
			get 
			{
				if (NotateId!=0)
				{
					// Element attributes reuse the tool attribute constants, so the same attribute
					// ids apply to both tool defaults and individual elements.
					int notateRet = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolUserLong, out lclUserLong);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return (int)lclUserLong;
			}
			set 
			{
				// Cached before the worker call, so the cache keeps the new value even if the
				// worker call fails.
				lclUserLong = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolUserLong, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public string UserString 
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeString(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolUserString, out lclUserString);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclUserString;
			}
			set 
			{
			    lclUserString = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeString(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolUserString, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}				
				}
			}
		}
		
		public bool Locked
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolLocked, out lclLocked);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclLocked;
			}
			set 
			{
			    lclLocked = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolLocked, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public bool Visible
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolVisible, out lclVisible);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclVisible;
			}
			set 
			{
			    lclVisible = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolVisible, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public bool ShowHandles 
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolShowHandles, out lclShowHandles);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclShowHandles;
			}
			set 
			{
			    lclShowHandles = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolShowHandles, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public bool Moveable
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolMoveable, out lclMoveable);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclMoveable;
			}
			set 
			{
				lclMoveable = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolMoveable, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public bool Selected
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolSelected, out lclSelected);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclSelected;
			}
			set 
			{
				lclSelected = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolSelected, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public virtual bool Sizeable
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolSizeable, out lclSizeable);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclSizeable;
			}
			set 
			{
				lclSizeable = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolSizeable, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		public bool Fixed
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolFixed, out lclFixed);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclFixed;
			}
			set 
			{
				lclFixed = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeBool(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolFixed, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		/// <summary>
		/// Read-only; an unattached element returns the placeholder date.
		/// </summary>
		public System.DateTime CreateTime
		{
			get
			{
				if (NotateId!=0)
				{					
					int notateRet = WorkerImports.WrkrGetObjectAttributeVariant(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolCreateTime, out lclDateTime);
					// The early return yields the same cache field as the normal path.
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet); return lclDateTime;}
				}
				return lclDateTime;
			}
		}

		public string ToolTipText
		{
			get 
			{
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrGetObjectAttributeString(NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolToolTipText, out lclToolTipText);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
				return lclToolTipText;
			}
			set 
			{
			    lclToolTipText = value;
				if (NotateId!=0)
				{
					int notateRet = WorkerImports.WrkrSetObjectAttributeString(this.NotateId, LayerId, ElementId, (int)TToolAttributes.nxaToolToolTipText, value);
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
				}
			}
		}

		// Group Membership
		public bool IsGroupMember  
		{
			get 
			{
				// A group id of zero means no group, so the result is true only when the worker
				// reports a nonzero id; unattached elements report Error_ListNotInitialized and
				// return false.
				bool ret = false;
				int GroupId = 0;
				if (NotateId!=0)
				{
					int groupRet = WorkerImports.WrkrPrgGetItemGroupID(NotateId, LayerId, ElementId, out GroupId);
					if (groupRet!=0) {ErrorHandler.HandleNotateError(groupRet);}
					eGroupId = GroupId;
					if (eGroupId!=0)	ret=true;				
				}
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
				return ret;					
			}
		}

		/// <summary>
		/// Reads the element's group id, then searches Parent.Parent.Groups linearly for a group
		/// with the same GroupId. Returns null for id zero, for no match, and for an unattached
		/// element after reporting the error.
		/// </summary>
		public Group GroupMember
		{
			get 
			{
				int gpID=0;
				if (NotateId!=0)
				{
					int groupRet = WorkerImports.WrkrPrgGetItemGroupID(NotateId, LayerId, ElementId, out gpID);
					if (groupRet!=0) {ErrorHandler.HandleNotateError(groupRet);}
					eGroupId = gpID;
					if(gpID == 0)	return null;
					// Count and the indexer are read through Parent on each loop pass.
					for (int i=0; i < Parent.Parent.Groups.Count; i++)
					{
						if (Parent.Parent.Groups[i].GroupId == this.eGroupId) 
						{
							return (Parent.Parent.Groups[i]);
						}
					}
				}
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);					
				}
				return null;
			}
		}
		
		//Methods for Element
		public void NudgeUp()
		{
			// Only works when attached; there is no local equivalent, so an unattached element
			// reports Error_ListNotInitialized.
			if (NotateId!=0)
			{
				int wrkrRet = WorkerImports.WrkrNudgeUp(NotateId, LayerId, ElementId);
				if (wrkrRet!=0) {ErrorHandler.HandleNotateError(wrkrRet);}
			} 
			else 
			{
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
			}
		}

		public void NudgeDown()
		{
			if (NotateId!=0)
			{
				int wrkrRet = WorkerImports.WrkrNudgeDn(NotateId, LayerId, ElementId);
				if (wrkrRet!=0) {ErrorHandler.HandleNotateError(wrkrRet);}
			} 
			else 
			{
				ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
			}
		}

		/// <summary>
		/// Attached elements ask the worker. Unattached ones look the key up locally: IndexOfKey
		/// returns -1 for a missing key, GetByIndex(-1) throws ArgumentOutOfRangeException, and
		/// that is reported as Error_ItemNotFound before the empty string is returned. SortedList
		/// raises ArgumentNullException for a null key, and that exception is not caught here.
		/// </summary>
		public string UserDataFind(string key)
		{
			string returnVal="";
			if (NotateId!=0)
			{
				int notateRet=WorkerImports.WrkrPrgItemUserDataFind(this.NotateId, this.LayerId, this.ElementId, key, out returnVal);
				if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
			} 
			else 
			{
				try 
				{
					return (string) lclUserData.GetByIndex(lclUserData.IndexOfKey(key));
				}
				catch (ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
			}
			return returnVal;				
		}

		/// <summary>
		/// Starts a walk over the user data. Locally it resets the cursor to index 0 and returns
		/// that entry with its key. An empty list returns an empty value and key without reporting
		/// anything.
		/// </summary>
		public string UserDataFindFirst(out string key)
		{
			key = "";
			string returnVal = "";
			if (NotateId != 0)
			{
				int notateRet = WorkerImports.WrkrPrgItemUserDataFindFirst(NotateId, LayerId, ElementId, out key, out returnVal);
				if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
			} 
			else 
			{
				if (lclUserData.Count>0) 
				{
				try 
				{
					lclUserDataCount=0;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return (string) lclUserData.GetByIndex(lclUserDataCount);
				}
				catch (ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
				}
			}
			return returnVal;				
		}
		
		/// <summary>
		/// Moves the cursor forward before reading, so UserDataFindFirst must be called first;
		/// otherwise index 0 is skipped. With two entries, FindFirst reads index 0, FindNext index
		/// 1, and the next FindNext hits index 2. GetKey then throws ArgumentOutOfRangeException,
		/// which is reported as Error_ItemNotFound, and the call returns empty key and value. The
		/// cursor keeps growing on later calls.
		/// </summary>
		public string UserDataFindNext(out string key)
		{
			key = "";
			string returnVal = "";
			if (NotateId != 0)
			{
				int notateRet = WorkerImports.WrkrPrgItemUserDataFindNext(NotateId, LayerId, ElementId, out key, out returnVal);
				if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
			} 
			else 					
			{
				try 
				{
					lclUserDataCount++;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return (string) lclUserData.GetByIndex(lclUserDataCount);
				}
				catch (ArgumentOutOfRangeException)
				{
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
			}
			return returnVal;				
		}

		public void UserDataAdd(string key, string newVal)
		{
			if (NotateId != 0)
			{
				int notateRet = WorkerImports.WrkrPrgItemUserDataAdd(NotateId, LayerId, ElementId, key, newVal);
				if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
			} 
			else 
			{
				// SortedList.Add throws ArgumentException for a key that is already present; that
				// exception is not caught here.
				lclUserData.Add(key,newVal);
			}
		}
		public void UserDataDelete(string key)
		{
			if (NotateId != 0)
			{
				int notateRet = WorkerImports.WrkrPrgItemUserDataDelete(NotateId, LayerId, ElementId, key);
				if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}
			} 
			else 
			{
				// SortedList.Remove does nothing when the key is absent, so local deletes of
				// missing keys report no error.
				lclUserData.Remove(key);
			}
		}
	};
//End Element

	//
	// BlockHighlightTool - Object containing all properties of a BlockHighlight Element
	//
	public class BlockHighlightTool : Element
	{
		/// <summary>
		/// Defaults to yellow in the constructor. While unattached it is the only store; once
		/// attached the getter refreshes it from the worker.
		/// </summary>
		private System.Drawing.Color lclFillColor;
		
		public BlockHighlightTool()
		{
			lclFillColor = System.Drawing.Color.Yellow;
		}
		/// <summary>
		/// Sends the fill color through the element-level attribute call, addressed by the given
		/// notate id and ElementId with no layer id. ToWin32 packs the color as R | G&lt;&lt;8 |
		/// B&lt;&lt;16, so yellow (255,255,0) is sent as 0x00FFFF.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			//Send properties to XTools Library
			int notateRet = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, this.ElementId, (int)TElementAttribs.nxaBlockHighlightFillColor, System.Drawing.ColorTranslator.ToWin32(lclFillColor));
			if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}			
		}		

		//Properties for BlockHighlight
		public System.Drawing.Color FillColor
		{
			get 
			{
				if (NotateId!=0)
				{
					long fillColor;
					int notateRet = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, (int)TElementAttribs.nxaBlockHighlightFillColor, out fillColor);
					// FromOle reads the same R | G<<8 | B<<16 layout that ToWin32 writes, so a
					// stored 0x00FFFF comes back as yellow. It runs before the return code is
					// checked.
					lclFillColor = System.Drawing.ColorTranslator.FromOle((int)fillColor);
					if (notateRet!=0) 
					{
						ErrorHandler.HandleNotateError(notateRet);
					}
				}
				return lclFillColor;
			}
			set 
			{
				lclFillColor = value;
				if (NotateId!=0)
				{
					// Uses the cached value, just assigned, so the local and native copies match
					// when the call succeeds.
					int notateRet = WorkerImports.WrkrSetObjectAttributeLong(this.NotateId, LayerId, ElementId, (int)TElementAttribs.nxaBlockHighlightFillColor, System.Drawing.ColorTranslator.ToWin32(lclFillColor));
					if (notateRet!=0) {ErrorHandler.HandleNotateError(notateRet);}				
				}
			}
		}
	}

	//
	// BlockHighlightToolbarDefaults - These controls apply to BlockHighlight objects
	//
	public class BlockHighlightToolbarDefaults : BaseToolbarDefaults
	{
		/// <summary>
		/// Passes the block highlight tool type directly rather than through BaseToolType, and uses
		/// the tool-level fill color constant rather than the element attribute one. When not
		/// connected it returns black after reporting the error.
		/// </summary>
		public System.Drawing.Color FillColor
		{
			get 
			{
				long fillColor = 0;
				System.Drawing.Color returnColor = System.Drawing.Color.Black;
				if (Connected!=false)
				{
					int NotateRet;
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, (int)TBaseToolTypeConstants.nxeToolBlockHighlight, (int)TToolAttributes.nxaToolFillColor, out fillColor);
					else
						NotateRet = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, (int)TBaseToolTypeConstants.nxeToolBlockHighlight, (int)TToolAttributes.nxaToolFillColor, out fillColor);
					// Converted before the return code is checked, so a failed read still yields a
					// color built from whatever the worker wrote, or from 0 (black).
					returnColor = System.Drawing.ColorTranslator.FromOle((int)fillColor);					
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
					return returnColor;
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
				return returnColor;
			}
			set  
			{
				if (Connected!=false)
				{
					int NotateRet;
					// The same ToWin32 packing as the element setter, sent to the per-layer or
					// global default call chosen by LayerBased.
					if (this.LayerBased==true)
						NotateRet = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, (int)TBaseToolTypeConstants.nxeToolBlockHighlight, (int)TToolAttributes.nxaToolFillColor, System.Drawing.ColorTranslator.ToWin32(value));
					else
						NotateRet = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, (int)TBaseToolTypeConstants.nxeToolBlockHighlight, (int)TToolAttributes.nxaToolFillColor, System.Drawing.ColorTranslator.ToWin32(value));
					if (NotateRet!=0) 
					{
						ErrorHandler.HandleNotateError(NotateRet);
					}					
				} 
				else 
				{
					ErrorHandler.HandleNotateError((int)NotateXpressResult.Error_ListNotInitialized);
				}
			}
		}		
	}
}
