/*
 * Holds one default-settings object for each of thirteen annotation tools, and forwards toolbar
 * size, visibility, icon size, window handle and tooltip reads and writes to native WorkerImports
 * calls keyed by NotateId. The constructor creates every per-tool object, and SetNotateID and
 * ClearNotateID then push the same id, or zero, down to each of them. The toolbar properties work
 * only after SetNotateID has bound a nonzero id; with id 0 they report error 3100 and return 0 or
 * false. Each worker call returns a status, and any nonzero status is passed to
 * ErrorHandler.HandleNotateError.
 */
using System;

namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Defines the toolbar settings and the defaults of each toolbar tool
    /// </summary>
    public class ToolbarDefaults
    {
        /// <summary>
        /// Id passed to every WorkerImports call in this class, where zero means no id is bound and
        /// the toolbar properties report error 3100. SetNotateID stores it and ClearNotateID resets
        /// it, and it is internal, so other code in the assembly can read or write it directly.
        /// </summary>
        internal long NotateId;

	    /// <exclude/>
	    private StampToolbarDefaults  lclStampToolbarDefaults;
	    /// <exclude/>
	    private TextToolbarDefaults lclTextToolbarDefaults;
	    /// <exclude/>
	    private ButtonToolbarDefaults lclButtonToolbarDefaults;
	    /// <exclude/>
	    private ImageToolbarDefaults lclImageToolbarDefaults;
	    /// <exclude/>
	    private LineToolbarDefaults lclLineToolbarDefaults;
	    /// <exclude/>
	    private FreehandToolbarDefaults lclFreehandToolbarDefaults;
	    /// <exclude/>
	    private PolyLineToolbarDefaults lclPolyLineToolbarDefaults;
	    /// <exclude/>
	    private PolygonToolbarDefaults lclPolygonToolbarDefaults;
	    /// <exclude/>
	    private RectangleToolbarDefaults lclRectangleToolbarDefaults;
	    /// <exclude/>
	    private EllipseToolbarDefaults lclEllipseToolbarDefaults;
	    /// <exclude/>
	    private RulerToolbarDefaults lclRulerToolbarDefaults;
	    /// <exclude/>
	    private BlockHighlightToolbarDefaults lclBlockHighlightToolbarDefaults;
	    /// <exclude/>
	    private NoteToolbarDefaults lclNoteToolbarDefaults;

        /// <exclude/>
        public ToolbarDefaults() {
            // All thirteen objects are created before any other member can run, so SetNotateID and
            // ClearNotateID can call into each field without null checks. A new instance keeps
            // NotateId at 0 until SetNotateID is called.
            lclStampToolbarDefaults = new StampToolbarDefaults();
            lclTextToolbarDefaults =  new TextToolbarDefaults();
            lclButtonToolbarDefaults = new ButtonToolbarDefaults();
            lclImageToolbarDefaults = new ImageToolbarDefaults();
            lclLineToolbarDefaults =  new LineToolbarDefaults();
            lclFreehandToolbarDefaults = new FreehandToolbarDefaults();
            lclPolyLineToolbarDefaults = new PolyLineToolbarDefaults();
            lclPolygonToolbarDefaults =  new PolygonToolbarDefaults();
            lclRectangleToolbarDefaults = new RectangleToolbarDefaults();
            lclEllipseToolbarDefaults =  new EllipseToolbarDefaults();
            lclRulerToolbarDefaults =  new RulerToolbarDefaults();
            lclBlockHighlightToolbarDefaults = new BlockHighlightToolbarDefaults();
            lclNoteToolbarDefaults = new NoteToolbarDefaults();
        }
		/// <exclude/>
        internal void SetNotateID(long NXID)
        {
            // This object's own id is stored first, then each per-tool object gets the same id, so
            // afterwards all fourteen holders agree. Example: after SetNotateID(42), reading
            // ToolbarHeight calls WrkrGetToolbarHeight(42, out r).
            NotateId = NXID;
            lclStampToolbarDefaults.SetNotateID(NXID);
            lclTextToolbarDefaults.SetNotateID(NXID);
            lclButtonToolbarDefaults.SetNotateID(NXID);
            lclImageToolbarDefaults.SetNotateID(NXID);
            lclLineToolbarDefaults.SetNotateID(NXID);
            lclFreehandToolbarDefaults.SetNotateID(NXID);
            lclPolyLineToolbarDefaults.SetNotateID(NXID);
            lclPolygonToolbarDefaults.SetNotateID(NXID);
            lclRectangleToolbarDefaults.SetNotateID(NXID);
            lclEllipseToolbarDefaults.SetNotateID(NXID);
            lclRulerToolbarDefaults.SetNotateID(NXID);
            lclBlockHighlightToolbarDefaults.SetNotateID(NXID);
            lclNoteToolbarDefaults.SetNotateID(NXID);
        }

		/// <exclude/>
        internal void ClearNotateID()
        {
            // Setting the id back to 0 sends every toolbar property below into its error-3100
            // branch again. The per-tool objects are cleared in the same order in which
            // SetNotateID sets them.
            NotateId = 0;
            lclStampToolbarDefaults.ClearNotateID();
            lclTextToolbarDefaults.ClearNotateID();
            lclButtonToolbarDefaults.ClearNotateID();
            lclImageToolbarDefaults.ClearNotateID();
            lclLineToolbarDefaults.ClearNotateID();
            lclFreehandToolbarDefaults.ClearNotateID();
            lclPolyLineToolbarDefaults.ClearNotateID();
            lclPolygonToolbarDefaults.ClearNotateID();
            lclRectangleToolbarDefaults.ClearNotateID();
            lclEllipseToolbarDefaults.ClearNotateID();
            lclRulerToolbarDefaults.ClearNotateID();
            lclBlockHighlightToolbarDefaults.ClearNotateID();
            lclNoteToolbarDefaults.ClearNotateID();
        }

        /// <summary>
        /// Height of the toolbar
        /// </summary>
        public int ToolbarHeight
        {
            get
            {
	            // The zero check runs before the native call, so the worker never sees an unbound
	            // id from this getter.
	            if (NotateId != 0)
                {
                    int r;
                    // The worker writes the height into r and returns a status, where zero means
                    // success.
                    int ret = WorkerImports.WrkrGetToolbarHeight(NotateId, out r);
                    // If the handler returns instead of throwing, the getter still returns
                    // whatever the call left in r.
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return(r);
                }
				else
                {
                    // With no id bound, 3100 goes to the handler, and if the handler returns,
                    // control falls through to the return of 0 below.
                    ErrorHandler.HandleNotateError(3100);
                }
                return(0);
            }
            set
            {
                if (NotateId != 0)
                {
                    // The value is passed to the worker unchanged, with no range check on this
                    // side, so any rejection comes back only as a nonzero status.
                    int ret = WorkerImports.WrkrSetToolbarHeight(NotateId, value);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    // This return skips the else branch. With NotateId 0 the assigned value is
                    // dropped and only error 3100 is reported.
                    return;
                }
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>
        /// Width of the toolbar
        /// </summary>
        public int ToolbarWidth
        {
            get
            {
                // Same pattern as ToolbarHeight: a nonzero id calls the worker for the width, and
                // a zero id reports 3100 and yields 0.
                if (NotateId != 0)
                {
                    int r;
                    int ret = WorkerImports.WrkrGetToolbarWidth(NotateId, out r);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return(r);
                }
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
                return(0);
            }
            set
            {
                if (NotateId != 0)
                {
                    // The width goes to the worker unchanged, and a nonzero status is handed to
                    // the error handler.
                    int ret = WorkerImports.WrkrSetToolbarWidth(NotateId, value);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return;
                }
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>
        /// If true NotateXpress will show the toolbar
        /// </summary>
        public bool ToolbarActivated
        {
            get
            {
                // Same guard as the size properties, but the unbound-id path yields false instead
                // of 0.
                if (NotateId != 0)
                {
                    bool r;
                    int ret = WorkerImports.WrkrGetToolbarActivated(NotateId, out r);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return(r);
				}
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
                return(false);
            }
            set
            {
                if (NotateId != 0)
                {
                    // When the worker accepts the flag, the toolbar is shown or hidden by that
                    // call, and a failure shows up only as a nonzero status.
                    int ret = WorkerImports.WrkrSetToolbarActivated(NotateId, value);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return;
				}
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }

        }

        /// <summary>
        /// Sets and gets the use large toolbar icons state variable
        /// </summary>
        public bool ToolbarLargeIcons
        {
            get
            {
                // Reads the large-icon flag through the worker. With no id bound it reports 3100
                // and returns false.
                if (NotateId != 0)
                {
                    bool r;
                    int ret = WorkerImports.WrkrGetLargeIcons(NotateId, out r);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return(r);
				}
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
                return(false);
            }
            set
            {
                if (NotateId != 0)
                {
                    // The flag is sent straight to WrkrSetLargeIcons, and the same zero-id rule as
                    // the other setters applies.
                    int ret = WorkerImports.WrkrSetLargeIcons(NotateId, value);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return;
                }
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }

        }

        /// <summary>
        /// Returns the toolbar hwnd of NotateXpress10.
        /// </summary> 
        public int ToolbarWindowHandle
        {
            get
            {
                // The worker returns the toolbar window handle as an int. With no id bound, 3100
                // is reported and 0 is returned.
                if (NotateId != 0)
                {
                    int r;
                    int ret = WorkerImports.WrkrGetToolbarHwnd(NotateId, out r);
                    if (ret != 0)
                        ErrorHandler.HandleNotateError(ret);
                    return(r);
				}
				else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
                return(0);
            }
            set {}
        }

        /// <summary>
        /// Gets/Sets Stamp toolbar defaults
        /// </summary>
        public StampToolbarDefaults StampToolbarDefaults
        {
            get
            {
                // Returns the stored object itself rather than a copy, so settings changed through
                // it act on the same instance that SetNotateID and ClearNotateID reach.
                return(lclStampToolbarDefaults);
            }
            set
            {
                // Only the reference is replaced, and the new object gets no SetNotateID call
                // here, so it keeps whatever id it already held. SetNotateID and ClearNotateID
                // call into this field without a null check, so it must not be null when they run.
                lclStampToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Sets/Gets Text toolbar defaults
        /// </summary>
        public TextToolbarDefaults TextToolbarDefaults
        {
            get
            {
                return(lclTextToolbarDefaults);
            }
            set
            {
                // Same rule as StampToolbarDefaults: the reference is stored as is, and the
                // current NotateId is not pushed to the new object.
                lclTextToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Button toolbar defaults
        /// </summary>
        public ButtonToolbarDefaults ButtonToolbarDefaults
        {
            get
            {
                return(lclButtonToolbarDefaults);
            }
            set
            {
                lclButtonToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Image toolbar defaults
        /// </summary>
        public ImageToolbarDefaults ImageToolbarDefaults
        {
            get
            {
                return(lclImageToolbarDefaults);
            }
            set
            {
                lclImageToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Line toolbar defaults
        /// </summary>
        public LineToolbarDefaults LineToolbarDefaults
        {
            get
            {
                return(lclLineToolbarDefaults);
            }
            set
            {
                // Replacing the line defaults does not copy any id into them; a later SetNotateID
                // call is what binds them.
                lclLineToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Freehand toolbar defaults
        /// </summary>
        public FreehandToolbarDefaults FreehandToolbarDefaults
        {
            get
            {
                return(lclFreehandToolbarDefaults);
            }
            set
            {
                lclFreehandToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets PolyLine toolbar defaults
        /// </summary>
        public PolyLineToolbarDefaults PolyLineToolbarDefaults
        {
            get
            {
                return(lclPolyLineToolbarDefaults);
            }
            set
            {
                lclPolyLineToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Polygon toolbar defaults
        /// </summary>
        public PolygonToolbarDefaults PolygonToolbarDefaults
        {
            get
            {
                return(lclPolygonToolbarDefaults);
            }
            set
            {
                lclPolygonToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Rectangle toolbar defaults
        /// </summary>
        public RectangleToolbarDefaults RectangleToolbarDefaults
        {
            get
            {
                return(lclRectangleToolbarDefaults);
            }
            set
            {
                // Storing a different rectangle defaults object also changes which object later
                // SetNotateID and ClearNotateID calls reach.
                lclRectangleToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Ellipse toolbar defaults
        /// </summary>
        public EllipseToolbarDefaults EllipseToolbarDefaults
        {
            get
            {
                return(lclEllipseToolbarDefaults);
            }
            set
            {
                lclEllipseToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Ruler toolbar defaults
        /// </summary>
        public RulerToolbarDefaults RulerToolbarDefaults
        {
            get
            {
                return(lclRulerToolbarDefaults);
            }
            set
            {
                lclRulerToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Block Highlight toolbar defaults
        /// </summary>
        public BlockHighlightToolbarDefaults BlockHighlightToolbarDefaults
        {
            get
            {
                return(lclBlockHighlightToolbarDefaults);
            }
            set
            {
                lclBlockHighlightToolbarDefaults = value;
            }
        }
        /// <summary>
        /// Gets/Sets Note toolbar defaults
        /// </summary>
        public NoteToolbarDefaults NoteToolbarDefaults
        {
            get
            {
                return(lclNoteToolbarDefaults);
            }
            set
            {
                // Same rule as the other per-tool setters: reference only, no id propagation, and
                // the value must not be null when SetNotateID or ClearNotateID runs.
                lclNoteToolbarDefaults = value;
            }
        }
        
		/// <summary>
        /// Sets tool tip of the selected tool
        /// </summary>
        /// <param name="tool">Any of the enums in AnnotationTool</param>
        /// <param name="toolTip">Tooltip to be shown as in a String</param>
        public void SetToolTip(AnnotationTool tool, string toolTip)
        {
            // Unlike the properties, no zero check guards this call, so NotateId is passed as is,
            // even when it is 0. The tool enum is cast to its int value for the worker.
            int ret = WorkerImports.WrkrToolbarSetToolTip(NotateId, (int)tool, toolTip);
            // A nonzero status, including any the worker returns for an unbound id, goes to the
            // error handler.
            if (ret != 0)
                ErrorHandler.HandleNotateError(ret);
        }

        /// <summary>
        /// Gets tool tip of the selected tool
        /// </summary>
        /// <param name="tool">Any of the enums in AnnotationTool</param>
        public string GetToolTip(AnnotationTool tool)
        {
            string r;
	        // The worker fills r through the out parameter. There is no zero-id guard here, so an
	        // unbound id is caught only if the worker returns a nonzero status.
	        int ret = WorkerImports.WrkrToolbarGetToolTip(NotateId, (int)tool, out r);
	        if (ret != 0)
		        ErrorHandler.HandleNotateError(ret);
	        // If the handler returns after a failure, whatever the worker left in r is returned.
	        return(r);
        }

    }
}
