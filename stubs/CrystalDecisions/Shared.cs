// Stand-in for Crystal Reports: the CrystalDecisions.Shared types that 004_torlerel uses.
namespace CrystalDecisions.Shared
{
    public enum ExportFormatType { PortableDocFormat, ExcelRecord }
    public enum OpenReportMethod { OpenReportByDefault }
    public enum AreaSectionKind { ReportHeader, PageHeader, GroupHeader, Detail, GroupFooter, PageFooter, ReportFooter }
    public enum ReportObjectKind { FieldObject, TextObject, LineObject, SubreportObject }
    public enum Alignment { DefaultAlign, LeftAlign, HorizontalCenterAlign, RightAlign }
    public enum PaperOrientation { Portrait, Landscape }

    /// <summary>Export settings; 004 names the type only (as a ToolboxBitmap anchor).</summary>
    public class ExportOptions { }

    /// <summary>Request of a cached report; 004 names the type only.</summary>
    public class RequestContext { }

    public class ConnectionInfo
    {
        public string ServerName { get; set; } = "";
        public string DatabaseName { get; set; } = "";
        public string UserID { get; set; } = "";
        public string Password { get; set; } = "";
    }

    public class TableLogOnInfo
    {
        public ConnectionInfo ConnectionInfo { get; set; } = new ConnectionInfo();
    }
}
