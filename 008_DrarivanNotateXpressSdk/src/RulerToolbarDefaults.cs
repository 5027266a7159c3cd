/*
 * Reads and writes the default drawing settings of the ruler tool in a native annotation engine,
 * one property per setting. Each accessor first checks the inherited Connected flag, then uses the
 * inherited LayerBased flag to choose its target. When LayerBased is true it calls the per-layer
 * tool-attribute functions with NotateId and LayerId; otherwise it calls the engine-wide default
 * functions with NotateId alone. Values cross the native boundary as a long, a bool or a GDI font
 * handle, and each is converted to the managed type on the way out. Every nonzero result, and
 * every use while not connected, goes to ErrorHandler.HandleNotateError; when that returns, the
 * getters fall back to a fixed default.
 */
namespace Drarivan.NotateXpressSdk
{
    using System;
    using System.Drawing;

    /// <summary>
    /// Default settings of the ruler tool.
    /// </summary>
    public class RulerToolbarDefaults : BaseToolbarDefaults
    {
        /// <summary>Pen width for Ruler tool.</summary>
        public int PenWidth
        {
            // The pen width comes back from the engine as a long through an out parameter and is
            // narrowed to int for callers.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    // LayerBased picks the target: true reads the ruler settings stored on the
                    // layer identified by LayerId, false reads the engine-wide ruler defaults for
                    // this NotateId.
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_WIDTH, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_WIDTH, out lValue);
                    }
                    // A return code of 0 means success; any other code is passed to the handler.
                    // If the handler returns, the getter still goes on and returns whatever lValue
                    // holds.
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    // The cast keeps only the low 32 bits in the default unchecked context; for
                    // example, a long of 0x1_0000_0005 would come out as 5.
                    return (Int32)lValue;
                }
                else
                {
                    // When not connected, no native call is made. Error 3100 is reported instead,
                    // and 0 is returned if the handler returns.
                    ErrorHandler.HandleNotateError(3100);
                    return 0;
                }
            }
            // The setter uses the same Connected and LayerBased branching as the getter, so a
            // value written in one mode is read back only in that same mode.
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // The width is passed through unchanged; any range rules are left to the
                        // engine, since nothing here checks for zero or negative values.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_WIDTH, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_WIDTH, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    // Setting while not connected reports 3100 and keeps nothing, so the value is
                    // lost rather than stored for later.
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Text font for Ruler tool.</summary>
        public System.Drawing.Font TextFont
        {
            // The getter returns a new Font object. The caller owns it and is responsible for
            // disposing it.
            get
            {
                System.Drawing.Font PRETURN;
                // A 12-point Courier New font is created up front, so every path has a font to
                // return, including the not-connected path and the error path.
                PRETURN = new Font("Courier New", (float)12.0);
                if (this.Connected)
                {
                    IntPtr pLogFontSave;
                    int ret;
                    if (LayerBased)
                    {
                        // The layer path asks for the ruler font stored on LayerId. The default
                        // path below uses a ruler-specific call that takes no layer.
                        ret = WorkerImports.WrkrGetLayerFont(this.NotateId, this.LayerId, (int)ToolType.RULER, out pLogFontSave);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetDefaultRulerFont(this.NotateId, out pLogFontSave);
                    }
                    // The error check comes before the handle is converted; if the handler does
                    // not throw, the default font is returned.
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                        return PRETURN;
                    }
                    // The placeholder font is disposed before it is replaced, so only the font
                    // built from the engine's handle escapes to the caller.
                    PRETURN.Dispose();
                    // Font.FromHfont copies the description of the GDI font into a managed Font.
                    // This lets the native handle be deleted on the next line without affecting
                    // the returned object.
                    PRETURN = Font.FromHfont(pLogFontSave);
                    WorkerImports.DeleteObject (pLogFontSave);
                    return PRETURN;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return PRETURN;
                }
            }
            set
            {
                // The null check runs before the Connected check, so a null font throws
                // ArgumentNullException even when the object is disconnected.
                if (value == null)
                {
                    throw new System.ArgumentNullException("value", "TextFont");
                }
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // ToHfont creates a fresh GDI font that this code owns. It is handed to
                        // the engine and then deleted straight away, on both the success and the
                        // failure result.
                        IntPtr pLogFontSave = value.ToHfont();
                        ret = WorkerImports.WrkrSetLayerFont(this.NotateId, this.LayerId, (int)ToolType.RULER, pLogFontSave);
                        WorkerImports.DeleteObject (pLogFontSave);
                    }
                    else
                    {
                        // The non-layer path makes the same create, pass and delete sequence, but
                        // sends the handle to the default ruler font function instead.
                        IntPtr pLogFontSave = value.ToHfont();
                        ret = WorkerImports.WrkrSetDefaultRulerFont(this.NotateId, pLogFontSave);
                        WorkerImports.DeleteObject (pLogFontSave);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Pen color for Ruler tool.</summary>
        public System.Drawing.Color PenColor
        {
            // If not connected, or if nothing is read, the color falls back to Color.Black.
            get
            {
                long lValue = ((long)0);
                System.Drawing.Color PRETURN;
                PRETURN = System.Drawing.Color.Black;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_COLOR, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_COLOR, out lValue);
                    }
                    // The stored long is converted to a Color before ret is examined. For an
                    // ordinary value such as 0x000000FF, FromOle gives pure red (R=255, G=0, B=0).
                    PRETURN = System.Drawing.ColorTranslator.FromOle((Int32)lValue);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    // The converted color is returned even after a nonzero ret, provided the
                    // handler returns.
                    return PRETURN;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return PRETURN;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // ToWin32 packs the color as 0x00BBGGRR and drops alpha. For example,
                        // Color.Red becomes 0x000000FF (255), and a half-transparent red is stored
                        // exactly the same way.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Text color for Ruler tool.</summary>
        public System.Drawing.Color TextColor
        {
            // The text color follows the same read, convert and check order as PenColor, but uses
            // the TEXT_COLOR attribute id.
            get
            {
                long lValue = ((long)0);
                System.Drawing.Color PRETURN;
                PRETURN = System.Drawing.Color.Black;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.TEXT_COLOR, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.TEXT_COLOR, out lValue);
                    }
                    // As with PenColor, conversion happens before the error check, so the returned
                    // color reflects lValue whatever ret was.
                    PRETURN = System.Drawing.ColorTranslator.FromOle((Int32)lValue);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return PRETURN;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return PRETURN;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // Alpha is lost on write, so reading the value back always gives an opaque
                        // color.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.TEXT_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.TEXT_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Back color for Ruler tool.</summary>
        public System.Drawing.Color BackColor
        {
            // The back color getter also falls back to Black when disconnected, the same fallback
            // the pen and text colors use.
            get
            {
                long lValue = ((long)0);
                System.Drawing.Color PRETURN;
                PRETURN = System.Drawing.Color.Black;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BACK_COLOR, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BACK_COLOR, out lValue);
                    }
                    // FromOle converts the stored 0x00BBGGRR value back into a Color. For example,
                    // 0x00C00000 gives RGB(0, 0, 192).
                    PRETURN = System.Drawing.ColorTranslator.FromOle((Int32)lValue);
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return PRETURN;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return PRETURN;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // The back color is written in the same Win32 packed form used for the pen
                        // and text colors.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BACK_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BACK_COLOR, (Int32)System.Drawing.ColorTranslator.ToWin32(value));
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Back style for Ruler tool.</summary>
        public BackStyle BackStyle
        {
            // The back style travels as a long and is cast straight to the enum.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BACK_STYLE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BACK_STYLE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    // The enum cast has no range check, so an engine value that matches no
                    // BackStyle member still comes back as that raw number.
                    return (BackStyle)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    // When disconnected, the result is whatever BackStyle member has the value 0,
                    // not a named choice.
                    return (BackStyle)0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // The enum goes to the engine as its underlying integer value.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BACK_STYLE, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BACK_STYLE, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Pen style for Ruler tool.</summary>
        public PenStyle PenStyle
        {
            // The pen style is read with the same long-attribute calls, using the PEN_STYLE id.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_STYLE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_STYLE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    // As with BackStyle, any integer the engine returns is cast to PenStyle
                    // without validation.
                    return (PenStyle)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return (PenStyle)0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.PEN_STYLE, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.PEN_STYLE, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Fill style for Ruler tool.</summary>
        public PenFillStyle PenFillStyle
        {
            // The fill style is stored under the FILL_STYLE attribute id, even though the property
            // is named PenFillStyle.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.FILL_STYLE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.FILL_STYLE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    // The cast to PenFillStyle has no range check, and the disconnected path below
                    // returns member value 0.
                    return (PenFillStyle)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return (PenFillStyle)0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.FILL_STYLE, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.FILL_STYLE, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Start point style of the ruler tool.</summary>
        public EndPointStyle BeginPointStyle
        {
            // The begin and end point styles share the EndPointStyle enum but use separate
            // attribute ids, BEGIN_POINT_STYLE and END_POINT_STYLE.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BEGIN_POINT_STYLE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BEGIN_POINT_STYLE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return (EndPointStyle)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    // Unlike the other enum properties, the disconnected fallback here is the
                    // named member Plain rather than a cast of 0.
                    return (EndPointStyle)EndPointStyle.Plain;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.BEGIN_POINT_STYLE, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.BEGIN_POINT_STYLE, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>End point style of the ruler tool.</summary>
        public EndPointStyle EndPointStyle
        {
            // Inside this property, the name EndPointStyle refers to both the property and its
            // enum type. C# resolves EndPointStyle.Plain to the enum member because the property's
            // type has the same name.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.END_POINT_STYLE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.END_POINT_STYLE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return (EndPointStyle)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    // The disconnected fallback here is Plain, matching BeginPointStyle.
                    return (EndPointStyle)EndPointStyle.Plain;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.END_POINT_STYLE, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.END_POINT_STYLE, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>The length of the gauge in the ruler tool.</summary>
        public int GaugeLength
        {
            // The gauge length is read as a long and narrowed to int, in the same way as PenWidth.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_GAUGE_LENGTH, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_GAUGE_LENGTH, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return (Int32)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return 0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // The length is written unchecked, so a zero or negative value reaches the
                        // engine as is.
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_GAUGE_LENGTH, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_GAUGE_LENGTH, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>The unit of measurement to use in the ruler tool.</summary>
        public MeasurementUnit MeasurementUnit
        {
            // The measurement unit is cast from the stored long with no range check. The
            // disconnected path returns member value 0.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_MEASUREMENT_UNIT, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_MEASUREMENT_UNIT, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return (MeasurementUnit)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return (MeasurementUnit)0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_MEASUREMENT_UNIT, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_MEASUREMENT_UNIT, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>The precision to use in the ruler tool.</summary>
        public int Precision
        {
            // Precision is a plain int round-tripped through the long attribute calls. Nothing
            // here limits its range.
            get
            {
                long lValue = ((long)0);
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_PRECISION, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_PRECISION, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return (Int32)lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return 0;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrSetToolAttributeLong(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_PRECISION, (Int32)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttribute(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_PRECISION, (Int32)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Indicates whether or not to display the unit of measurement for the ruler tool.</summary>
        public bool ShowAbbreviation
        {
            // The three Show flags use the bool variants of the native calls, so no integer
            // conversion takes place.
            get
            {
                bool lValue = false;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        // When the layer path is used, the bool is read from the layer's ruler
                        // settings through its own Bool function, separate from the long one.
                        ret = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_ABBREVIATION, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_ABBREVIATION, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    // When disconnected, false is returned if the handler returns.
                    return false;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // The flag is passed as a bool. The (Boolean) cast has no effect, because
                        // value is already bool.
                        ret = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_ABBREVIATION, (Boolean)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_ABBREVIATION, (Boolean)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Indicates whether or not to display the ruler tool gauge.</summary>
        public bool ShowGauge
        {
            // The gauge visibility flag uses the same bool path as ShowAbbreviation, under the
            // RULER_SHOW_GAUGE id.
            get
            {
                bool lValue = false;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_GAUGE, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_GAUGE, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return false;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // Turning the gauge on or off is stored independently of GaugeLength. That
                        // length setting is kept even while the gauge is hidden.
                        ret = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_GAUGE, (Boolean)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_GAUGE, (Boolean)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

        /// <summary>Indicates whether or not to show the ruler tool length.</summary>
        public bool ShowLength
        {
            // The length display flag is read under RULER_SHOW_LENGTH, with the same layer or
            // default branching.
            get
            {
                bool lValue = false;
                int ret = 0;
                if (this.Connected)
                {
                    if (this.LayerBased)
                    {
                        ret = WorkerImports.WrkrGetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_LENGTH, out lValue);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrGetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_LENGTH, out lValue);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                    return lValue;
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                    return false;
                }
            }
            set
            {
                if (this.Connected)
                {
                    int ret;
                    if (this.LayerBased)
                    {
                        // As with the other flags, a write while disconnected reports 3100 and
                        // stores nothing.
                        ret = WorkerImports.WrkrSetToolAttributeBool(this.NotateId, this.LayerId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_LENGTH, (Boolean)value);
                    }
                    else
                    {
                        ret = WorkerImports.WrkrSetToolDefaultAttributeBool(this.NotateId, (int)ToolType.RULER, (int)ToolAttr.RULER_SHOW_LENGTH, (Boolean)value);
                    }
                    if (ret != 0)
                    {
                        ErrorHandler.HandleNotateError(ret);
                    }
                }
                else
                {
                    ErrorHandler.HandleNotateError(3100);
                }
            }
        }

    }
}
