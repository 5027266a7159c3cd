// Stand-in for the Scintilla code editor control (ScintillaControl, Scintilla.Configuration, Scintilla.Enums):
// a multi-line TextBox in a fixed-width font. Text, read-only, selection, caret and scroll bars work; the
// editor's other settings are kept as set. A configuration is read as XML and its language name is kept;
// no syntax colouring is drawn.
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;

namespace Scintilla.Enums
{
    /// <summary>
    /// Imitates the editor control on a TextBox: the scroll-bar flags and selection positions are
    /// mapped onto the TextBox's own properties, while the engine settings are plain stored values.
    /// </summary>
    public enum EndOfLine { CrLf = 0, Cr = 1, Lf = 2 }
    public enum WhiteSpace { Invisible = 0, VisibleAlways = 1, VisibleAfterIndent = 2 }
}

namespace Scintilla.Configuration
{
    /// <summary>An editor configuration: the XML document it was read from.</summary>
    public class Scintilla
    {
        public Scintilla(XmlDocument document) { Document = document; }
        public XmlDocument Document { get; }
    }

    public class ConfigurationUtility
    {
        public ConfigurationUtility(Assembly assembly) { Assembly = assembly; }
        public Assembly Assembly { get; }

        /// <summary>Reads the configuration; malformed XML throws an XmlException.</summary>
        public Scintilla LoadConfiguration(Stream stream)
        {
            var doc = new XmlDocument();
            doc.Load(stream);
            return new Scintilla(doc);
        }
    }
}

namespace Scintilla
{
    public class ScintillaControl : TextBox
    {
        private bool _hScroll, _vScroll = true;

        public ScintillaControl()
        {
            Multiline = true;
            WordWrap = false;
            AcceptsTab = true;
            AcceptsReturn = true;
            Font = new System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9f);
            ScrollBars = ScrollBars.Vertical;
        }

        public Configuration.Scintilla Configuration { get; set; }
        public string ConfigurationLanguage { get; set; }

        public bool IsReadOnly { get => ReadOnly; set => ReadOnly = value; }
        public bool IsHScrollBar { get => _hScroll; set { _hScroll = value; UpdateScrollBars(); } }
        public bool IsVScrollBar { get => _vScroll; set { _vScroll = value; UpdateScrollBars(); } }
        private void UpdateScrollBars() => ScrollBars = _hScroll ? (_vScroll ? ScrollBars.Both : ScrollBars.Horizontal) : (_vScroll ? ScrollBars.Vertical : ScrollBars.None);

        /// <summary>
        /// Setting the caret here collapses the selection to that point; Scintilla moves only the
        /// caret and keeps the anchor, selecting the text between them.
        /// </summary>
        public int CurrentPos { get => SelectionStart + SelectionLength; set => Select(Math.Min(Math.Max(0, value), TextLength), 0); }
        public int AnchorPosition { get => SelectionStart; set => SelectionStart = Math.Min(Math.Max(0, value), TextLength); }
        public int SelectionEnd { get => SelectionStart + SelectionLength; set => SelectionLength = Math.Max(0, Math.Min(value, TextLength) - SelectionStart); }
        /// <summary>
        /// Stored only, so typing still inserts, where Scintilla in overtype mode replaces the
        /// character after the caret.
        /// </summary>
        public bool IsOvertype { get; set; }
        public bool IsFocus { get => Focused; set { if (value) Focus(); } }

        // Settings of the editor engine that a TextBox has no use for: kept as set.
        public int AutoCSeparator { get; set; } = 32;
        public int AutoCTypeSeparator { get; set; } = 63;
        public int CaretFore { get; set; }
        public long CaretLineBack { get; set; }
        public int CaretPeriod { get; set; } = 500;
        public int CaretWidth { get; set; } = 1;
        public int CodePage { get; set; }
        public int ControlCharSymbol { get; set; }
        public int CursorType { get; set; } = -1;
        public long DocPointer { get; set; }
        public long EdgeColour { get; set; }
        public int EdgeColumn { get; set; }
        public int EdgeMode { get; set; }
        public int EndAtLastLine { get; set; } = 1;
        public Enums.EndOfLine EndOfLineMode { get; set; }
        public int EOLMode { get; set; }
        public int HighlightGuide { get; set; }
        public int Indent { get; set; }
        public bool IsAutoCGetAutoHide { get; set; } = true;
        public bool IsAutoCGetCancelAtStart { get; set; } = true;
        public bool IsAutoCGetChooseSingle { get; set; }
        public bool IsAutoCGetDropRestOfWord { get; set; }
        public bool IsAutoCGetIgnoreCase { get; set; }
        public bool IsBackSpaceUnIndents { get; set; }
        public bool IsBufferedDraw { get; set; } = true;
        public bool IsCaretLineVisible { get; set; }
        public bool IsIndentationGuides { get; set; }
        public bool IsMouseDownCaptures { get; set; } = true;
        public bool IsTabIndents { get; set; } = true;
        public bool IsTwoPhaseDraw { get; set; } = true;
        public bool IsUndoCollection { get; set; } = true;
        public bool IsUsePalette { get; set; }
        public bool IsUseTabs { get; set; } = true;
        public bool IsViewEOL { get; set; }
        public int LayoutCache { get; set; } = 1;
        public int Lexer { get; set; }
        public int MarginLeft { get; set; }
        public int MarginRight { get; set; }
        public int ModEventMask { get; set; }
        public int MouseDwellTime { get; set; }
        public int PrintColourMode { get; set; }
        public int PrintMagnification { get; set; }
        public int PrintWrapMode { get; set; } = 1;
        public int ScrollWidth { get; set; } = 2000;
        public int SearchFlags { get; set; }
        public int SelectionMode { get; set; }
        public int Status { get; set; }
        public int StyleBits { get; set; } = 5;
        public int TabWidth { get; set; } = 8;
        public int TargetEnd { get; set; }
        public int TargetStart { get; set; }
        public Enums.WhiteSpace ViewWhitespace { get; set; }
        public int ViewWS { get; set; }
        public int WrapMode { get; set; }
        public int WrapStartIndent { get; set; }
        public int WrapVisualFlags { get; set; }
        public int WrapVisualFlagsLocation { get; set; }
        public int XOffset { get; set; }
        public int ZoomLevel { get; set; }
    }
}
