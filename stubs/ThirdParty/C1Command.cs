// Stands in for C1.Win.C1Command (ComponentOne docking tab): C1DockingTab, C1DockingTabPage,
// TabPageCancelEventArgs and the enums frmMain sets. A tab control whose strip can be hidden
// (ShowTabs = False), showing the selected page over its whole area.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Command
{
    public enum TabSizeModeEnum { Default, Fit, FitToWidth }

    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Black, Office2007Silver, Office2010Blue, Office2010Black, Office2010Silver }

    public class TabPageCancelEventArgs : CancelEventArgs
    {
        public TabPageCancelEventArgs(C1DockingTabPage page) { TabPage = page; }
        public C1DockingTabPage TabPage { get; }
    }

    public delegate void TabPageCancelEventHandler(object sender, TabPageCancelEventArgs e);

    public class C1DockingTab : TabControl, ISupportInitialize
    {
        private bool _showTabs = true;

        // Raised when the user closes a page with a tab's close box; the strip here offers none.
        public event TabPageCancelEventHandler TabPageClosing;

        public BorderStyle BorderStyle { get; set; } = BorderStyle.None;
        public TabSizeModeEnum TabSizeMode { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBase { get; set; }

        [DefaultValue(true)]
        public bool ShowTabs
        {
            get => _showTabs;
            set
            {
                _showTabs = value;
                foreach (TabPage p in TabPages) p.Bounds = DisplayRectangle;
                PerformLayout();
                Invalidate();
            }
        }

        public override Rectangle DisplayRectangle => _showTabs ? base.DisplayRectangle : ClientRectangle;

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (!_showTabs)
                foreach (TabPage p in TabPages) p.Bounds = ClientRectangle;
        }

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (!_showTabs && SelectedTab != null) SelectedTab.Bounds = ClientRectangle;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class C1DockingTabPage : TabPage
    {
        public Color TabBackColor { get; set; }
        public Color TabBackColorSelected { get; set; }
    }
}
