// Stand-in for Crystal Reports: CrystalDecisions.Windows.Forms. The viewer renders nothing of its own: it shows
// the stand-in's text listing of the report it is given, page by page, in a text box on a tab of its PageView,
// under a tool strip with page buttons (the host may add its own buttons to that strip).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public enum ToolPanelViewType { None }

    public class ViewerEventArgs : EventArgs { }

    public class NavigateEventArgs : EventArgs
    {
        public NavigateEventArgs(int newPageNumber) { NewPageNumber = newPageNumber; }
        public int NewPageNumber { get; }
    }

    public class ZoomEventArgs : EventArgs
    {
        public ZoomEventArgs(int newZoomFactor) { NewZoomFactor = newZoomFactor; }
        public int NewZoomFactor { get; }
    }

    /// <summary>The page area: one tab holding the current page.</summary>
    public class PageView : Control
    {
        internal readonly TextBox Page = new TextBox
        {
            Multiline = true, ReadOnly = true, WordWrap = false, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill,
            Font = new Font(FontFamily.GenericMonospace, 9f)
        };

        public PageView()
        {
            var tabs = new TabControl { Dock = DockStyle.Fill };
            tabs.TabPages.Add(new TabPage());
            tabs.TabPages[0].Controls.Add(Page);
            Controls.Add(tabs);
        }
    }

    public class CrystalReportViewer : UserControl
    {
        private readonly ToolStrip toolStrip = new ToolStrip { Dock = DockStyle.Top };
        private readonly PageView pageView = new PageView { Dock = DockStyle.Fill };
        private List<List<string>> pages = new List<List<string>>();
        private object reportSource;
        private bool displayToolbar = true;
        private int page = 1;

        public CrystalReportViewer()
        {
            toolStrip.Items.Add("|<", null, (s, e) => ShowNthPage(1));
            toolStrip.Items.Add("<", null, (s, e) => ShowNthPage(page - 1));
            toolStrip.Items.Add(">", null, (s, e) => ShowNthPage(page + 1));
            toolStrip.Items.Add(">|", null, (s, e) => ShowLastPage());
            Controls.Add(pageView);
            Controls.Add(toolStrip);
        }

#pragma warning disable 67 // raised by a refresh button, which the stand-in does not have
        public event EventHandler<ViewerEventArgs> ReportRefresh;
#pragma warning restore 67
        public event EventHandler<NavigateEventArgs> Navigate;
        public event EventHandler<ZoomEventArgs> ViewZoom;

        public int ActiveViewIndex { get; set; }
        public bool ShowGroupTreeButton { get; set; }
        public bool ShowLogo { get; set; }
        public bool ShowParameterPanelButton { get; set; }
        public ToolPanelViewType ToolPanelView { get; set; }

        public bool DisplayToolbar
        {
            get => displayToolbar;
            set { displayToolbar = value; toolStrip.Visible = value; }
        }

        /// <summary>A ReportDocument; its listing is taken as it stands when it is set.</summary>
        public object ReportSource
        {
            get => reportSource;
            set
            {
                reportSource = value;
                pages = (value as ReportDocument)?.Pages() ?? new List<List<string>>();
                page = 1;
                ShowPage();
            }
        }

        /// <summary>1 is page width, 2 whole page, any other value a percentage.</summary>
        public void Zoom(int zoomFactor)
        {
            pageView.Page.Font = new Font(FontFamily.GenericMonospace, zoomFactor > 2 ? Math.Max(1f, 9f * zoomFactor / 100) : 9f);
            ViewZoom?.Invoke(this, new ZoomEventArgs(zoomFactor));
        }

        public int GetCurrentPageNumber() => page;

        public void ShowLastPage() => ShowNthPage(pages.Count);

        public void ShowNthPage(int pageNumber)
        {
            page = Math.Max(1, Math.Min(pageNumber, pages.Count));
            ShowPage();
            Navigate?.Invoke(this, new NavigateEventArgs(page));
        }

        private void ShowPage()
        {
            pageView.Page.Text = pages.Count == 0 ? "" : string.Join("\r\n", pages[page - 1]);
        }
    }
}
