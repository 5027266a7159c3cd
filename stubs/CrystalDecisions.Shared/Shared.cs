// Stand-in for CrystalDecisions.Shared: the option types that the report code names.
namespace CrystalDecisions.Shared
{
    /// <summary>Export formats, numbered as the project's IReport.ExportFormatType expects.</summary>
    public enum ExportFormatType
    {
        NoFormat = 0, CrystalReport = 1, RichText = 2, WordForWindows = 3, Excel = 4,
        PortableDocFormat = 5, HTML32 = 6, HTML40 = 7, ExcelRecord = 8
    }

    public enum OpenReportMethod { OpenReportByDefault = 0, OpenReportByTempCopy = 1 }

    /// <summary>Paper sizes by their printer driver numbers; any raw number may be cast to it.</summary>
    public enum PaperSize { DefaultPaperSize = 0, PaperLetter = 1, PaperLegal = 5, PaperA4 = 9 }

    public enum EventLogLevel { LogEngineErrors = 0 }

    public class PrintInformation { }
}
