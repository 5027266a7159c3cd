// Stand-in for Aspose.Words.Saving and Aspose.Words.Drawing: the save options and drawing enums that
// the code names. Only the format and the PDF outline level change what is written.
namespace Aspose.Words.Saving
{
    public enum HeaderFooterBookmarksExportMode { None = 0, First = 1, All = 2 }

    public class SaveOptions
    {
        public SaveFormat SaveFormat { get; protected set; }
        public bool MemoryOptimization { get; set; }
        public bool UpdateFields { get; set; } = true;
        public string TempFolder { get; set; }

        public static SaveOptions CreateSaveOptions(SaveFormat saveFormat)
            => saveFormat == SaveFormat.Pdf ? new PdfSaveOptions() : new SaveOptions { SaveFormat = saveFormat };
    }

    public class PdfSaveOptions : SaveOptions
    {
        public PdfSaveOptions() { SaveFormat = SaveFormat.Pdf; }
        public HeaderFooterBookmarksExportMode HeaderFooterBookmarksExportMode { get; set; }
        public bool CreateNoteHyperlinks { get; set; }
        public DownsampleOptions DownsampleOptions { get; } = new DownsampleOptions();
        public OutlineOptions OutlineOptions { get; } = new OutlineOptions();
    }

    public class DownsampleOptions
    {
        public bool DownsampleImages { get; set; } = true;
    }

    /// <summary>With DefaultBookmarksOutlineLevel above 0, each bookmark becomes an outline entry of the PDF.</summary>
    public class OutlineOptions
    {
        public int DefaultBookmarksOutlineLevel { get; set; }
        public int HeadingsOutlineLevels { get; set; }
        public int ExpandedOutlineLevels { get; set; }
    }
}

namespace Aspose.Words.Drawing
{
    public enum RelativeHorizontalPosition { Margin = 0, Page = 1, Column = 2, Character = 3, LeftMargin = 4 }
    public enum RelativeVerticalPosition { Margin = 0, Page = 1, Paragraph = 2, Line = 3, TopMargin = 4 }
    public enum WrapType { None = 0, Inline = 1, TopBottom = 2, Square = 3, Tight = 4, Through = 5 }
}
