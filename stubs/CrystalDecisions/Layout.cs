// Stand-in for Crystal Reports: the layout model of CrystalDecisions.CrystalReports.Engine (areas, sections,
// report objects), read from the stand-in's own .rpt format, an XML file:
//   <Report Name="..." Orientation="Portrait|Landscape">
//     <Table Name="..."/>                                  (Database.Tables, for reports that log on themselves)
//     <Area Kind="PageFooter">                             (an AreaSectionKind)
//       <Section Name="..." Suppress="false">
//         <TextObject Name="..." Left="0" Top="0" Width="0" Height="0" Font="Arial" FontSize="10" Color="Black"
//                     Alignment="DefaultAlign" Suppress="false" CssClass="">design text</TextObject>
//         <FieldObject .../>  <LineObject .../>  <SubreportObject ... SubreportName="..."/>
//     <Subreport Name="...">(Table, Area elements as in Report)</Subreport>
// Positions and sizes are in twips; attributes left out take the values shown.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public abstract class EngineObjectBase
    {
        public string Name { get; internal set; } = "";
    }

    /// <summary>Items by position or by name (names compare case-insensitively).</summary>
    public class NamedList<T> : IEnumerable<T> where T : EngineObjectBase
    {
        internal readonly List<T> Items = new List<T>();
        private readonly Func<string, T> create;

        internal NamedList(Func<string, T> create = null) { this.create = create; }
        internal NamedList(IEnumerable<T> items) { Items.AddRange(items); }

        public int Count => Items.Count;
        public T this[int index] => Items[index];
        public T this[string name]
        {
            get
            {
                T item = Items.Find(i => string.Equals(i.Name, name, StringComparison.OrdinalIgnoreCase));
                if (item != null) return item;
                if (create == null) throw new ArgumentException("The report has no item named " + name + ".");
                item = create(name);
                Items.Add(item);
                return item;
            }
        }
        public IEnumerator<T> GetEnumerator() => Items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Area : EngineObjectBase
    {
        public AreaSectionKind Kind { get; internal set; }
        public NamedList<Section> Sections { get; } = new NamedList<Section>();
    }

    public class SectionFormat
    {
        public bool EnableSuppress { get; internal set; }
    }

    public class Section : EngineObjectBase
    {
        public SectionFormat SectionFormat { get; } = new SectionFormat();
        public NamedList<ReportObject> ReportObjects { get; } = new NamedList<ReportObject>();
    }

    public class ObjectFormat
    {
        public bool EnableSuppress { get; internal set; }
        public string CssClass { get; internal set; } = "";
        public Alignment HorizontalAlignment { get; internal set; }
    }

    /// <summary>A line or field object; text and subreport objects have their own classes.</summary>
    public class ReportObject : EngineObjectBase
    {
        public ReportObjectKind Kind { get; internal set; }
        public int Left { get; internal set; }
        public int Top { get; internal set; }
        public int Width { get; internal set; }
        public int Height { get; internal set; }
        public ObjectFormat ObjectFormat { get; } = new ObjectFormat();
    }

    /// <summary>
    /// The font a text object is designed with. Not System.Drawing.Font: that one names the face the machine
    /// substitutes (Mono without Arial reports "DejaVu Sans"), while the report carries the face it was designed in.
    /// </summary>
    public class ReportFont
    {
        internal ReportFont(string name, float size) { Name = name; Size = size; }
        public string Name { get; }
        public float Size { get; }
    }

    public class TextObject : ReportObject
    {
        public string Text { get; set; } = "";
        public Color Color { get; internal set; }
        public ReportFont Font { get; internal set; }
    }

    public class SubreportObject : ReportObject
    {
        public string SubreportName { get; internal set; } = "";
    }

    public class ReportDefinition
    {
        internal ReportDefinition(IEnumerable<Area> areas)
        {
            Areas = new NamedList<Area>(areas);
            Sections = new NamedList<Section>(Areas.SelectMany(a => a.Sections));
            ReportObjects = new NamedList<ReportObject>(Sections.SelectMany(s => s.ReportObjects));
        }

        public NamedList<Area> Areas { get; }
        public NamedList<Section> Sections { get; }
        public NamedList<ReportObject> ReportObjects { get; }

        internal static Area ReadArea(XElement e)
        {
            var area = new Area { Kind = Parse<AreaSectionKind>(Attr(e, "Kind", "")) };
            foreach (XElement s in e.Elements("Section"))
            {
                var section = new Section { Name = Attr(s, "Name", "") };
                section.SectionFormat.EnableSuppress = bool.Parse(Attr(s, "Suppress", "false"));
                section.ReportObjects.Items.AddRange(s.Elements().Select(ReadObject));
                area.Sections.Items.Add(section);
            }
            return area;
        }

        private static ReportObject ReadObject(XElement e)
        {
            ReportObjectKind kind = Parse<ReportObjectKind>(e.Name.LocalName);
            ReportObject o;
            if (kind == ReportObjectKind.TextObject)
                o = new TextObject
                {
                    Text = e.Value,
                    Color = Color.FromName(Attr(e, "Color", "Black")),
                    Font = new ReportFont(Attr(e, "Font", "Arial"), float.Parse(Attr(e, "FontSize", "10"), CultureInfo.InvariantCulture))
                };
            else if (kind == ReportObjectKind.SubreportObject)
                o = new SubreportObject { SubreportName = Attr(e, "SubreportName", "") };
            else
                o = new ReportObject();
            o.Kind = kind;
            o.Name = Attr(e, "Name", "");
            o.Left = int.Parse(Attr(e, "Left", "0"), CultureInfo.InvariantCulture);
            o.Top = int.Parse(Attr(e, "Top", "0"), CultureInfo.InvariantCulture);
            o.Width = int.Parse(Attr(e, "Width", "0"), CultureInfo.InvariantCulture);
            o.Height = int.Parse(Attr(e, "Height", "0"), CultureInfo.InvariantCulture);
            o.ObjectFormat.EnableSuppress = bool.Parse(Attr(e, "Suppress", "false"));
            o.ObjectFormat.CssClass = Attr(e, "CssClass", "");
            o.ObjectFormat.HorizontalAlignment = Parse<Alignment>(Attr(e, "Alignment", "DefaultAlign"));
            return o;
        }

        internal static string Attr(XElement e, string name, string otherwise) => (string)e.Attribute(name) ?? otherwise;

        internal static TEnum Parse<TEnum>(string value) where TEnum : struct
        {
            if (Enum.TryParse(value, out TEnum result) && Enum.IsDefined(typeof(TEnum), result)) return result;
            throw new FormatException("Not a " + typeof(TEnum).Name + " in the report file: " + value);
        }
    }
}
