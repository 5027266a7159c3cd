// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: cell styles and their collection.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>A cell's border: style, colour, width and direction.</summary>
    public class CellBorder
    {
        readonly CellStyle _owner;
        internal CellBorder(CellStyle owner) { _owner = owner; }
        public BorderStyleEnum Style { get { return _owner.Get("Border.Style", BorderStyleEnum.Flat); } set { _owner.Set("Border.Style", value); } }
        public Color Color { get { return _owner.Get("Border.Color", SystemColors.ControlDark); } set { _owner.Set("Border.Color", value); } }
        public int Width { get { return _owner.Get("Border.Width", 1); } set { _owner.Set("Border.Width", value); } }
        public BorderDirEnum Direction { get { return _owner.Get("Border.Direction", BorderDirEnum.Both); } set { _owner.Set("Border.Direction", value); } }
    }

    /// <summary>A named set of display settings. What a style leaves unset it takes from the style it is based on.</summary>
    public class CellStyle
    {
        internal readonly Dictionary<string, object> Values = new Dictionary<string, object>();
        internal CellStyle Parent;
        internal CellStyleCollection Owner;
        internal bool BuiltIn;
        string _name;

        internal CellStyle(string name, CellStyle parent, CellStyleCollection owner) { _name = name; Parent = parent; Owner = owner; }

        public string Name { get { return _name; } set { _name = value; } }

        internal T Get<T>(string key, T fallback)
        {
            for (CellStyle s = this; s != null; s = s.Parent)
                if (s.Values.TryGetValue(key, out object v)) return (T)v;
            if (key == "Font" && Owner != null && Owner.Grid != null) return (T)(object)Owner.Grid.Font;
            return fallback;
        }
        internal bool TryOwn(string key, out object v)
        {
            for (CellStyle s = this; s != null && !s.BuiltIn; s = s.Parent)
                if (s.Values.TryGetValue(key, out v)) return true;
            v = null;
            return false;
        }
        internal void Set(string key, object value)
        {
            if (value == null) Values.Remove(key); else Values[key] = value;
            if (Owner != null && Owner.Grid != null) Owner.Grid.Invalidate();
        }

        public Color BackColor { get { return Get("BackColor", SystemColors.Window); } set { Set("BackColor", value); } }
        public Color ForeColor { get { return Get("ForeColor", SystemColors.WindowText); } set { Set("ForeColor", value); } }
        public Font Font { get { return Get("Font", Control.DefaultFont); } set { Set("Font", value); } }
        public string Format { get { return Get("Format", ""); } set { Set("Format", value); } }
        public string EditMask { get { return Get("EditMask", ""); } set { Set("EditMask", value); } }
        public string ComboList { get { return Get("ComboList", ""); } set { Set("ComboList", value); } }
        public Type DataType { get { return Get<Type>("DataType", null); } set { Set("DataType", value); } }
        public IDictionary DataMap { get { return Get<IDictionary>("DataMap", null); } set { Set("DataMap", value); } }
        public Control Editor { get { return Get<Control>("Editor", null); } set { Set("Editor", value); } }
        public TextAlignEnum TextAlign { get { return Get("TextAlign", TextAlignEnum.GeneralCenter); } set { Set("TextAlign", value); } }
        public ImageAlignEnum ImageAlign { get { return Get("ImageAlign", ImageAlignEnum.LeftCenter); } set { Set("ImageAlign", value); } }
        public TextEffectEnum TextEffect { get { return Get("TextEffect", TextEffectEnum.Flat); } set { Set("TextEffect", value); } }
        public DisplayEnum Display { get { return Get("Display", DisplayEnum.Stack); } set { Set("Display", value); } }
        public bool WordWrap { get { return Get("WordWrap", false); } set { Set("WordWrap", value); } }
        public StringTrimming Trimming { get { return Get("Trimming", StringTrimming.None); } set { Set("Trimming", value); } }
        public int ImageSpacing { get { return Get("ImageSpacing", 2); } set { Set("ImageSpacing", value); } }
        public ImageAlignEnum BackgroundImageLayout { get { return Get("BackgroundImageLayout", ImageAlignEnum.Tile); } set { Set("BackgroundImageLayout", value); } }
        public Image BackgroundImage { get { return Get<Image>("BackgroundImage", null); } set { Set("BackgroundImage", value); } }
        public CellBorder Border { get { return new CellBorder(this); } }

        /// <summary>The style's own settings as "Key:Value;" pairs.</summary>
        public string BuildString()
        {
            var sb = new StringBuilder();
            foreach (var kv in Values)
            {
                object v = kv.Value;
                string text = v is Type ? ((Type)v).FullName
                    : v is Color ? TypeDescriptor.GetConverter(typeof(Color)).ConvertToInvariantString(v)
                    : v is Font ? TypeDescriptor.GetConverter(typeof(Font)).ConvertToInvariantString(v)
                    : Convert.ToString(v, CultureInfo.InvariantCulture);
                if (v is IDictionary || v is Control || v is Image) continue;
                sb.Append(kv.Key).Append(':').Append(text).Append(';');
            }
            return sb.ToString();
        }

        /// <summary>Reads "Key:Value;" pairs as written by BuildString or held in a designer's style string.</summary>
        public void ParseString(string s)
        {
            if (string.IsNullOrEmpty(s)) return;
            foreach (string part in s.Split(';'))
            {
                int i = part.IndexOf(':');
                if (i <= 0) continue;
                string key = part.Substring(0, i).Trim(), val = part.Substring(i + 1).Trim();
                try { SetFromString(key, val); } catch (Exception) { }
            }
        }

        /// <summary>A colour by name, as "r, g, b" or as "r g b".</summary>
        static Color ParseColor(string val)
        {
            string[] rgb = val.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
            if (rgb.Length == 3 && !val.Contains(",")) return Color.FromArgb(int.Parse(rgb[0]), int.Parse(rgb[1]), int.Parse(rgb[2]));
            return (Color)TypeDescriptor.GetConverter(typeof(Color)).ConvertFromInvariantString(val);
        }

        /// <summary>
        /// Only the keys in the cases below are read. Any other key, Margins and ImageSpacing among
        /// them, is skipped without error. The library's style strings, by contrast, also carry
        /// cell margins and apply them.
        /// </summary>
        void SetFromString(string key, string val)
        {
            switch (key)
            {
                case "BackColor": case "ForeColor": case "Border.Color":
                    Values[key] = ParseColor(val); break;
                case "Font":
                    Values[key] = (Font)TypeDescriptor.GetConverter(typeof(Font)).ConvertFromInvariantString(val); break;
                case "DataType":
                    Type t = Type.GetType(val) ?? typeof(string).Assembly.GetType(val);
                    if (t != null) Values[key] = t; break;
                case "TextAlign": case "TextAlignFixed": Values["TextAlign"] = Enum.Parse(typeof(TextAlignEnum), val); break;
                case "ImageAlign": Values[key] = Enum.Parse(typeof(ImageAlignEnum), val); break;
                case "TextEffect": Values[key] = Enum.Parse(typeof(TextEffectEnum), val); break;
                case "Display": Values[key] = Enum.Parse(typeof(DisplayEnum), val); break;
                case "Trimming": Values[key] = Enum.Parse(typeof(StringTrimming), val); break;
                case "WordWrap": Values[key] = bool.Parse(val); break;
                case "Border":
                    // style, width, colour and direction, each known by its form
                    foreach (string part in val.Split(','))
                    {
                        string p = part.Trim();
                        BorderStyleEnum bs; BorderDirEnum bd; int w;
                        if (int.TryParse(p, out w)) Values["Border.Width"] = w;
                        else if (Enum.TryParse(p, out bs)) Values["Border.Style"] = bs;
                        else if (Enum.TryParse(p, out bd)) Values["Border.Direction"] = bd;
                        else try { Values["Border.Color"] = ParseColor(p); } catch (Exception) { }
                    }
                    break;
                case "Format": case "EditMask": case "ComboList": Values[key] = val; break;
            }
        }
    }

    /// <summary>The grid's styles by name: the built-in ones and those the program adds.</summary>
    public class CellStyleCollection
    {
        internal C1FlexGrid Grid;
        readonly List<CellStyle> _list = new List<CellStyle>();

        internal CellStyleCollection(C1FlexGrid grid)
        {
            Grid = grid;
            var normal = AddBuiltIn("Normal", null);
            normal.Values["BackColor"] = SystemColors.Window;
            normal.Values["ForeColor"] = SystemColors.WindowText;
            AddBuiltIn("Alternate", normal);
            var fixedStyle = AddBuiltIn("Fixed", normal);
            fixedStyle.Values["BackColor"] = SystemColors.Control;
            fixedStyle.Values["ForeColor"] = SystemColors.ControlText;
            fixedStyle.Values["Border.Color"] = SystemColors.ControlDark;
            var hl = AddBuiltIn("Highlight", normal);
            hl.Values["BackColor"] = SystemColors.Highlight;
            hl.Values["ForeColor"] = SystemColors.HighlightText;
            AddBuiltIn("Focus", normal);
            AddBuiltIn("Editor", normal);
            AddBuiltIn("Search", hl);
            AddBuiltIn("Frozen", normal);
            AddBuiltIn("NewRow", normal);
            AddBuiltIn("SelectedColumnHeader", fixedStyle);
            AddBuiltIn("SelectedRowHeader", fixedStyle);
            var empty = AddBuiltIn("EmptyArea", normal);
            empty.Values["BackColor"] = SystemColors.AppWorkspace;
            AddBuiltIn("Subtotal0", normal);
            AddBuiltIn("GrandTotal", normal);
        }

        CellStyle AddBuiltIn(string name, CellStyle parent)
        {
            var s = new CellStyle(name, parent, this) { BuiltIn = true };
            _list.Add(s);
            return s;
        }

        public CellStyle this[int index] { get { return _list[index]; } }
        public CellStyle this[string name] { get { return _list.Find(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase)); } }
        public CellStyle this[CellStyleEnum style] { get { return this[style.ToString()]; } }

        public CellStyle Normal { get { return this["Normal"]; } }
        public CellStyle Alternate { get { return this["Alternate"]; } }
        public CellStyle Fixed { get { return this["Fixed"]; } }
        public CellStyle Highlight { get { return this["Highlight"]; } }
        public CellStyle Focus { get { return this["Focus"]; } }
        public CellStyle Editor { get { return this["Editor"]; } }
        public CellStyle EmptyArea { get { return this["EmptyArea"]; } }
        public CellStyle SelectedRowHeader { get { return this["SelectedRowHeader"]; } }

        public CellStyle Add(string name) { return Add(name, (CellStyle)null); }
        public CellStyle Add(string name, string basedOn) { return Add(name, this[basedOn]); }
        public CellStyle Add(string name, CellStyle basedOn)
        {
            var existing = this[name];
            if (existing != null) return existing;
            var s = new CellStyle(name, basedOn ?? Normal, this);
            _list.Add(s);
            return s;
        }

        public bool Contains(string name) { return this[name] != null; }

        /// <summary>"Name{Key:Value;...}" entries, as a designer's StyleInfo holds them.</summary>
        internal void Parse(string info)
        {
            if (string.IsNullOrEmpty(info)) return;
            int pos = 0;
            while (pos < info.Length)
            {
                int open = info.IndexOf('{', pos);
                if (open < 0) break;
                int close = info.IndexOf('}', open);
                if (close < 0) break;
                string name = info.Substring(pos, open - pos).Trim('\t', '\r', '\n', ' ');
                string body = info.Substring(open + 1, close - open - 1);
                pos = close + 1;
                if (name.Length == 0) continue;
                int colon = name.IndexOf(':');
                string baseName = null;
                if (colon > 0) { baseName = name.Substring(colon + 1); name = name.Substring(0, colon); }
                var s = this[name] ?? Add(name, baseName);
                s.ParseString(body);
            }
        }

        internal string Build()
        {
            var sb = new StringBuilder();
            foreach (var s in _list) sb.Append(s.Name).Append('{').Append(s.BuildString()).Append("}\t");
            return sb.ToString();
        }
    }
}
