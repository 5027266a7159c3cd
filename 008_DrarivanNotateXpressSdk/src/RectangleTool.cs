/*
 * Keeps the attributes of one rectangle element in private fields and mirrors them into a native
 * worker through WorkerImports. While the inherited NotateId is 0, setters only store into the
 * fields and getters return them. Once NotateId is nonzero, each setter also writes to the worker,
 * and each getter reads the worker's value back into its field before returning it.
 * SetSpecificElement sends all eight cached values to a given worker instance in one pass, using
 * the same attribute numbers the properties use. Every worker call returns an int status, and any
 * nonzero status is passed to ErrorHandler.HandleNotateError.
 */
namespace Drarivan.NotateXpressSdk
{
	using System.Drawing;
	/// <summary>
	/// Class that defines the properties of the rectangle tool in the NotateXpress SDK.
	/// </summary>
	public class RectangleTool:Element
	{
        /// <summary>
        /// Cached attribute values: they are the only storage while NotateId is 0, and every
        /// getter's read-back refreshes them once it is nonzero.
        /// </summary>
        private Color lclPenColor;
        private Color lclFillColor;
        private Color lclHatchColor;
        private bool lclHighlightFill;
        private bool lclUserDraw;
        /// <summary>
        /// BackStyle and HatchStyle start as Opaque and None, and the pen width as 1, so
        /// SetSpecificElement has a value for each of them even if no setter ran.
        /// </summary>
        private BackStyle lclBackStyle = Drarivan.NotateXpressSdk.BackStyle.Opaque;
        private HatchStyle lclHatchStyle = Drarivan.NotateXpressSdk.HatchStyle.None;
        /// <summary>
        /// Held as long because the PenWidth getter hands this field straight to the worker as its
        /// out argument.
        /// </summary>
        private long lclPenWidth = 1L;

		/// <summary>
		/// RectangleTool class constructor.
		/// </summary>
		public RectangleTool() : base()
		{
            // Default colors are a blue pen, a green fill and a black hatch; HighlightFill and
            // UserDraw stay at the bool default false.
            this.lclPenColor = System.Drawing.Color.Blue;
            this.lclFillColor = System.Drawing.Color.Green;
            this.lclHatchColor = System.Drawing.Color.Black;
		}

		/// <summary>
		/// Sets up the rectangle's specific attributes in the worker.
		/// </summary>
		/// <param name="internalNotateId">ID of the NotateXpress that these attributes will be 
		/// set on. (ID of actual worker DLL instance).</param>
		protected internal override void SetSpecificElement(long internalNotateId)
		{
			// Pushes the cached values in a fixed order: pen width, pen color, fill color, hatch
			// color, highlight fill, user draw, back style, hatch style; each status is checked
			// right after its own call.
			int notateRetVal = 0;

            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 5, lclPenWidth);
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            // Colors go over as Win32 values from ColorTranslator.ToWin32, which puts red in the
            // low byte: the default blue pen (R 0, G 0, B 255) is sent as 0xFF0000, that is
            // 16711680.
            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 1, ColorTranslator.ToWin32(lclPenColor));
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 4, ColorTranslator.ToWin32(lclFillColor));
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 39, ColorTranslator.ToWin32(lclHatchColor));
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            // Bool attributes use a separate Bool entry point; the numbers 9 and 36 match the
            // HighlightFill and UserDraw properties.
            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, ElementId, 9, lclHighlightFill);
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, ElementId, 36, lclUserDraw);
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            // Enum attributes are sent as their int value.
            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 16, (int)lclBackStyle);
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);

            notateRetVal = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 38, (int)lclHatchStyle);
            if (notateRetVal != 0)
                ErrorHandler.HandleNotateError(notateRetVal);
		}

		/// <summary>
		/// Gets and sets the rectangle's pen width attribute.
		/// </summary>
        public int PenWidth
        {
            get
            {
                // With NotateId 0 the worker is not contacted and the cached width is returned.
                if (NotateId != 0)
                {
                    // The worker writes its value straight into lclPenWidth through the out
                    // argument, so the cache is refreshed as a side effect of the read.
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 5, out lclPenWidth);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                // Narrowed to int; in an unchecked context a worker value outside the int range
                // keeps only its low 32 bits.
                return (int)lclPenWidth;
            }
            set
            {
                // Stored first, so the value is kept while NotateId is 0 and is what
                // SetSpecificElement sends.
                lclPenWidth = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 5, value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's pen color attribute.
        /// </summary>
        public Color PenColor
        {
            get
            {
                if (NotateId != 0)
                {
                    // The color comes back as an OLE value and ColorTranslator.FromOle turns it
                    // into a Color: 16711680 yields R 0, G 0, B 255, the inverse of the ToWin32
                    // step in the setter.
                    long oleColor;
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 1, out oleColor);
                    lclPenColor = ColorTranslator.FromOle((int)oleColor);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                return lclPenColor;
            }
            set
            {
                lclPenColor = value;
                if (NotateId != 0)
                {
                    // Uses the same attribute number 1 that SetSpecificElement uses for the pen
                    // color.
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 1, ColorTranslator.ToWin32(lclPenColor));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's fill color attribute.
        /// </summary>
        public Color FillColor
        {
            get
            {
                if (NotateId != 0)
                {
                    long oleColor;
                    // Same read-back as PenColor on attribute 4; the default green fill (R 0, G
                    // 128, B 0) travels as 0x008000, that is 32768.
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 4, out oleColor);
                    lclFillColor = ColorTranslator.FromOle((int)oleColor);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                return lclFillColor;
            }
            set
            {
                lclFillColor = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 4, ColorTranslator.ToWin32(lclFillColor));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's highlight fill attribute.
        /// </summary>
        public bool HighlightFill
        {
            get
            {
                if (NotateId != 0)
                {
                    // As with PenWidth, the worker writes directly into the cached field.
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 9, out lclHighlightFill);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                return lclHighlightFill;
            }
            set
            {
                lclHighlightFill = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 9, value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's back style attribute.
        /// </summary>
        public BackStyle BackStyle
        {
            get
            {
                // This local long shadows the field of the same name, which is reached only as
                // this.lclBackStyle; it is seeded with the cached value so that with NotateId 0
                // the cache passes through unchanged.
                long lclBackStyle = (int)this.lclBackStyle;
                if (NotateId != 0)
                {
                    lclBackStyle = (int)this.lclBackStyle;
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 16, out lclBackStyle);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                // The long goes through int into the enum, and the result becomes the new cached
                // value.
                this.lclBackStyle = (BackStyle)(int)lclBackStyle;
                return this.lclBackStyle;
            }
            set
            {
                // No local is declared in the setter, so this name is the field.
                lclBackStyle = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 16, (int)value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's user draw attribute.
        /// </summary>
        public bool UserDraw
        {
            get
            {
                if (NotateId != 0)
                {
                    // Attribute 36 is read straight into the cached field.
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 36, out lclUserDraw);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                return lclUserDraw;
            }
            set
            {
                lclUserDraw = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 36, value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's hatch style attribute.
        /// </summary>
        public HatchStyle HatchStyle
        {
            get
            {
                // Same shadowing pattern as BackStyle: the local mirrors the field, the worker
                // overwrites it when NotateId is nonzero, and it is cast back through int into the
                // field.
                long lclHatchStyle = (int)this.lclHatchStyle;
                if (NotateId != 0)
                {
                    lclHatchStyle = (int)this.lclHatchStyle;
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 38, out lclHatchStyle);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                this.lclHatchStyle = (HatchStyle)(int)lclHatchStyle;
                return this.lclHatchStyle;
            }
            set
            {
                // Here the name refers to the field, since no local of that name exists in the
                // setter.
                lclHatchStyle = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 38, (int)value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }

        /// <summary>
        /// Gets and sets the rectangle's hatch color attribute.
        /// </summary>
        public Color HatchColor
        {
            get
            {
                if (NotateId != 0)
                {
                    long oleColor;
                    // Attribute 39 is read as an OLE value; the default black hatch is 0 in this
                    // form.
                    int notateRetVal = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 39, out oleColor);
                    lclHatchColor = ColorTranslator.FromOle((int)oleColor);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                return lclHatchColor;
            }
            set
            {
                lclHatchColor = value;
                if (NotateId != 0)
                {
                    int notateRetVal = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 39, ColorTranslator.ToWin32(lclHatchColor));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
            }
        }
	}
}
