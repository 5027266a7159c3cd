/*
 * Reads and writes the default attributes of the rectangle tool directly in the native worker,
 * keeping no local copy. Every property accessor first checks Connected. When it is false, the
 * accessor reports status 3100 to ErrorHandler.HandleNotateError, getters return a fallback (0,
 * Color.Black or false) and setters send nothing. When connected, LayerBased picks the route:
 * false uses the WrkrGet/SetToolDefaultAttribute calls keyed by NotateId alone, and true uses the
 * WrkrGet/SetToolAttribute calls that also take LayerId. All calls pass tool number 4098 with the
 * same attribute numbers RectangleTool uses for a single element, and nonzero statuses go to the
 * error handler.
 */
namespace Drarivan.NotateXpressSdk
{
    using System.Drawing;

    /// <summary>
    /// Class that defines the properties of the rectangle-tool defaults in the NotateXpress SDK.
    /// </summary>
    public class RectangleToolbarDefaults : BaseToolbarDefaults
    {
        /// <summary>
        /// Gets and Sets the default pen width for the rectangle tool
        /// </summary>
        public int PenWidth
        {
            // With Connected true the getter asks the worker on every call; no value is cached
            // between calls.
            get
            {
                // The local shares the property's name but is a separate long, since an out
                // argument must match the worker's long parameter exactly.
                long PenWidth = 0;
                if (this.Connected == true)
                {
                    int retval = 0;
                    // LayerId is passed only on the layer route; the default route never reads it.
                    if (this.LayerBased == false)
                    {
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 5, out PenWidth);
                    }
                    else
                    {
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 5, out PenWidth);
                    }
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    // Narrowed from long to int before returning; in an unchecked context only the
                    // low 32 bits survive.
                    return (int)PenWidth;
                }
                // Disconnected path: the 3100 status is reported and, if the handler returns, the
                // getter yields 0.
                ErrorHandler.HandleNotateError(3100);
                return 0;
            }
            set
            {
                // Nothing is stored locally, so a value set while disconnected is dropped after
                // 3100 is reported.
                if (this.Connected == true)
                {
                    int notateRetVal;
                    if (this.LayerBased == false)
                    {
                        // Attribute 5 matches the pen width number RectangleTool sends for an
                        // element.
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 5, value);
                    }
                    else
                    {
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 5, value);
                    }
                    // The status from whichever route ran is checked once here.
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default pen color for the rectangle tool
        /// </summary>
        public Color PenColor
        {
            get
            {
                long lclPenColor = 0;
                // Color.Black is the value returned when not connected.
                Color PenColor = Color.Black;
                if (this.Connected == true)
                {
                    int retval = 0;
                    if (this.LayerBased == false)
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 1, out lclPenColor);
                    else
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 1, out lclPenColor);
                    // The worker's OLE value is converted before the status is checked, so if the
                    // handler lets execution continue, this converted value is returned even after
                    // a failed read.
                    PenColor = ColorTranslator.FromOle((int)lclPenColor);
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    return PenColor;
                }
                // The disconnected branch returns the Black initial value after reporting 3100.
                ErrorHandler.HandleNotateError(3100);
                return PenColor;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    if (this.LayerBased == false)
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 1, ColorTranslator.ToWin32(value));
                    else
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 1, ColorTranslator.ToWin32(value));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default fill color for the rectangle tool
        /// </summary>
        public Color FillColor
        {
            get
            {
                long lclFillColor = 0;
                // Same pattern as PenColor on attribute 4, again with Color.Black as the
                // disconnected fallback.
                Color FillColor = Color.Black;
                if (this.Connected == true)
                {
                    int retval = 0;
                    if (this.LayerBased == false)
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 4, out lclFillColor);
                    else
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 4, out lclFillColor);
                    // An OLE value of 32768 converts to R 0, G 128, B 0.
                    FillColor = ColorTranslator.FromOle((int)lclFillColor);
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    return FillColor;
                }
                ErrorHandler.HandleNotateError(3100);
                return FillColor;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    if (this.LayerBased == false)
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 4, ColorTranslator.ToWin32(value));
                    else
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 4, ColorTranslator.ToWin32(value));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }


        /// <summary>
        /// Gets and Sets the default fill-style or back-style for the rectangle tool
        /// </summary>
        public BackStyle BackStyle
        {
            get
            {
                long lclBackStyle = 0;
                if (this.Connected == true)
                {
                    int retval = 0;
                    // Read into a long so the out argument matches, then narrowed below.
                    if (this.LayerBased == false)
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 16, out lclBackStyle);
                    else
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 16, out lclBackStyle);
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    // The worker's long is narrowed to int and cast to BackStyle; a number with no
                    // matching member still casts without error and yields an unnamed enum value.
                    return ((BackStyle)(int)lclBackStyle);
                }
                ErrorHandler.HandleNotateError(3100);
                // The literal 0 converts implicitly to BackStyle, giving the enum's zero value.
                return 0;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    // No range check is done here: any BackStyle value, named or not, goes to the
                    // worker as its int on attribute 16.
                    if (this.LayerBased == false)
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 16, (int)value);
                    else
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 16, (int)value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default hatch style for the rectangle tool
        /// </summary>
        public HatchStyle HatchStyle
        {
            get
            {
                long lclHatchStyle = 0;
                if (this.Connected == true)
                {
                    int retval = 0;
                    // The hatch style is read on attribute 38 through the same two routes.
                    if (this.LayerBased == false)
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 38, out lclHatchStyle);
                    else
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 38, out lclHatchStyle);
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    // Same long-to-int-to-enum conversion as BackStyle.
                    return ((HatchStyle)(int)lclHatchStyle);
                }
                ErrorHandler.HandleNotateError(3100);
                // Returns HatchStyle's zero value when disconnected.
                return 0;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    // As with BackStyle, any HatchStyle value, named or not, is passed on as its
                    // int.
                    if (this.LayerBased == false)
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 38, (int)value);
                    else
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 38, (int)value);
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default hatch color for the rectangle tool
        /// </summary>
        public Color HatchColor
        {
            get
            {
                long lclHatchColor = 0;
                // Hatch color follows the same shape as PenColor, with attribute 39 and a
                // Color.Black fallback.
                Color HatchColor = Color.Black;
                if (this.Connected == true)
                {
                    int retval = 0;
                    if (this.LayerBased == false)
                        retval = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, 4098, 39, out lclHatchColor);
                    else
                        retval = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, 4098, 39, out lclHatchColor);
                    // Conversion happens before the status check, as in the other color getters.
                    HatchColor = ColorTranslator.FromOle((int)lclHatchColor);
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    return HatchColor;
                }
                ErrorHandler.HandleNotateError(3100);
                return HatchColor;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    // ToWin32 of Color.Black is 0, so black is sent as 0 on attribute 39.
                    if (this.LayerBased == false)
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, 4098, 39, ColorTranslator.ToWin32(value));
                    else
                        notateRetVal = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, 4098, 39, ColorTranslator.ToWin32(value));
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default fill-attribute for the rectangle tool
        /// </summary>
        public bool HighlightFill
        {
            get
            {
                // Bool attributes go through the Bool variants of the same two routes, which write
                // straight into this local.
                bool HighlightFill = false;
                if (this.Connected == true)
                {
                    int retval = 0;
                    if (this.LayerBased == false)
                    {
                        // Attribute 9 is the number RectangleTool uses for HighlightFill on an
                        // element.
                        retval = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, 4098, 9, out HighlightFill);
                    }
                    else
                    {
                        retval = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, 4098, 9, out HighlightFill);
                    }
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    return HighlightFill;
                }
                ErrorHandler.HandleNotateError(3100);
                // false is both the disconnected fallback and a valid setting, so the result alone
                // does not show which case occurred.
                return false;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    if (this.LayerBased == false)
                    {
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, 4098, 9, value);
                    }
                    else
                    {
                        // On the layer route the bool is written for LayerId.
                        notateRetVal = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, 4098, 9, value);
                    }
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }

        /// <summary>
        /// Gets and Sets the default user-draw attribute for the rectangle tool
        /// </summary>
        public bool UserDraw
        {
            get
            {
                // Same shape as HighlightFill, on attribute 36.
                bool UserDraw = false;
                if (this.Connected == true)
                {
                    int retval = 0;
                    if (this.LayerBased == false)
                    {
                        // The worker writes directly into the UserDraw local through the out
                        // argument.
                        retval = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, 4098, 36, out UserDraw);
                    }
                    else
                    {
                        retval = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, 4098, 36, out UserDraw);
                    }
                    if (retval != 0)
                        ErrorHandler.HandleNotateError(retval);

                    return UserDraw;
                }
                ErrorHandler.HandleNotateError(3100);
                // As in HighlightFill, this false cannot be told apart from a stored false.
                return false;
            }
            set
            {
                if (this.Connected == true)
                {
                    int notateRetVal;
                    if (this.LayerBased == false)
                    {
                        // Writes attribute 36, the number RectangleTool's UserDraw also uses.
                        notateRetVal = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, 4098, 36, value);
                    }
                    else
                    {
                        notateRetVal = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, 4098, 36, value);
                    }
                    if (notateRetVal != 0)
                        ErrorHandler.HandleNotateError(notateRetVal);
                }
                else
                    ErrorHandler.HandleNotateError(3100);
            }
        }
    }
}
