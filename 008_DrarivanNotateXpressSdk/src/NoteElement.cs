/*
 * Exposes a text-bearing annotation element and its tool defaults in two forms. NoteTool caches
 * text, font, colors, justification, lock flag and type in fields. While NotateId is zero its
 * properties touch only that cache; otherwise they call the matching WorkerImports get or set with
 * NotateId, LayerId and ElementId, and SetSpecificElement pushes every cached value at once.
 * NoteToolbarDefaults keeps no state: each access needs Connected and uses a layer-level or
 * default call, chosen by LayerBased. Nonzero native results go to ErrorHandler.HandleNotateError,
 * and font handles made with ToHfont are released with DeleteObject.
 */
using System;
using System.Runtime.CompilerServices;
using System.Drawing;

namespace Drarivan.NotateXpressSdk
{
/// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool"]/*' />
public class NoteTool : Element, System.IDisposable
{
    /// <summary>
    /// Cached values used while NotateId is zero and pushed by SetSpecificElement. The text starts
    /// empty, the font is a bold 12-point Arial held and later disposed by this object, and
    /// justification and type start at Left and TypedText.
    /// </summary>
    private string lclText = "";
    private Font lclLogFont = new Font("Arial", 12, FontStyle.Bold);
    private bool lclTextLocked;
    private Color lclTextColor;
    private Color lclBackColor;
    private TextJustification lclTextJustify = TextJustification.Left;
    private WangType lclWangType = WangType.TypedText;


    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.Constructor"]/*' />
    public NoteTool()
    {
        // These defaults, black text on yellow, are what SetSpecificElement sends if no color
        // property was assigned beforehand.
        lclTextColor = Color.Black;
        lclBackColor = Color.Yellow;
    }

    /// <include file='ExtLib.xdc' path='doc/include/Item[@name="ElementSetSpecificBase"]' />
    protected internal override void SetSpecificElement(long internalNotateId)
    {
        // Writes each cached field to the native element named by internalNotateId and ElementId,
        // in the order text, font, lock flag, text color, back color, justification and type. It
        // uses the same attribute codes the properties use (10, 37, 2, 3, 41, 36719). Each result
        // is checked before the next call, so if HandleNotateError throws, the later attributes
        // are not written.
        int result;
        result = WorkerImports.WrkrPrgSetElementAttributeString(internalNotateId, ElementId, 10, lclText);
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
        // ToHfont makes a new GDI font handle from the cached Font. The handle serves only as
        // input to the native call and is released with DeleteObject.
        IntPtr logFontStruct = lclLogFont.ToHfont();
        result = WorkerImports.WrkrElementSetFont(internalNotateId, ElementId, logFontStruct);
        // This runs before the result check, so the handle is deleted even if HandleNotateError
        // throws.
        WorkerImports.DeleteObject(logFontStruct);
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
        result = WorkerImports.WrkrPrgSetElementAttributeBool(internalNotateId, ElementId, 37, lclTextLocked);
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
        // ToWin32 packs a color as red | green<<8 | blue<<16 with alpha dropped, so the default
        // Color.Black goes out as 0.
        result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 2, ColorTranslator.ToWin32(lclTextColor));
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
        // Under the same packing, the default Color.Yellow (255, 255, 0) goes out as 255 | 255<<8
        // = 65535.
        result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 3, ColorTranslator.ToWin32(lclBackColor));
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
        result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 41, (int)lclTextJustify);
        if (result != 0)
            ErrorHandler.HandleNotateError(result);

        // Wang
        result = WorkerImports.WrkrPrgSetElementAttributeLong(internalNotateId, ElementId, 36719, (int)lclWangType);
        if (result != 0)
            ErrorHandler.HandleNotateError(result);
    }

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.Sizeable"]/*' />
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
    public new bool Sizeable
    {
        // The new modifier hides the base Sizeable with a write-only property that always throws,
        // so assigning it through a NoteTool-typed reference fails at run time. A reference typed
        // as the base class still reaches the base member, because new hides rather than
        // overrides.
        set
        {
            throw new System.InvalidOperationException("Sizable is not a valid method on a NoteTool");
        }
    }

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.Text"]/*' />
    public String Text
    {
        get
        {
            int result;
            // While unbound, the getter returns the cached string. Once bound, it reads attribute
            // 10 straight into lclText, so every read also refreshes the cache.
            if (NotateId != 0)
            {
                result = WorkerImports.WrkrGetObjectAttributeString(NotateId, LayerId, ElementId, 10, out lclText);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            return lclText;
        }
        set
        {
            int result;
            // The cache is updated before the native write, so the new text is kept locally even
            // when the write returns a nonzero result.
            lclText = value;
            if (NotateId != 0)
            {
                result = WorkerImports.WrkrSetObjectAttributeString(NotateId, LayerId, ElementId, 10, value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
        }
    } /* NoteTool.Text */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.TextFont"]/*' />
    public Font TextFont
    {
        get
        {
            int result;
            IntPtr logFontStruct;
            if (NotateId != 0)
            {
                // FromHfont builds a new Font, which becomes lclLogFont and is returned, so the
                // caller holds the same object that Dispose later disposes. The handle can be
                // deleted right afterwards because the Font is built from it rather than wrapping
                // it.
                result = WorkerImports.WrkrPrgGetItemFont(NotateId, LayerId, ElementId, out logFontStruct);
                lclLogFont = Font.FromHfont(logFontStruct);

                WorkerImports.DeleteObject(logFontStruct);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            return lclLogFont;
        }
        set
        {
            int result;
            // Null is rejected before anything changes. Otherwise the caller's Font object itself,
            // not a copy, becomes the cached font.
            if (value == null)
                throw new ArgumentNullException("value", "TextFont");

            lclLogFont = value;

            if (NotateId != 0)
            {
                IntPtr logFontStruct;

                logFontStruct = lclLogFont.ToHfont();

                result = WorkerImports.WrkrPrgSetItemFont(NotateId, LayerId, ElementId, logFontStruct);
                WorkerImports.DeleteObject(logFontStruct);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }

        }
    }  /* TextFont */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.TextLocked"]/*' />
    public bool TextLocked
    {
        get
        {
            int result = 0;
            if (NotateId != 0)
            {
                // Reads attribute 37 into lclTextLocked, so every bound read refreshes the cached
                // flag.
                result = WorkerImports.WrkrGetObjectAttributeBool(NotateId, LayerId, ElementId, 37, out lclTextLocked);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            return lclTextLocked;
        }

        set
        {
            int result = 0;
            lclTextLocked = value;
            if (NotateId != 0)
            {
                result = WorkerImports.WrkrSetObjectAttributeBool(NotateId, LayerId, ElementId, 37, value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
        }
    }  /* TextLocked */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.TextColor"]/*' />
    public Color TextColor
    {

        get
        {
            long color = 0;
            int result = 0;

            if (NotateId != 0)
            {
                // The native long is cast to int, keeping the low 32 bits in the default unchecked
                // context, and FromOle then decodes it. For example, 65535 becomes an opaque color
                // with red 255, green 255 and blue 0.
                result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 2, out color);
                lclTextColor = ColorTranslator.FromOle((int)color);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            return lclTextColor;
        }

        set
        {
            int result = 0;
            lclTextColor = value;
            if (NotateId != 0)
            {
                // ToWin32 drops alpha, so a half-transparent red and an opaque red are both sent
                // as 255.
                result = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 2, ColorTranslator.ToWin32(lclTextColor));
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
        }
    }  /* TextColor */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.BackColor"]/*' />
    public Color BackColor
    {

        get
        {
            int result = 0;
            long color = 0;
            if (NotateId != 0)
            {
                // Uses the same decode path as TextColor, with attribute 3.
                result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 3, out color);
                lclBackColor = ColorTranslator.FromOle((int)color);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            return lclBackColor;
        }

        set
        {
            int result = 0;

            lclBackColor = value;

            if (NotateId != 0)
            {
                result = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 3, ColorTranslator.ToWin32(lclBackColor));
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
        }
    }  /* BackColor */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.TextJustification"]/*' />
    public TextJustification TextJustification
    {

        get
        {

            int result = 0;
            // value starts as the cached enum, so while unbound the cast at the end returns
            // lclTextJustify unchanged. When bound, the out argument overwrites it with the native
            // value.
            long value = (int)lclTextJustify;
            if (NotateId != 0)
            {

                value = (int)lclTextJustify;
                result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 41, out value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);

            }
            // The long is narrowed to int and cast to the enum without a range check, so a native
            // value matching no TextJustification member is stored and returned as is.
            lclTextJustify = (TextJustification)(int)value;
            return lclTextJustify;
        }

        set
        {
            int result = 0;
            lclTextJustify = value;
            if (NotateId != 0)
            {
                result = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 41, (int)value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
        }
    }  /* TextJustify */

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteTool.WangType"]/*' />
    public WangType WangType
    {

        get
        {
            // Follows the same pattern as TextJustification with attribute 36719: unbound reads
            // return the cached value, and bound reads replace it with the native one.
            long value = (int)lclWangType;
            int result = 0;

            if (NotateId != 0)
            {
                value = (int)lclWangType;
                result = WorkerImports.WrkrGetObjectAttributeLong(NotateId, LayerId, ElementId, 36719, out value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            lclWangType = (WangType)(int)value;
            return lclWangType;
        }

        set
        {
            int result = 0;

            lclWangType = value;

            if (NotateId != 0)
            {
                result = WorkerImports.WrkrSetObjectAttributeLong(NotateId, LayerId, ElementId, 36719, (int)value);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);

            }
        }
    }  /* WangType */

    /// <summary>
    /// Only the disposing path releases lclLogFont; with disposing false nothing is released.
    /// Because TextFont hands out and accepts the cached Font object itself, disposing the tool
    /// also disposes any Font a caller got from or gave to TextFont.
    /// </summary>
    protected virtual void Dispose(bool disposing)
    {
        if (disposing)
        {
            // When calling Dispose, make sure we dispose off the demanded resources.
            lclLogFont.Dispose();
        }
    }

    /// <summary>
    /// Releases the cached font through Dispose(true). Since Dispose(bool) is virtual, a subclass
    /// override changes what this call releases.
    /// </summary>
    public void Dispose()
    {
        Dispose(true);
        // Take yourself off the Finalization queue 
        // to prevent finalization code for this object
        // from executing a second time.
        System.GC.SuppressFinalize(this);
    }
}

/// <summary>
/// Reads and writes the defaults stored under tool code 4109 rather than any single element.
/// Nothing is cached, so every getter reads the native side and every setter writes straight
/// through. When LayerBased is true the calls take LayerId; otherwise they use the default calls
/// that take only NotateId.
/// </summary>
public class NoteToolbarDefaults : BaseToolbarDefaults
{
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    [System.ComponentModel.Browsable(false)]
    [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
    public new bool Sizeable
    {
        // Same always-throwing, write-only hider as NoteTool.Sizeable.
        set
        {
            throw new System.InvalidOperationException("Sizable is not a valid method on a NoteTool");
        }
    }

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.TextFont"]/*' />
    public Font TextFont
    {

        get
        {
            // lcl, a 9-point bold Arial, is returned only on the disconnected path and only if
            // HandleNotateError(3100) returns instead of throwing.
            Font lcl = new Font("Arial", 9, FontStyle.Bold);
            int result;
            IntPtr logFontStruct;
            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetLayerFont(NotateId, LayerId, 4109, out logFontStruct);
                else
                    result = WorkerImports.WrkrGetDefaultNoteFont(NotateId, out logFontStruct);
                // The result is checked before the handle is turned into a Font.
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);

                // A new Font is built on every read and belongs to the caller; this class keeps no
                // reference to it and never disposes it.
                Font temp = Font.FromHfont(logFontStruct);
                WorkerImports.DeleteObject(logFontStruct);

                return temp;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            return lcl;
        }

        set
        {
            int result;
            // Null is rejected before the Connected check, so a null value throws
            // ArgumentNullException even when disconnected.
            if (value == null)
                throw new ArgumentNullException("value", "TextFont");

            if (Connected)
            {
                if (LayerBased)
                {
                    IntPtr logFontStruct;
                    // Each branch makes its own handle and deletes it right after the native call,
                    // before the shared result check runs.
                    logFontStruct = value.ToHfont();
                    result = WorkerImports.WrkrSetLayerFont(NotateId, LayerId, 4109, logFontStruct);
                    WorkerImports.DeleteObject(logFontStruct);
                }
                else
                {
                    IntPtr logFontStruct;
                    logFontStruct = value.ToHfont();
                    result = WorkerImports.WrkrSetDefaultNoteFont(NotateId, logFontStruct);
                    WorkerImports.DeleteObject(logFontStruct);
                }

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);

        }
    }
    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.TextColor"]/*' />
    public Color TextColor
    {

        get
        {
            long color = 0;
            int result;
            // Black is returned only on the disconnected path. When connected, the decoded native
            // value is returned, even after a nonzero result if HandleNotateError returns
            // normally.
            System.Drawing.Color colorRetval = System.Drawing.Color.Black;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4109, 2, out color);
                else
                    result = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4109, 2, out color);

                // As in NoteTool, the long is cut to int and decoded with FromOle, so for example
                // 255 reads back as opaque red.
                colorRetval = ColorTranslator.FromOle((int)color);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
                return colorRetval;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            return colorRetval;

        }

        set
        {
            int result;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4109, 2, ColorTranslator.ToWin32(value));
                else
                    result = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4109, 2, ColorTranslator.ToWin32(value));

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);
        }
    }

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.BackColor"]/*' />
    public Color BackColor
    {

        get
        {
            long color = 0;
            int result;
            System.Drawing.Color colorRetval = System.Drawing.Color.Black;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4109, 3, out color);
                else
                    result = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4109, 3, out color);

                // Attribute 3 here pairs with NoteTool.BackColor and uses the same FromOle decode.
                colorRetval = ColorTranslator.FromOle((int)color);
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
                return colorRetval;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            return colorRetval;
        }

        set
        {
            int result;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4109, 3, ColorTranslator.ToWin32(value));
                else
                    result = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4109, 3, ColorTranslator.ToWin32(value));
                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);
        }
    }
    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.TextJustification"]/*' />
    public TextJustification TextJustification
    {

        get
        {
            long value = 0;
            int result;
            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4109, 41, out value);
                else
                    result = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4109, 41, out value);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
                // The native long is cast to int and then to the enum without a range check.
                return (TextJustification)(int)value;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            // default(TextJustification) is the enum's zero value, so callers cannot tell this
            // fallback from a native value of 0.
            return default(TextJustification);

        }

        set
        {
            int result;
            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4109, 41, (int)value);
                else
                    result = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4109, 41, (int)value);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);
        }
    }
    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.WangType"]/*' />
    public WangType WangType
    {

        get
        {
            long value = 0;
            int result = 0;
            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetToolAttributeLong(NotateId, LayerId, 4109, 36719, out value);
                else
                    result = WorkerImports.WrkrGetToolDefaultAttribute(NotateId, 4109, 36719, out value);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
                // Same narrowing cast as TextJustification, with attribute 36719 and no range
                // check.
                return (WangType)(int)value;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            return default(WangType);
        }

        set
        {
            int result = 0;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrSetToolAttributeLong(NotateId, LayerId, 4109, 36719, (int)value);
                else
                    result = WorkerImports.WrkrSetToolDefaultAttribute(NotateId, 4109, 36719, (int)value);


                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);

        }
    }

    /// <include file='ExtLib.xdc' path='doc/member[@name="NoteToolbarDefaults.TextLocked"]/*' />
    public bool TextLocked
    {

        get
        {
            int result = 0;
            // The flag uses dedicated Bool entry points rather than the long ones, with attribute
            // 37 as in NoteTool.TextLocked. false is returned on the disconnected path if
            // HandleNotateError returns.
            bool val = false;

            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrGetToolAttributeBool(NotateId, LayerId, 4109, 37, out val);
                else
                    result = WorkerImports.WrkrGetToolDefaultAttributeBool(NotateId, 4109, 37, out val);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
                return val;
            }
            else
                ErrorHandler.HandleNotateError(3100);
            return false;
        }

        set
        {
            int result;
            if (Connected)
            {
                if (LayerBased)
                    result = WorkerImports.WrkrSetToolAttributeBool(NotateId, LayerId, 4109, 37, value);
                else
                    result = WorkerImports.WrkrSetToolDefaultAttributeBool(NotateId, 4109, 37, value);

                if (result != 0)
                    ErrorHandler.HandleNotateError(result);
            }
            else
                ErrorHandler.HandleNotateError(3100);
        }
    }
}

}
