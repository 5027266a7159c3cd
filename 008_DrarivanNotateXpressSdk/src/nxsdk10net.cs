/*
 * Gets and sets attributes held by a native annotation engine through WorkerImports calls, and
 * sends every non-zero return code to ErrorHandler.HandleNotateError. ImageToolbarDefaults reads
 * and writes the image tool's attributes. Each property first checks base.Connected, then picks a
 * per-layer call when base.LayerBased is set and a tool-default call when it is not. Layer keeps
 * local copies of its attributes and user data and uses them while NotateId is zero. SetNotateID
 * and SetLayerID bind the layer to the engine and pass the identifiers on to its Elements, Groups
 * and Toolbar, after which reads and writes go to the engine.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Printing;
using System.IO;
using System.Security.Permissions;
using FileStream=System.IO.FileStream;

namespace Drarivan.NotateXpressSdk {
    /// <summary>
    /// Every property here repeats one pattern: a Connected check, then the layer or default call,
    /// both keyed on NOTATE_BTN_IMAGE plus one attribute constant. When a new attribute is added,
    /// both the getter and the setter need the LayerBased branch, or layer-based and default
    /// settings will drift apart.
    /// </summary>
    public class ImageToolbarDefaults : BaseToolbarDefaults
    {
        /// <summary>
        /// Width in the engine's units, stored as a long attribute. The getter casts the long to
        /// int, which keeps only its low 32 bits.
        /// </summary>
        public int PenWidth
        {
            get {
                long newValue = 0L;
                int r;
                int result;
                // When not connected, no native call is made; the getter reports
                // NOTATE_IMGALREADYCLOSED and returns 0 if the handler returns.
                if (base.Connected)
                {
                    // The getter tests !LayerBased and the setter tests LayerBased, so the branch
                    // order differs, but both map LayerBased to the per-layer call and otherwise
                    // to the tool default.
                    if (!base.LayerBased) {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENWIDTH, out newValue);
                    }
                    else {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENWIDTH, out newValue);
                    }
                    // A failing call still falls through to the return below, so if the handler
                    // does not throw, the caller gets whatever newValue holds, which starts at 0.
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return((int)newValue);
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                    result=0;
                }
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if (base.LayerBased)
                    {
                        num=WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENWIDTH, value);
                    }
                    else
                    {
                        num=WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENWIDTH, value);
                    }
                    // Zero means success. Any other code goes to the handler, and a disconnected
                    // setter reports NOTATE_IMGALREADYCLOSED without calling the engine.
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }

        /// <summary>
        /// The engine stores the DIB handle as a 64-bit attribute. The getter wraps the raw long in
        /// an IntPtr, and the setter passes IntPtr.ToInt64, so the value survives a round trip
        /// unchanged.
        /// </summary>
        public IntPtr DibHandle
        {
            get {
                IntPtr result;
                long newValue = 0L;
                int r;
                if (base.Connected)
                {
                    if(base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_DIB, out newValue);	
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_DIB, out newValue);
                    }
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    // On a 32-bit process the IntPtr(long) constructor throws OverflowException if
                    // the stored value does not fit in 32 bits.
                    return(new IntPtr(newValue));
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                    // When disconnected, IntPtr.Zero is what comes back if the error handler
                    // returns.
                    result= new IntPtr(0);
                }
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if(base.LayerBased)
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_DIB, value.ToInt64());
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_DIB, value.ToInt64());
                    }
                    if (num == 0) {
                        return;
                    }

                    ErrorHandler.HandleNotateError(num);
                    return;

                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// Colors travel as Win32 COLORREF integers in 0x00BBGGRR order. For example, Color.Red is
        /// written as ToWin32 = 255, and FromOle(255) reads it back as red.
        /// </summary>
        public Color PenColor
        {
            get {
                long newValue = 0L;
                Color result = Color.Black;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENCOLOR, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENCOLOR, out newValue);
                    }
                    // The conversion runs before the error check, so on failure it converts the
                    // initial 0, and the result is black if the handler returns.
                    Color c = ColorTranslator.FromOle((int)newValue);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return(c);
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                // Black is the fallback only when disconnected and the error handler returns.
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if(base.LayerBased)
                    {
                        // ToWin32 drops alpha, so a translucent color is stored and read back as
                        // opaque.
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENCOLOR, ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        num=WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_PENCOLOR, ColorTranslator.ToWin32(value));
                    }
                    if (num == 0) {
                        return;

                    }

                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                return;
            }
        }
        /// <summary>
        /// Same storage and conversion as PenColor, under the NOTATE_IMG_FILLCOLOR attribute.
        /// </summary>
        public Color FillColor
        {
            get {
                long newValue = 0L;
                Color result = Color.Black;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_FILLCOLOR, out newValue);	
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_FILLCOLOR, out newValue);	
                    }
                    Color c = ColorTranslator.FromOle((int)newValue);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return(c);
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if(base.LayerBased)
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_FILLCOLOR, ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        num=WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_FILLCOLOR, ColorTranslator.ToWin32(value));
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// Same storage and conversion as PenColor, under the NOTATE_IMG_HATCHCOLOR attribute.
        /// </summary>
        public Color HatchColor
        {
            get {
                long newValue = 0L;
                Color result = Color.Black;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHCOLOR, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHCOLOR, out newValue);
                    }
                    Color c = ColorTranslator.FromOle((int)newValue);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return(c);
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    // The branches here are written in the reverse order of the other setters, but
                    // the mapping is the same: default when not layer-based, per-layer otherwise.
                    if(!base.LayerBased)
                    {
                        num=WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHCOLOR, ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHCOLOR, ColorTranslator.ToWin32(value));
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;

                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// The enum is stored as its integer value. Reading casts straight back, so a stored number
        /// with no matching BackStyle member still comes back as that number.
        /// </summary>
        public BackStyle BackStyle{
            get {
                long newValue = 0L;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_BKSTYLE, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_BKSTYLE, out newValue);
                    }
                    if (r != 0) {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return (BackStyle)((int)newValue);
                }
                else {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                // When disconnected, the fallback is the enum member whose value is 0.
                return (BackStyle)((int)0);
            }
            set {
                int num;
                
                if (base.Connected) {
                    if(!base.LayerBased)
                    {
                        num= WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_BKSTYLE, (int)value);
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_BKSTYLE, (int)value);
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// Stored and cast as an integer in the same way as BackStyle. The disconnected fallback is
        /// (HatchStyle)0.
        /// </summary>
        public HatchStyle HatchStyle
        {
            get {
                long newValue = 0L;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHSTYLE, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHSTYLE, out newValue);
                    }
                    if (r != 0) {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return (HatchStyle)((int)newValue);
                }
                else {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                return (HatchStyle)((int)0);
            }
            set {
                int num;
                if (base.Connected) {
                    if(!base.LayerBased)
                    {
                        num = WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHSTYLE, (int)value);
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_HATCHSTYLE, (int)value);
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// Stored as an integer like the other enum attributes. When disconnected, the getter falls
        /// back to AutoSize.None rather than a cast of 0.
        /// </summary>
        public AutoSize AutoSize
        {
            get {
                long newValue = 0L;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_AUTOSIZE, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_AUTOSIZE, out newValue);
                    }
                    if (r != 0) {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return (AutoSize)((int)newValue);
                }
                else {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                return AutoSize.None;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        num = WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_AUTOSIZE, (int)value);
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_AUTOSIZE, (int)value);
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;

                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
        /// <summary>
        /// Same COLORREF round trip as PenColor. It identifies the color that the
        /// NOTATE_IMG_TRANSPARENTCOLOR attribute refers to for the image tool.
        /// </summary>
        public Color TransparentColor {
            get {
                long newValue = 0L;
                Color result = Color.Black;
                int r;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        r = WorkerImports.WrkrGetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_TRANSPARENTCOLOR, out newValue);
                    }
                    else
                    {
                        r = WorkerImports.WrkrGetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_TRANSPARENTCOLOR, out newValue);
                    }
                    Color c = ColorTranslator.FromOle((int)newValue);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                    return(c);
                }
                else
                {
                    ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
                }
                return result;
            }
            set {
                int num;
                if (base.Connected)
                {
                    if(!base.LayerBased)
                    {
                        num = WorkerImports.WrkrSetToolDefaultAttribute(base.NotateId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_TRANSPARENTCOLOR, ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        num = WorkerImports.WrkrSetToolAttributeLong(base.NotateId, base.LayerId, (int)NotateXpressConstants.NOTATE_BTN_IMAGE, (int)NotateXpressConstants.NOTATE_IMG_TRANSPARENTCOLOR, ColorTranslator.ToWin32(value));
                    }
                    if (num == 0) {
                        return;
                    }
                    ErrorHandler.HandleNotateError(num);
                    return;
                }
                ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
            }
        }
    }
    /// <summary>
    /// A layer works in two modes. While NotateId is zero, its attributes and user data live only
    /// in the lcl fields below. Once bound, each get or set goes to the engine using NotateId and
    /// LayerID.
    /// </summary>
    public class Layer : IDisposable
    {
        /// <summary>
        /// Engine-side layer identifier. It is set by SetLayerID and reset to 0 by ClearLayerID.
        /// </summary>
        internal int LayerID;
        internal Int64 NotateId;
        /// <summary>
        /// Cursor for walking lclUserData while detached. FindFirst resets it and FindNext advances
        /// it, so a walk only makes sense after a FindFirst.
        /// </summary>
        private int lclUserDataCount;
        private ElementCollection lclElements;
        private GroupCollection lclGroups;
        private Toolbar lclToolbar;
        /// <summary>
        /// Detached defaults: active and visible, with empty password, description and name, until
        /// set or read from the engine.
        /// </summary>
        private bool lclActive = true;
        private bool lclVisible = true;
        private string lclPassword = "";
        private string lclDescription = "";
        private string lclName = "";
        /// <summary>
        /// SortedList keeps keys in sorted order, so a detached walk visits user data by key order,
        /// not by insertion order.
        /// </summary>
        private SortedList lclUserData = new SortedList();

        /// <summary>
        /// A new layer starts detached because NotateId is 0, so every property works on the local
        /// fields until SetNotateID is called.
        /// </summary>
        public Layer(){
			lclElements = new ElementCollection();
			lclGroups = new GroupCollection();
			lclToolbar = new Toolbar();
		}
		internal void SetParent()
		{
			Elements.SetParent(this);
		}

		/// <summary>
		/// The same engine id is pushed to all three children, so they act on the engine together
		/// with this layer.
		/// </summary>
		internal void SetNotateID(Int64 NXID) 
		{
			NotateId = NXID;
			Elements.SetNotateID(NotateId);
			Groups.SetNotateID(NotateId);
			Toolbar.SetNotateID(NotateId);	
            // SetParent runs after the ids are set, so Elements gets its parent only once the
            // layer is bound. ClearNotateID does not undo it.
            SetParent();
		}
		/// <summary>
		/// Zero marks the detached state checked throughout this class, and the children are reset
		/// to match.
		/// </summary>
		internal void ClearNotateID() 
		{
			NotateId = 0;
			Elements.ClearNotateID();
			Groups.ClearNotateID();
			Toolbar.ClearNotateID();
		}
		/// <summary>
		/// The layer id is passed to the children separately from the engine id, so binding usually
		/// takes both SetNotateID and SetLayerID.
		/// </summary>
		internal void SetLayerID(int LID) 
		{
			LayerID = LID;
			//pass onto Elements, Groups and Toolbar
			Elements.SetLayerID(LayerID);
			Groups.SetLayerID(LayerID);
			Toolbar.SetLayerID(LayerID);
		}
		internal void ClearLayerID() 
		{
			LayerID = 0;
			//clear from Elements, Groups and Toolbar
			Elements.ClearLayerID();
			Groups.ClearLayerID();
			Toolbar.ClearLayerID();
		}

		public ElementCollection Elements 
		{
			get {
				return lclElements;
			}
		}

		public GroupCollection Groups 
		{
			get {
				return lclGroups;
			}
		}

		public Toolbar Toolbar 
		{
			get {
				return lclToolbar;
			}
            set
            {
                // The assignment does not pass on NotateId or LayerID, so a replacement toolbar
                // keeps whatever ids it already had until SetNotateID or SetLayerID runs again.
                lclToolbar = value;
            }
		}
		/// <summary>
		/// When bound, each read fetches the engine value into lclActive, so the cached field
		/// follows the engine.
		/// </summary>
		public bool Active 
		{
			get {
				if (NotateId != 0)
				{
					int r;
					// The out parameter writes straight into lclActive, so after a failed call the
					// field holds whatever the native call left there.
					r = WorkerImports.WrkrGetLayerAttributeBool(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_ACTIVE, out lclActive);
					if (r != 0)
					{
						ErrorHandler.HandleNotateError(r);
					}
				}
				return lclActive;
			}
			set {
				// The local copy is updated before the engine call, so it holds the new value even
				// if that call returns an error.
				lclActive = value;
				if (NotateId != 0) {
					int r;
					r = WorkerImports.WrkrSetLayerAttributeBool(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_ACTIVE, value);
					if (r != 0) {
						ErrorHandler.HandleNotateError(r);
					}
				}
			}
		}
		/// <summary>
		/// Uses the same cache-then-engine pattern as Active, with NOTATE_LAYER_VISIBLE.
		/// </summary>
		public bool Visible 
		{
			get {
				if (NotateId != 0)
				{
					int r;
					r = WorkerImports.WrkrGetLayerAttributeBool(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_VISIBLE, out lclVisible);
					if (r != 0)
					{
						ErrorHandler.HandleNotateError(r);
					}
				}
				return lclVisible;
			}
			set {
				lclVisible = value;
				if (NotateId != 0) {
					int r;
					r = WorkerImports.WrkrSetLayerAttributeBool(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_VISIBLE, value);
					if (r != 0) {
						ErrorHandler.HandleNotateError(r);
					}
				}
			}
		}
		/// <summary>
		/// Uses the same cache-then-engine pattern, but through dedicated password calls instead of
		/// the generic attribute ones.
		/// </summary>
		public string Password 
		{
			get {
				if (NotateId != 0)
				{
					int r;
					r = WorkerImports.WrkrGetPassword(NotateId, LayerID, out lclPassword);
					if (r != 0)
					{
						ErrorHandler.HandleNotateError(r);
					}
				}
				return lclPassword;
			}
			set {
				lclPassword = value;
				if (NotateId != 0) {
					int r;
					r = WorkerImports.WrkrSetPassword(NotateId, LayerID,  value);
					if (r != 0) {
						ErrorHandler.HandleNotateError(r);
					}
				}
			}
		}
		/// <summary>
		/// Reads and writes the string attribute NOTATE_LAYER_DESCRIPTION, with the result cached
		/// in lclDescription.
		/// </summary>
		public string Description 
		{
			get {
                if (NotateId != 0)
                {
                    int r;
                    r = WorkerImports.WrkrGetLayerAttributeString(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_DESCRIPTION, out lclDescription);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                }
                return lclDescription;
			}
			set {
                lclDescription = value;
                if (NotateId != 0)
                {
                    int r;
                    r = WorkerImports.WrkrSetLayerAttributeString(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_DESCRIPTION, value);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                }
			}
		}

		/// <summary>
		/// Uses the same string-attribute pattern as Description, with NOTATE_LAYER_NAME.
		/// </summary>
		public string Name 
		{
			get {
                if (NotateId != 0)
                {
                    int r;
                    r = WorkerImports.WrkrGetLayerAttributeString(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_NAME, out lclName);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                }
                return lclName;
			}
			set {
                lclName = value;
                if (NotateId != 0)
                {
                    int r;
                    r = WorkerImports.WrkrSetLayerAttributeString(NotateId, LayerID, (int)NotateXpressConstants.NOTATE_LAYER_NAME, value);
                    if (r != 0)
                    {
                        ErrorHandler.HandleNotateError(r);
                    }
                }
			}
		}
		/// <summary>
		/// Select and Copy only work on a bound layer. When detached, they report
		/// NOTATE_IMGALREADYCLOSED and make no call.
		/// </summary>
		public void Select()
		{
			if(NotateId != 0){
				int r;
				r = WorkerImports.WrkrSelectLayer(NotateId, LayerID);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else{
				ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
			}
		}

		public void Copy()
		{
			if(NotateId != 0){
				int r;
				r = WorkerImports.WrkrCopyLayer(NotateId, LayerID);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else{
				ErrorHandler.HandleNotateError((int)NotateXpressConstants.NOTATE_IMGALREADYCLOSED);
			}
		}

		/// <summary>
		/// Looks the key up in the engine when bound, or in lclUserData when detached. A missing
		/// key is reported as Error_ItemNotFound, and "" is returned if the handler returns.
		/// </summary>
		public string UserDataFind(string key){
			string sTmp = "";
			
			if (NotateId != 0){
				int r;
				r = WorkerImports.WrkrLayerUserDataFind(NotateId, LayerID, key, out sTmp);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else{
				try{
					// IndexOfKey returns -1 for a missing key, and GetByIndex(-1) throws
					// ArgumentOutOfRangeException, which becomes Error_ItemNotFound. A null key
					// throws ArgumentNullException, which this catch does not handle.
					return((string)lclUserData.GetByIndex(lclUserData.IndexOfKey(key)));
				}
				catch(System.ArgumentOutOfRangeException){
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
			}
			return sTmp;
		}

		/// <summary>
		/// Starts a walk of the user data and returns the first value, with its key in the out
		/// parameter. On a detached layer with no entries, GetKey(0) throws and Error_ItemNotFound
		/// is reported.
		/// </summary>
		public string UserDataFindFirst(out string key){
			key="";
			string sTmp="";
			if(NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataFindFirst(NotateId, LayerID, out key, out sTmp);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else{
				try{
					// Resetting the cursor here is what lets FindNext continue from the first
					// entry.
					lclUserDataCount =0;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return((string)lclUserData.GetByIndex(lclUserDataCount));
				}
				catch(System.ArgumentOutOfRangeException){
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
			}
			return sTmp;
		}

		/// <summary>
		/// Returns the entry after the last one returned. For example, with keys "a" and "b",
		/// FindFirst gives "a", FindNext gives "b", and a second FindNext reports
		/// Error_ItemNotFound.
		/// </summary>
		public string UserDataFindNext(out string key){
			key="";
			string sTmp="";
			if(NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataFindNext(NotateId, LayerID, out key, out sTmp);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else{
				try{
					// The cursor moves before the read and is not moved back on failure, so each
					// further call past the end also fails.
					lclUserDataCount++;
					key = (string)lclUserData.GetKey(lclUserDataCount);
					return((string)lclUserData.GetByIndex(lclUserDataCount));
				}
				catch(System.ArgumentOutOfRangeException){
					ErrorHandler.HandleNotateError(NotateXpressResult.Error_ItemNotFound);
				}
			}
			return sTmp;
		}

		/// <summary>
		/// Works like UserDataFindFirst, except that when detached, an empty list returns an empty
		/// key and value and reports nothing. Engine errors while bound still go to the handler.
		/// </summary>
		internal string UserDataFindFirstNoExceptions(out string key)
		{
			key = "";
			string sTmp = "";
			if (NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataFindFirst(NotateId, LayerID, out key, out sTmp);
				if(r != 0)
				{
					ErrorHandler.HandleNotateError(r);
				}
				return sTmp;
			}
			else
			{
				try
				{
					lclUserDataCount = 0;
					// The count check makes an empty list end the walk quietly. The catch below
					// only covers an index that still falls out of range.
					if (lclUserData.Count > 0)
					{
						key = (string)lclUserData.GetKey(lclUserDataCount);
						return((string)lclUserData.GetByIndex(lclUserDataCount));
					}
					else
					{
						key = System.String.Empty;
						return System.String.Empty;
					}
				}
				catch(System.ArgumentOutOfRangeException)
				{
					//this is the exception, return no value and no key and no error
					key = System.String.Empty;
					return System.String.Empty;
				}
			}
		}

		/// <summary>
		/// Advances the detached cursor and returns empty strings once it passes the last entry, so
		/// callers can loop until the key comes back empty.
		/// </summary>
		internal string UserDataFindNextNoExceptions(out string key)
		{
			key = "";
			string sTmp = "";
			if (NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataFindNext(NotateId, LayerID, out key, out sTmp);
				if(r != 0)
				{
					ErrorHandler.HandleNotateError(r);
				}
				return sTmp;
			}
			else
			{
				try
				{
					lclUserDataCount+=1;
					// For example, with Count 2 and the cursor going from 1 to 2, the check 2 > 2
					// fails and the walk ends with empty strings.
					if (lclUserData.Count > lclUserDataCount)
					{
						key = (string)lclUserData.GetKey(lclUserDataCount);
						return((string)lclUserData.GetByIndex(lclUserDataCount));
					}
					else
					{
						key = System.String.Empty;
						return System.String.Empty;
					}
				}
				catch(System.ArgumentOutOfRangeException)
				{
					//this is the exception, return no value and no key and no error
					key = System.String.Empty;
					return System.String.Empty;
				}
			}
		}

		/// <summary>
		/// When bound, the pair goes to the engine. When detached, it is stored locally, and
		/// SortedList.Add throws ArgumentException for a duplicate or null key, which is not caught
		/// here.
		/// </summary>
		public void UserDataAdd(string key, string newVal){
			if(NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataAdd(NotateId, LayerID, key, newVal);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else
			{
				lclUserData.Add(key, newVal);
			}
		}
		/// <summary>
		/// When detached, SortedList.Remove does nothing for a key that is not present, so deleting
		/// an unknown local key reports no error.
		/// </summary>
		public void UserDataDelete(string key){
			if(NotateId != 0)
			{
				int r;
				r = WorkerImports.WrkrLayerUserDataDelete(NotateId, LayerID, key);
				if(r != 0){
					ErrorHandler.HandleNotateError(r);
				}
			}
			else
			{
				lclUserData.Remove(key);
			}
		}
        /// <summary>
        /// Holds no cleanup in this class. Subclasses can override it to release resources, with
        /// disposing true when called from Dispose.
        /// </summary>
        protected virtual void Dispose(Boolean disposing)
        {

        }
        /// <summary>
        /// Calls the virtual overload with disposing true, then suppresses finalization of this
        /// instance.
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
