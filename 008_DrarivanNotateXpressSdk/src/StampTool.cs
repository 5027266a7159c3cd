/*
 * Represents a stamp annotation element that keeps a local copy of every drawing setting and
 * mirrors it into a native annotation engine. While the inherited NotateId is 0, each property
 * setter only updates its private field. Once NotateId is nonzero, getters read from the engine
 * and refresh the field, and setters write to the field and to the engine. SetSpecificElement
 * pushes every cached field to an element created under a given engine id, so values set before
 * attachment carry over. The tool owns its cached Font, which Dispose releases.
 */
namespace Drarivan.NotateXpressSdk
{
    using System;
    using System.Drawing;

    /// <summary>
    /// Stamp annotation element.
    /// </summary>
    public class StampTool : Element, IDisposable
    {
        /// <summary>
        /// The pen width is kept as a long to match the engine's out parameter, which the getter
        /// writes into directly.
        /// </summary>
        private long lclPenWidth;
        private string lclText = "";
        /// <summary>
        /// Each instance creates its own 15-point Courier New font. Dispose frees it.
        /// </summary>
        private System.Drawing.Font lclLogFont = new System.Drawing.Font("Courier New", 15F);
        private TextOrientation lclTextOrientation;
        private bool lclHighlightBack;
        private System.Drawing.Color lclPenColor;
        private System.Drawing.Color lclTextColor;
        private System.Drawing.Color lclBackColor;
        private System.Drawing.Color lclHatchColor;
        /// <summary>
        /// These three fields start as Transparent, None and ToContents; the remaining enum and
        /// bool fields start at their zero values.
        /// </summary>
        private BackStyle lclBackStyle = Drarivan.NotateXpressSdk.BackStyle.Transparent;
        private HatchStyle lclHatchStyle = Drarivan.NotateXpressSdk.HatchStyle.None;
        private AutoSize lclAutoSize = Drarivan.NotateXpressSdk.AutoSize.ToContents;

		/// <summary>
		/// Initializes the <see cref="StampTool"/> class.
		/// </summary>
		public StampTool()
		{
			// The three-argument FromArgb takes red, green and blue with alpha fixed at 255, so
			// the default pen color is RGB(255, 0, 255), or 0x00FF00FF once packed by ToWin32.
			this.lclPenColor		= Color.FromArgb(0xff, 0, 0xff);
			this.lclTextColor		= Color.Red;
			// The default back color is RGB(0, 0, 192). It is stored by ToWin32 as 0x00C00000.
			this.lclBackColor		= Color.FromArgb(0x00, 0x00, 0xc0);
			this.lclHatchColor	    = Color.Black;
		}

		/// <summary>
		/// This method writes every cached setting to the element identified by ElementId under
		/// internalNotateId, one native call per attribute. Each result is checked on its own, so
		/// if the handler returns after a failure, the remaining attributes are still sent.
		/// </summary>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			int ret;

			// The long field is passed straight through, with no narrowing at this step.
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.PEN_WIDTH)), this.lclPenWidth);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			// The enum goes to the engine as its integer value.
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.TEXT_ORIENTATION)), (Int32)this.lclTextOrientation);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			// The cached text is written to the text attribute.
			ret = WorkerImports.WrkrPrgSetElementAttributeString(internalNotateId, base.ElementId, ((int)(ElemAttr.TEXT_STRING)), this.lclText);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
		    // Owned GDI handle: created, passed to the engine, then deleted before the result is
		    // checked, so it goes even when the call failed.
		    IntPtr pLogFont = lclLogFont.ToHfont();
			ret = WorkerImports.WrkrElementSetFont(internalNotateId, base.ElementId, pLogFont);
            WorkerImports.DeleteObject(pLogFont);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			// Highlight is sent through the bool attribute call; all the other settings except
			// text and font use the long call.
			ret = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, base.ElementId, ((int)(ElemAttr.TEXT_HIGHLIGHT_BACK)), this.lclHighlightBack);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			// Colors are packed by ToWin32 as 0x00BBGGRR, with alpha dropped. For example,
			// Color.Red is sent as 255.
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.PEN_COLOR)), System.Drawing.ColorTranslator.ToWin32(this.lclPenColor));
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.TEXT_COLOR)), System.Drawing.ColorTranslator.ToWin32(this.lclTextColor));
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.BACK_COLOR)), System.Drawing.ColorTranslator.ToWin32(this.lclBackColor));
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.HATCH_COLOR)), System.Drawing.ColorTranslator.ToWin32(this.lclHatchColor));
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			// The three enum fields close the sequence; like the other attributes, their values
			// are not validated here.
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.BACK_STYLE)), (Int32)this.lclBackStyle);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.HATCH_STYLE)), (Int32)this.lclHatchStyle);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
			ret = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, base.ElementId, ((int)(ElemAttr.TEXT_AUTO_SIZE)), (Int32)this.lclAutoSize);
			if (ret != 0)
			{
				ErrorHandler.HandleNotateError(ret);
			}
		}

        /// <summary> Pen width of the stamp tool.</summary>
        public int PenWidth
        {
            // When attached, the engine's value is written straight into lclPenWidth through the
            // out parameter. It then replaces the cache even before ret is checked.
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.PEN_WIDTH, out this.lclPenWidth);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                // If the engine value does not fit in an int, the cast keeps only its low 32 bits.
                return (Int32)this.lclPenWidth;
            }
            set
            {
                // The field is updated before the engine call, so a failed write still leaves the
                // new value cached.
                this.lclPenWidth = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.PEN_WIDTH, (Int32)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary> Text orientation of the stamp tool.</summary>
        public TextOrientation TextOrientation
        {
            // The getter starts from the cached orientation, lets the engine overwrite it when
            // attached, and then stores the result back into the field.
            get
            {
                long TmpTextOrientation = (int)this.lclTextOrientation;
                if (NotateId != 0)
                {
                    TmpTextOrientation = (int)this.lclTextOrientation;
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_ORIENTATION, out TmpTextOrientation);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                // The cast to the enum is not range-checked, so any engine value ends up in the
                // cache as is.
                this.lclTextOrientation = (TextOrientation)TmpTextOrientation;
                return this.lclTextOrientation;
            }
            set
            {
                this.lclTextOrientation = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_ORIENTATION, (Int32)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Text string of the stamp tool.</summary>
        public string Text
        {
            // When attached, the engine's string replaces lclText through the out parameter, and
            // that string is returned.
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeString(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_STRING, out this.lclText);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclText;
            }
            set
            {
                // The new text is cached first, so a later SetSpecificElement sends it even if
                // this engine write fails.
                this.lclText = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeString(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_STRING, value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Text font of the stamp tool.</summary>
        public Font TextFont
        {
            // When attached, a new Font is built from the engine's handle and replaces the cached
            // font. The GDI handle is deleted once the copy exists.
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    IntPtr pLogFont;
                    ret = WorkerImports.WrkrPrgGetItemFont(NotateId, LayerId, base.ElementId, out pLogFont);
                    this.lclLogFont = Font.FromHfont(pLogFont);
                    WorkerImports.DeleteObject (pLogFont);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclLogFont;
            }
            set
            {
                // A null font is rejected before anything is cached, so lclLogFont never becomes
                // null through this setter.
                if (value == null)
                {
                    throw new System.ArgumentNullException("value", "TextFont");
                }

                // The caller's Font object itself is stored, not a copy, and is used later by
                // SetSpecificElement and by Dispose.
                this.lclLogFont = value;
                if (NotateId != 0)
                {
                    // A temporary GDI font is created from the cached Font and deleted after the
                    // engine call, before the result is checked.
                    IntPtr pLogFontSave = this.lclLogFont.ToHfont();
                    int ret = WorkerImports.WrkrPrgSetItemFont(NotateId, LayerId, base.ElementId, pLogFontSave);
                    WorkerImports.DeleteObject (pLogFontSave);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }

            }
        }

        /// <summary>Determins whether the back color of the stamp tool is highlighted or not.</summary>
        public bool HighlightBack
        {
            // When attached, the engine's flag is written into lclHighlightBack, and that field is
            // returned.
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_HIGHLIGHT_BACK, out this.lclHighlightBack);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclHighlightBack;
            }
            set
            {
                this.lclHighlightBack = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_HIGHLIGHT_BACK, (Boolean)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary> Color for the pen of the stamp tool.</summary>
        public System.Drawing.Color PenColor
        {
            // When attached, the engine's packed color is read into a temporary long. It is
            // converted and cached, so disconnected reads return the last value seen.
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    long TmpPenColor;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.PEN_COLOR, out TmpPenColor);
                    // For example, FromOle(0x00FF00FF) gives RGB(255, 0, 255), matching the
                    // constructor default.
                    this.lclPenColor = System.Drawing.ColorTranslator.FromOle((Int32)TmpPenColor);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclPenColor;
            }
            set
            {
                // The color is cached with its alpha, but ToWin32 sends the engine only its RGB
                // part. A later attached read therefore returns an opaque color.
                this.lclPenColor = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.PEN_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(this.lclPenColor));
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Color for the text of the stamp tool.</summary>
        public System.Drawing.Color TextColor
        {
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    long TmpTextColor;
                    // Text color uses the same read, convert and cache order as PenColor, under
                    // the TEXT_COLOR id.
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_COLOR, out TmpTextColor);
                    this.lclTextColor = System.Drawing.ColorTranslator.FromOle((Int32)TmpTextColor);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclTextColor;
            }
            set
            {
                this.lclTextColor = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(this.lclTextColor));
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Color for the back fill of the stamp tool.</summary>
        public System.Drawing.Color BackColor
        {
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    long lTmp;
                    // The back color is refreshed from the engine the same way and cached for
                    // later disconnected reads.
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.BACK_COLOR, out lTmp);
                    this.lclBackColor = System.Drawing.ColorTranslator.FromOle((Int32)lTmp);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclBackColor;
            }
            set
            {
                this.lclBackColor = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.BACK_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(this.lclBackColor));
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Color for the fill hatch of the stamp tool.</summary>
        public System.Drawing.Color HatchColor
        {
            get
            {
                if (NotateId != 0)
                {
                    int ret;
                    long TmpHatchColor;
                    // The hatch color is read under HATCH_COLOR; the hatch style is stored
                    // separately under HATCH_STYLE.
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.HATCH_COLOR, out TmpHatchColor);
                    this.lclHatchColor = System.Drawing.ColorTranslator.FromOle((Int32)TmpHatchColor);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                return this.lclHatchColor;
            }
            set
            {
                this.lclHatchColor = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.HATCH_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(this.lclHatchColor));
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Style of the fill of the stamp tool.</summary>
        public Drarivan.NotateXpressSdk.BackStyle BackStyle
        {
            // The getter starts from the cached style, lets the engine overwrite it when attached,
            // then stores the result back so the field tracks the engine.
            get
            {
                long TmpBackStyle = (Int32)this.lclBackStyle;
                if (NotateId != 0)
                {
                    TmpBackStyle = (Int32)this.lclBackStyle;
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.BACK_STYLE, out TmpBackStyle);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                // The cast to the enum accepts any integer value.
                this.lclBackStyle = (Drarivan.NotateXpressSdk.BackStyle)TmpBackStyle;
                return this.lclBackStyle;
            }
            set
            {
                this.lclBackStyle = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.BACK_STYLE, (Int32)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>The hatch style of the stamp tool.</summary>
        public Drarivan.NotateXpressSdk.HatchStyle HatchStyle
        {
            // The hatch style follows the same start-from-cache, read and store-back sequence as
            // BackStyle.
            get
            {
                long TmpHatchStyle = (Int32)this.lclHatchStyle;
                if (NotateId != 0)
                {
                    TmpHatchStyle = (Int32)this.lclHatchStyle;
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.HATCH_STYLE, out TmpHatchStyle);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                this.lclHatchStyle = (Drarivan.NotateXpressSdk.HatchStyle)TmpHatchStyle;
                return this.lclHatchStyle;
            }
            set
            {
                this.lclHatchStyle = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.HATCH_STYLE, (Int32)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        /// <summary>Indicates whether or not to auto size the stamp.</summary>
        public Drarivan.NotateXpressSdk.AutoSize AutoSize
        {
            // The auto size setting is exchanged with the engine under the TEXT_AUTO_SIZE
            // attribute id.
            get
            {
                long TmpAutoSize = (Int32)this.lclAutoSize;
                if (NotateId != 0)
                {
                    TmpAutoSize = (Int32)this.lclAutoSize;
                    int ret;
                    ret = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_AUTO_SIZE, out TmpAutoSize);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                this.lclAutoSize = (Drarivan.NotateXpressSdk.AutoSize)TmpAutoSize;
                return this.lclAutoSize;
            }
            set
            {
                // The cached value is what SetSpecificElement later sends if the tool is attached
                // to a new element.
                this.lclAutoSize = value;
                if (NotateId != 0)
                {
                    int ret;
                    ret = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, base.ElementId, (int)ElemAttr.TEXT_AUTO_SIZE, (Int32)value);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
            }
        }

        // Cleanup after ourselves
        protected virtual void Dispose(bool disposing)
        {
            // Only the managed Font is disposed, and only when called with disposing set to true.
            if (disposing)
            {
                this.lclLogFont.Dispose();
            }
        }

        /// <summary>
        /// Public Dispose runs the disposing path and then stops finalization for this object.
        /// </summary>
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
