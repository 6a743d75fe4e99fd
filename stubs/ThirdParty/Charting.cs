// Stands in for System.Windows.Forms.DataVisualization.Charting (Microsoft Chart Controls; Mono's
// build throws NotImplementedException in Chart.BeginInit/EndInit and Points.AddXY): a small chart
// with the members frmPlotDoor and frmPlotPattern call. It draws its areas' axes, its series as
// points (with markers) or lines, its titles and a legend.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point = 0, FastPoint = 1, Bubble = 2, Line = 3, Spline = 4 }

    public enum MarkerStyle { None = 0, Square = 1, Circle = 2, Diamond = 3, Triangle = 4, Cross = 5, Star4 = 6, Star5 = 7, Star6 = 8, Star10 = 9 }

    public class ChartNamedElement
    {
        public string Name { get; set; } = "";
    }

    public class NamedCollection<T> : Collection<T> where T : ChartNamedElement
    {
        internal Action Changed;
        internal T Named(string name) => this.FirstOrDefault(x => x.Name == name);
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Changed?.Invoke(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(); }
        protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(); }
    }

    public class Axis
    {
        // NaN means automatic: the range is taken from the data.
        public double Minimum { get; set; } = double.NaN;
        public double Maximum { get; set; } = double.NaN;
    }

    public class ChartArea : ChartNamedElement
    {
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }

    public class Legend : ChartNamedElement
    {
    }

    public class Title : ChartNamedElement
    {
        public Title() { }
        public Title(string text) { Text = text; }
        public string Text { get; set; } = "";
    }

    public class TitleCollection : NamedCollection<Title>
    {
        public Title Add(string text) { var t = new Title(text); Add(t); return t; }
    }

    public class DataPoint
    {
        public DataPoint(double x, double y) { XValue = x; YValues = new[] { y }; }
        public double XValue { get; set; }
        public double[] YValues { get; set; }
    }

    public class DataPointCollection : Collection<DataPoint>
    {
        public int AddXY(object xValue, object yValue)
        {
            Add(new DataPoint(Convert.ToDouble(xValue), Convert.ToDouble(yValue)));
            return Count - 1;
        }

        public int AddXY(double xValue, double yValue) => AddXY((object)xValue, (object)yValue);
    }

    public class Series : ChartNamedElement
    {
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public SeriesChartType ChartType { get; set; } = SeriesChartType.Point;
        public DataPointCollection Points { get; } = new DataPointCollection();
        public Color Color { get; set; } = Color.Empty;
        public int BorderWidth { get; set; } = 1;
        public MarkerStyle MarkerStyle { get; set; } = MarkerStyle.None;
        public int MarkerSize { get; set; } = 5;
        public Color MarkerColor { get; set; } = Color.Empty;
        public Color MarkerBorderColor { get; set; } = Color.Empty;
        public int MarkerBorderWidth { get; set; } = 1;
    }

    public class Chart : Control, ISupportInitialize
    {
        private static readonly Color[] Palette = { Color.SteelBlue, Color.Orange, Color.ForestGreen, Color.Firebrick, Color.MediumPurple, Color.Sienna, Color.HotPink, Color.Gray };

        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            BackColor = Color.White;
            ChartAreas.Changed = Series.Changed = Legends.Changed = Titles.Changed = Invalidate;
        }

        public NamedCollection<ChartArea> ChartAreas { get; } = new NamedCollection<ChartArea>();
        public NamedCollection<Series> Series { get; } = new NamedCollection<Series>();
        public NamedCollection<Legend> Legends { get; } = new NamedCollection<Legend>();
        public TitleCollection Titles { get; } = new TitleCollection();

        public void BeginInit() { }
        public void EndInit() { Invalidate(); }

        private static void Range(Axis a, System.Collections.Generic.IEnumerable<double> vals, out double min, out double max)
        {
            var list = vals.ToList();
            min = double.IsNaN(a.Minimum) ? (list.Count > 0 ? list.Min() : 0) : a.Minimum;
            max = double.IsNaN(a.Maximum) ? (list.Count > 0 ? list.Max() : 1) : a.Maximum;
            if (max <= min) { max = min + 1; }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(BackColor);
            g.SmoothingMode = SmoothingMode.AntiAlias;
            var area = new RectangleF(0, 0, Width, Height);

            // Titles along the top.
            foreach (var t in Titles)
            {
                var sz = g.MeasureString(t.Text, Font);
                g.DrawString(t.Text, Font, Brushes.Black, (Width - sz.Width) / 2, area.Top);
                area.Y += sz.Height; area.Height -= sz.Height;
            }

            // Legend at the right, listing the series that name one.
            var legendSeries = Series.Where(s => !string.IsNullOrEmpty(s.Legend) && Legends.Named(s.Legend) != null).ToList();
            if (legendSeries.Count > 0)
            {
                float lw = legendSeries.Max(s => g.MeasureString(s.Name, Font).Width) + 24;
                float y = area.Top + 4;
                foreach (var s in legendSeries)
                {
                    using (var b = new SolidBrush(SeriesColor(s))) g.FillRectangle(b, area.Right - lw, y + 3, 10, 10);
                    g.DrawString(s.Name, Font, Brushes.Black, area.Right - lw + 14, y);
                    y += Font.Height + 2;
                }
                area.Width -= lw + 4;
            }

            for (int ai = 0; ai < ChartAreas.Count; ai++)
            {
                var ca = ChartAreas[ai];
                var mine = Series.Where(s => s.ChartArea == ca.Name || (string.IsNullOrEmpty(s.ChartArea) && ai == 0)).ToList();
                Range(ca.AxisX, mine.SelectMany(s => s.Points.Select(p => p.XValue)), out double x0, out double x1);
                Range(ca.AxisY, mine.SelectMany(s => s.Points.Select(p => p.YValues[0])), out double y0, out double y1);
                float h = area.Height / ChartAreas.Count;
                var plot = new RectangleF(area.Left + 50, area.Top + ai * h + 8, area.Width - 60, h - 36);
                if (plot.Width < 2 || plot.Height < 2) continue;
                Func<double, float> px = v => (float)(plot.Left + (v - x0) / (x1 - x0) * plot.Width);
                Func<double, float> py = v => (float)(plot.Bottom - (v - y0) / (y1 - y0) * plot.Height);

                g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height);
                for (int i = 0; i <= 4; i++)
                {
                    double xv = x0 + (x1 - x0) * i / 4, yv = y0 + (y1 - y0) * i / 4;
                    g.DrawLine(Pens.LightGray, px(xv), plot.Top, px(xv), plot.Bottom);
                    g.DrawLine(Pens.LightGray, plot.Left, py(yv), plot.Right, py(yv));
                    g.DrawString(Math.Round(xv, 2).ToString(), Font, Brushes.Black, px(xv) - 10, plot.Bottom + 2);
                    var ys = Math.Round(yv, 2).ToString();
                    g.DrawString(ys, Font, Brushes.Black, plot.Left - g.MeasureString(ys, Font).Width - 2, py(yv) - Font.Height / 2);
                }

                var oldClip = g.Clip;
                g.SetClip(RectangleF.Inflate(plot, 8, 8));
                foreach (var s in mine)
                {
                    var color = SeriesColor(s);
                    var pts = s.Points.Select(p => new PointF(px(p.XValue), py(p.YValues[0]))).ToArray();
                    if (s.ChartType == SeriesChartType.Line || s.ChartType == SeriesChartType.Spline)
                    {
                        // Spline series are joined with straight segments here, while the library
                        // draws a smoothed curve through the points.
                        if (pts.Length > 1) using (var pen = new Pen(color, Math.Max(1, s.BorderWidth))) g.DrawLines(pen, pts);
                    }
                    var style = s.MarkerStyle;
                    // Only Point and FastPoint get a default circle marker, so a Bubble series
                    // with MarkerStyle.None draws nothing. Each DataPoint also holds a single Y
                    // value, so there is no bubble size, unlike the library's bubble charts.
                    if (style == MarkerStyle.None && (s.ChartType == SeriesChartType.Point || s.ChartType == SeriesChartType.FastPoint)) style = MarkerStyle.Circle;
                    if (style != MarkerStyle.None)
                        foreach (var p in pts) DrawMarker(g, p, style, s.MarkerSize, s.MarkerColor.IsEmpty ? color : s.MarkerColor, s.MarkerBorderColor, s.MarkerBorderWidth);
                }
                g.Clip = oldClip;
            }
        }

        private Color SeriesColor(Series s) => !s.Color.IsEmpty ? s.Color : !s.MarkerColor.IsEmpty ? s.MarkerColor : Palette[Math.Max(0, Series.IndexOf(s)) % Palette.Length];

        private static void DrawMarker(Graphics g, PointF p, MarkerStyle style, int size, Color fill, Color border, int borderWidth)
        {
            float r = Math.Max(1, size) / 2f;
            using (var path = new GraphicsPath())
            {
                switch (style)
                {
                    case MarkerStyle.Circle: path.AddEllipse(p.X - r, p.Y - r, 2 * r, 2 * r); break;
                    case MarkerStyle.Triangle: path.AddPolygon(new[] { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y + r), new PointF(p.X - r, p.Y + r) }); break;
                    case MarkerStyle.Diamond: path.AddPolygon(new[] { new PointF(p.X, p.Y - r), new PointF(p.X + r, p.Y), new PointF(p.X, p.Y + r), new PointF(p.X - r, p.Y) }); break;
                    case MarkerStyle.Cross:
                        float t = r / 3;
                        path.AddPolygon(new[] { new PointF(p.X - t, p.Y - r), new PointF(p.X + t, p.Y - r), new PointF(p.X + t, p.Y - t), new PointF(p.X + r, p.Y - t), new PointF(p.X + r, p.Y + t), new PointF(p.X + t, p.Y + t), new PointF(p.X + t, p.Y + r), new PointF(p.X - t, p.Y + r), new PointF(p.X - t, p.Y + t), new PointF(p.X - r, p.Y + t), new PointF(p.X - r, p.Y - t), new PointF(p.X - t, p.Y - t) });
                        break;
                    // Star4, Star5, Star6 and Star10 reach this branch and are drawn as squares,
                    // whereas the library draws them as stars.
                    default: path.AddRectangle(new RectangleF(p.X - r, p.Y - r, 2 * r, 2 * r)); break;
                }
                using (var b = new SolidBrush(fill)) g.FillPath(b, path);
                if (!border.IsEmpty && borderWidth > 0) using (var pen = new Pen(border, borderWidth)) g.DrawPath(pen, path);
            }
        }
    }
}
