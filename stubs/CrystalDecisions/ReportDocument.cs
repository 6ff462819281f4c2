// Stand-in for Crystal Reports: CrystalDecisions.CrystalReports.Engine.ReportDocument and what hangs off it.
// It renders nothing. Load reads the stand-in's XML layout (see Layout.cs); SetDataSource, formula fields, the
// record selection formula and log-on details are held; exports write out what the report was given (its name,
// formulas, texts and data) as text, or as a plain PDF listing that text; PrintToPrinter prints nothing.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class FormulaFieldDefinition : EngineObjectBase
    {
        public string Text { get; set; } = "";
    }

    public class DataDefinition
    {
        /// <summary>A formula field is held from the first time its name is used.</summary>
        public NamedList<FormulaFieldDefinition> FormulaFields { get; } =
            new NamedList<FormulaFieldDefinition>(name => new FormulaFieldDefinition { Name = name });
    }

    public class Table : EngineObjectBase
    {
        public string Location { get; set; } = "";
        public TableLogOnInfo LogOnInfo { get; private set; } = new TableLogOnInfo();
        public void ApplyLogOnInfo(TableLogOnInfo logOnInfo) { LogOnInfo = logOnInfo; }
    }

    public class Database
    {
        public NamedList<Table> Tables { get; } = new NamedList<Table>();
    }

    public class PrintOptions
    {
        // Content area of an A4 page with half-inch margins, in twips.
        private const int Narrow = 10466, Long = 15398;
        public PaperOrientation PaperOrientation { get; set; }
        public string PrinterName { get; set; } = "";
        /// <summary>
        /// Fixed A4 figures: PrinterName has no effect on them here, whereas Crystal Reports takes
        /// the content area from the chosen paper and printer.
        /// </summary>
        public int PageContentWidth => PaperOrientation == PaperOrientation.Landscape ? Long : Narrow;
        public int PageContentHeight => PaperOrientation == PaperOrientation.Landscape ? Narrow : Long;
    }

    public class ReportDocument : Component
    {
        private const int LineWidth = 120, PageLines = 80;
        private string name = "";
        private object dataSource;
        private XElement layout;
        private readonly Dictionary<string, ReportDocument> subreports = new Dictionary<string, ReportDocument>(StringComparer.OrdinalIgnoreCase);
        private ReportDefinition reportDefinition;
        private DataDefinition dataDefinition;
        private Database database;

        public bool IsLoaded { get; private set; }
        public PrintOptions PrintOptions { get; } = new PrintOptions();
        public string RecordSelectionFormula { get; set; } = "";
        public ReportDefinition ReportDefinition => Loaded().reportDefinition;
        public DataDefinition DataDefinition => Loaded().dataDefinition;
        public Database Database => Loaded().database;

        public void Load(string filename) => Load(filename, OpenReportMethod.OpenReportByDefault);

        public void Load(string filename, OpenReportMethod openMethod)
        {
            Read(XDocument.Load(filename).Root, Path.GetFileNameWithoutExtension(filename));
        }

        internal void Read(XElement report, string defaultName)
        {
            if (report.Name != "Report" && report.Name != "Subreport")
                throw new FormatException("Not a report layout: <" + report.Name + ">.");
            layout = report;
            name = ReportDefinition.Attr(report, "Name", defaultName);
            PrintOptions.PaperOrientation = ReportDefinition.Parse<PaperOrientation>(ReportDefinition.Attr(report, "Orientation", "Portrait"));
            reportDefinition = new ReportDefinition(report.Elements("Area").Select(ReportDefinition.ReadArea));
            dataDefinition = new DataDefinition();
            database = new Database();
            foreach (XElement t in report.Elements("Table"))
                database.Tables.Items.Add(new Table { Name = ReportDefinition.Attr(t, "Name", ""), Location = ReportDefinition.Attr(t, "Name", "") });
            subreports.Clear();
            dataSource = null;
            IsLoaded = true;
        }

        /// <summary>A ReportClass loads its embedded layout here; a plain document has to be loaded first.</summary>
        internal virtual void LoadDefault()
        {
            throw new InvalidOperationException("No report is loaded.");
        }

        private ReportDocument Loaded()
        {
            if (!IsLoaded) LoadDefault();
            return this;
        }

        public ReportDocument OpenSubreport(string subreportName)
        {
            Loaded();
            if (!subreports.TryGetValue(subreportName, out ReportDocument sub))
            {
                XElement e = layout.Elements("Subreport").FirstOrDefault(s => string.Equals((string)s.Attribute("Name"), subreportName, StringComparison.OrdinalIgnoreCase));
                if (e == null) throw new ArgumentException("The report has no subreport named " + subreportName + ".");
                sub = new ReportDocument();
                sub.Read(e, subreportName);
                subreports.Add(subreportName, sub);
            }
            return sub;
        }

        public void SetDataSource(object dataSet)
        {
            Loaded();
            if (!(dataSet is DataSet) && !(dataSet is DataTable))
                throw new ArgumentException("The data source must be a DataSet or a DataTable.");
            dataSource = dataSet;
        }

        /// <summary>Nothing is cached from the data, so there is nothing to read again.</summary>
        public void Refresh() => Loaded();

        /// <summary>The stand-in has no renderer: it sends nothing to a printer.</summary>
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN) => Loaded();

        public Stream ExportToStream(ExportFormatType formatType) => new MemoryStream(Export(formatType));

        public void ExportToDisk(ExportFormatType formatType, string fileName) => File.WriteAllBytes(fileName, Export(formatType));

        public void Close()
        {
            IsLoaded = false;
            dataSource = null;
            subreports.Clear();
        }

        private byte[] Export(ExportFormatType formatType)
        {
            Loaded();
            if (formatType == ExportFormatType.PortableDocFormat) return Pdf.Write(Pages());
            // An ExcelRecord export is UTF-8 text with a byte-order mark, holding the listing, not
            // an Excel workbook like the one Crystal Reports writes.
            var bytes = new MemoryStream();
            using (var w = new StreamWriter(bytes, new UTF8Encoding(true)))
                w.Write(string.Join("\r\n", Listing()));
            return bytes.ToArray();
        }

        /// <summary>What the report was given, one line per item; table cells are separated by tabs.</summary>
        internal List<string> Listing()
        {
            Loaded();
            var l = new List<string> { "Report: " + name };
            if (RecordSelectionFormula != "") l.Add("Record selection: " + RecordSelectionFormula);
            l.AddRange(dataDefinition.FormulaFields.Select(f => "Formula " + f.Name + ": " + f.Text));
            l.AddRange(reportDefinition.ReportObjects.OfType<TextObject>().Where(t => t.Text != "").Select(t => "Text " + t.Name + ": " + t.Text));
            IEnumerable<DataTable> tables = dataSource is DataSet ds ? ds.Tables.Cast<DataTable>()
                : dataSource is DataTable dt ? new[] { dt } : new DataTable[0];
            foreach (DataTable t in tables)
            {
                l.Add("");
                l.Add("Table " + t.TableName + " (" + t.Rows.Count + " rows)");
                l.Add(string.Join("\t", t.Columns.Cast<DataColumn>().Select(c => c.ColumnName)));
                l.AddRange(t.Rows.Cast<DataRow>().Select(r => string.Join("\t", r.ItemArray.Select(Cell))));
            }
            if (dataSource == null)
                l.AddRange(database.Tables.Select(t => "Table " + t.Name + " at " + t.Location + " on " + t.LogOnInfo.ConnectionInfo.ServerName));
            return string.Join("\n", l).Replace("\r\n", "\n").Split('\n').ToList();
        }

        private static string Cell(object value) => Convert.ToString(value).Replace("\r\n", " ").Replace('\n', ' ').Replace('\t', ' ');

        /// <summary>The listing as pages: cells separated by " | ", long lines wrapped.</summary>
        internal List<List<string>> Pages()
        {
            var lines = new List<string>();
            foreach (string line in Listing().Select(s => s.Replace("\t", " | ")))
                for (int i = 0; i == 0 || i < line.Length; i += LineWidth)
                    lines.Add(line.Substring(i, Math.Min(LineWidth, line.Length - i)));
            var pages = new List<List<string>>();
            for (int i = 0; i < lines.Count; i += PageLines)
                pages.Add(lines.Skip(i).Take(PageLines).ToList());
            return pages;
        }
    }

    /// <summary>A report class generated from a layout; its layout is the embedded resource FullResourceName.</summary>
    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; } = "";
        public virtual bool NewGenerator { get; set; }
        public virtual string FullResourceName { get; set; } = "";

        internal override void LoadDefault()
        {
            using (Stream s = GetType().Assembly.GetManifestResourceStream(FullResourceName))
            {
                if (s == null) throw new FileNotFoundException("The report layout is not embedded.", FullResourceName);
                Read(XDocument.Load(s).Root, Path.GetFileNameWithoutExtension(ResourceName));
            }
        }
    }
}
