// Stand-in for System.Windows.Forms.DataVisualization.Charting (Mono's copy is a skeleton that throws):
// the members this program calls, drawn with System.Drawing on screen and by SaveImage.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public enum SeriesChartType { Point, Line, Spline, Column, Pie }
    public enum ChartImageFormat { Bmp }
    public enum Docking { Top, Right, Bottom, Left }
    public enum AxisType { Primary, Secondary }
    public enum LegendStyle { Column, Row, Table }
    public enum ChartDashStyle { Solid, Dash }

    public abstract class ChartNamedElement
    {
        public string Name { get; set; } = "";
    }

    /// <summary>A collection that repaints its chart when it changes and finds items by name.</summary>
    public class ChartElementCollection<T> : Collection<T>
    {
        internal Action Changed = () => { };
        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); Changed(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); Changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); Changed(); }
        protected override void ClearItems() { base.ClearItems(); Changed(); }
    }

    public class ChartNamedElementCollection<T> : ChartElementCollection<T> where T : ChartNamedElement, new()
    {
        /// <summary>
        /// A missing name throws InvalidOperationException from First here, where the real
        /// collection throws ArgumentException.
        /// </summary>
        public T this[string name] => this.First(e => e.Name == name);

        /// <summary>
        /// Duplicate names are accepted here; the real collection throws ArgumentException when an
        /// element's name is already in use.
        /// </summary>
        public virtual T Add(string name)
        {
            var e = new T { Name = name };
            Add(e);
            return e;
        }
    }

    public class TitleCollection : ChartNamedElementCollection<Title>
    {
        /// <summary>Titles.Add takes the text, not a name.</summary>
        public override Title Add(string text)
        {
            var t = new Title(text);
            Add(t);
            return t;
        }
    }

    public class DataPoint
    {
        internal bool? showLabel;

        public DataPoint() { }
        public DataPoint(double xValue, double yValue) { XValue = xValue; YValues[0] = yValue; }

        public double XValue { get; set; }
        public double[] YValues { get; set; } = new double[1];
        public Color Color { get; set; } = Color.Empty;
        public string LegendText { get; set; } = "";
        public bool IsValueShownAsLabel { get => showLabel ?? false; set => showLabel = value; }

        public void SetValueXY(object xValue, params object[] yValue)
        {
            XValue = Convert.ToDouble(xValue);
            YValues = yValue.Select(v => Convert.ToDouble(v)).ToArray();
        }
    }

    public class DataPointCollection : ChartElementCollection<DataPoint>
    {
        public int AddXY(double xValue, double yValue) { Add(new DataPoint(xValue, yValue)); return Count - 1; }

        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint();
            p.SetValueXY(xValue, yValue);
            Add(p);
            return Count - 1;
        }

        public int AddY(double yValue) => AddXY(0.0, yValue);

        public int AddY(params object[] yValue) => AddXY(0.0, yValue);
    }

    public class SmartLabelStyle
    {
        /// <summary>
        /// Stored but never read by the drawing, so overlapping labels are not moved apart as the
        /// real smart labels move them.
        /// </summary>
        public bool Enabled { get; set; } = true;
    }

    public class Series : ChartNamedElement
    {
        public Series() { }
        public Series(string name) { Name = name; }

        public SeriesChartType ChartType { get; set; } = SeriesChartType.Column;
        public Color Color { get; set; } = Color.Empty;
        /// <summary>
        /// Not read by the drawing: every non-pie series is drawn in the first chart area, whatever
        /// area it names.
        /// </summary>
        public string ChartArea { get; set; } = "";
        public string Legend { get; set; } = "";
        public AxisType YAxisType { get; set; }
        public int MarkerSize { get; set; } = 5;
        public string LabelFormat { get; set; } = "";
        public bool IsValueShownAsLabel { get; set; }
        public SmartLabelStyle SmartLabelStyle { get; } = new SmartLabelStyle();
        public DataPointCollection Points { get; } = new DataPointCollection();
    }

    public class Grid
    {
        public bool Enabled { get; set; }
        public double Interval { get; set; }
        public ChartDashStyle LineDashStyle { get; set; }
    }

    public class TickMark : Grid { }

    /// <summary>Minimum, Maximum and Interval are NaN or 0 until set; then they fix the scale.</summary>
    public class Axis
    {
        public string Title { get; set; } = "";
        public double Minimum { get; set; } = double.NaN;
        public double Maximum { get; set; } = double.NaN;
        public double Interval { get; set; }
        public TickMark MajorTickMark { get; } = new TickMark { Enabled = true };
        public TickMark MinorTickMark { get; } = new TickMark();
        public Grid MajorGrid { get; } = new Grid { Enabled = true };
        public Grid MinorGrid { get; } = new Grid();
    }

    public class ChartArea : ChartNamedElement
    {
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
        public Axis AxisY2 { get; } = new Axis();
    }

    public class Legend : ChartNamedElement
    {
        public Docking Docking { get; set; } = Docking.Right;
        public LegendStyle LegendStyle { get; set; } = LegendStyle.Table;
        public bool Enabled { get; set; } = true;
    }

    public class Title : ChartNamedElement
    {
        public Title() { }
        public Title(string text) { Text = text; }

        public string Text { get; set; } = "";
    }

    public class Chart : Control, ISupportInitialize
    {
        private static readonly Color[] Palette = new[] { 0x418CF0, 0xFCB441, 0xE0400A, 0x056492, 0xBFBFBF,
            0x1A3B69, 0xFFE382, 0x129CDD, 0xCA6B4B, 0x005CDB, 0xF3D288, 0x506381 }
            .Select(c => Color.FromArgb(255, Color.FromArgb(c))).ToArray();

        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
            Action repaint = () => Invalidate();
            ChartAreas.Changed = Legends.Changed = Titles.Changed = repaint;
            Series.Changed = () => { foreach (var s in Series) s.Points.Changed = repaint; repaint(); };
        }

        public ChartNamedElementCollection<ChartArea> ChartAreas { get; } = new ChartNamedElementCollection<ChartArea>();
        public ChartNamedElementCollection<Series> Series { get; } = new ChartNamedElementCollection<Series>();
        public ChartNamedElementCollection<Legend> Legends { get; } = new ChartNamedElementCollection<Legend>();
        public TitleCollection Titles { get; } = new TitleCollection();

        public void BeginInit() { }
        public void EndInit() => Invalidate();

        /// <summary>
        /// The format argument is ignored and the image is always written as BMP, whereas the real
        /// SaveImage writes the requested ChartImageFormat.
        /// </summary>
        public void SaveImage(Stream imageStream, ChartImageFormat format)
        {
            using (var bmp = new Bitmap(Math.Max(1, Width), Math.Max(1, Height)))
            {
                using (var g = Graphics.FromImage(bmp)) Draw(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
                bmp.Save(imageStream, ImageFormat.Bmp);
            }
        }

        protected override void OnPaint(PaintEventArgs e) => Draw(e.Graphics, ClientRectangle);

        private Color ColorOf(Series s) => s.Color.IsEmpty ? Palette[Series.IndexOf(s) % Palette.Length] : s.Color;

        private void Draw(Graphics g, Rectangle bounds)
        {
            g.Clear(BackColor);
            g.SmoothingMode = SmoothingMode.AntiAlias;
            var font = Font;
            RectangleF r = Rectangle.Inflate(bounds, -6, -6);
            foreach (var t in Titles)
            {
                var h = g.MeasureString(t.Text, font).Height;
                g.DrawString(t.Text, font, Brushes.Black, new RectangleF(r.X, r.Y, r.Width, h), new StringFormat { Alignment = StringAlignment.Center });
                r.Y += h; r.Height -= h;
            }
            var pies = Series.Where(s => s.ChartType == SeriesChartType.Pie).ToList();
            // Only the first enabled legend is drawn, while the real chart draws every enabled
            // legend.
            var legend = Legends.FirstOrDefault(l => l.Enabled);
            if (legend != null) r = DrawLegend(g, r, legend, pies.Count > 0 ? pies[0] : null);
            // Only the first pie series and only ChartAreas[0] are drawn; the real chart draws
            // every chart area with the series assigned to it.
            if (pies.Count > 0) DrawPie(g, r, pies[0]);
            else if (ChartAreas.Count > 0 && Series.Any(s => s.Points.Count > 0)) DrawArea(g, r, ChartAreas[0]);
        }

        /// <summary>Draws the legend on its docking side and returns what is left for the plot.</summary>
        private RectangleF DrawLegend(Graphics g, RectangleF r, Legend legend, Series pie)
        {
            var items = pie != null
                ? pie.Points.Select((p, i) => (Text: p.LegendText == "" ? p.XValue.ToString() : p.LegendText, Color: p.Color.IsEmpty ? Palette[i % Palette.Length] : p.Color, Line: false))
                : Series.Where(s => s.Legend == "" || s.Legend == legend.Name)
                        .Select(s => (Text: s.Name, Color: ColorOf(s), Line: s.ChartType == SeriesChartType.Line || s.ChartType == SeriesChartType.Spline));
            var list = items.ToList();
            if (list.Count == 0) return r;
            const int sw = 20, gap = 6;
            var sizes = list.Select(i => g.MeasureString(i.Text, Font)).ToList();
            float h = sizes.Max(s => s.Height);
            bool vertical = legend.Docking == Docking.Left || legend.Docking == Docking.Right || legend.LegendStyle == LegendStyle.Column;
            float w = vertical ? sizes.Max(s => s.Width) + sw + gap : sizes.Sum(s => s.Width + sw + 2 * gap);
            float lh = vertical ? h * list.Count : h;
            float x, y;
            switch (legend.Docking)
            {
                case Docking.Right: x = r.Right - w; y = r.Y + (r.Height - lh) / 2; r.Width -= w + gap; break;
                case Docking.Left: x = r.X; y = r.Y + (r.Height - lh) / 2; r.X += w + gap; r.Width -= w + gap; break;
                case Docking.Top: x = r.X + (r.Width - w) / 2; y = r.Y; r.Y += lh + gap; r.Height -= lh + gap; break;
                default: x = r.X + (r.Width - w) / 2; y = r.Bottom - lh; r.Height -= lh + gap; break;
            }
            for (int i = 0; i < list.Count; i++)
            {
                using (var b = new SolidBrush(list[i].Color))
                {
                    if (list[i].Line) g.FillRectangle(b, x, y + h / 2 - 1.5f, sw, 3);
                    else g.FillRectangle(b, x + 4, y + h / 2 - 6, 12, 12);
                }
                g.DrawString(list[i].Text, Font, Brushes.Black, x + sw + 2, y);
                if (vertical) y += h; else x += sizes[i].Width + sw + 2 * gap;
            }
            return r;
        }

        private static string Label(Series s, double v)
        {
            var f = s.LabelFormat.Trim('{', '}');
            return f == "" ? Math.Round(v, 2).ToString() : v.ToString(f);
        }

        private void DrawPie(Graphics g, RectangleF r, Series s)
        {
            double sum = s.Points.Sum(p => Math.Abs(p.YValues[0]));
            if (sum == 0) return;
            float d = Math.Min(r.Width, r.Height) * 0.8f;
            var box = new RectangleF(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d);
            float start = -90;
            for (int i = 0; i < s.Points.Count; i++)
            {
                var p = s.Points[i];
                float sweep = (float)(360 * Math.Abs(p.YValues[0]) / sum);
                using (var b = new SolidBrush(p.Color.IsEmpty ? Palette[i % Palette.Length] : p.Color))
                    g.FillPie(b, box.X, box.Y, box.Width, box.Height, start, sweep);
                if (p.showLabel ?? s.IsValueShownAsLabel)
                {
                    double a = (start + sweep / 2) * Math.PI / 180;
                    var text = Label(s, p.YValues[0]);
                    var size = g.MeasureString(text, Font);
                    g.DrawString(text, Font, Brushes.Black,
                        (float)(box.X + d / 2 + Math.Cos(a) * d * 0.35) - size.Width / 2,
                        (float)(box.Y + d / 2 + Math.Sin(a) * d * 0.35) - size.Height / 2);
                }
                start += sweep;
            }
        }

        /// <summary>The drawn range and label step of an axis: fixed values where set, else rounded to the data.</summary>
        private static (double Min, double Max, double Step) Scale(Axis axis, double lo, double hi, bool fromZero)
        {
            if (fromZero && lo > 0) lo = 0;
            double min = double.IsNaN(axis.Minimum) ? lo : axis.Minimum;
            double max = double.IsNaN(axis.Maximum) ? hi : axis.Maximum;
            if (!(max > min)) max = min + 1;
            double step = axis.Interval > 0 ? axis.Interval : Nice((max - min) / 5);
            if (double.IsNaN(axis.Minimum)) min = Math.Floor(min / step) * step;
            if (double.IsNaN(axis.Maximum)) max = Math.Ceiling(max / step) * step;
            if (!(max > min)) max = min + step;
            return (min, max, step);
        }

        private static double Nice(double raw)
        {
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double f = raw / mag;
            return (f <= 1 ? 1 : f <= 2 ? 2 : f <= 5 ? 5 : 10) * mag;
        }

        private static bool Finite(double v) => !double.IsNaN(v) && !double.IsInfinity(v);

        private static IEnumerable<double> Steps(double min, double max, double step)
        {
            for (int i = 0; i <= 1000 && min + i * step <= max + step * 1e-6; i++) yield return min + i * step;
        }

        private void DrawArea(Graphics g, RectangleF r, ChartArea area)
        {
            var series = Series.Where(s => s.Points.Count > 0).ToList();
            // Points added with AddY have no X value; they stand at 1, 2, 3, ...
            var noX = series.ToDictionary(s => s, s => s.Points.All(p => p.XValue == 0));
            Func<Series, int, double> X = (s, i) => noX[s] ? i + 1 : s.Points[i].XValue;
            // Points with an infinite or NaN value are left out, as empty points.
            Func<Series, int[]> shown = s => Enumerable.Range(0, s.Points.Count).Where(i => Finite(X(s, i)) && Finite(s.Points[i].YValues[0])).ToArray();
            var xs = series.SelectMany(s => shown(s).Select(i => X(s, i))).DefaultIfEmpty(0).ToList();
            Func<AxisType, List<double>> ys = type => series.Where(s => s.YAxisType == type).SelectMany(s => shown(s).Select(i => s.Points[i].YValues[0])).ToList();
            var primary = ys(AxisType.Primary).DefaultIfEmpty(0).ToList();
            var secondary = ys(AxisType.Secondary);
            var columns = series.Where(s => s.ChartType == SeriesChartType.Column).ToList();
            var distinct = xs.Distinct().OrderBy(v => v).ToList();
            double spacing = distinct.Zip(distinct.Skip(1), (a, b) => b - a).DefaultIfEmpty(1).Min();
            // Columns get half a spacing of room on either side so the end bars show whole.
            double pad = columns.Count > 0 ? spacing / 2 : 0;
            var sx = Scale(area.AxisX, xs.Min() - pad, xs.Max() + pad, false);
            var sy = Scale(area.AxisY, primary.Min(), primary.Max(), true);
            var sy2 = secondary.Count > 0 ? Scale(area.AxisY2, secondary.Min(), secondary.Max(), true) : sy;

            Func<double, string> fmt = v => Math.Round(v, 6).ToString("0.###");
            float th = g.MeasureString("0", Font).Height;
            float yl = Steps(sy.Min, sy.Max, sy.Step).Max(v => g.MeasureString(fmt(v), Font).Width);
            float yl2 = secondary.Count > 0 ? Steps(sy2.Min, sy2.Max, sy2.Step).Max(v => g.MeasureString(fmt(v), Font).Width) : 0;
            var plot = RectangleF.FromLTRB(r.X + yl + (area.AxisY.Title != "" ? th : 0) + 8, r.Y + th / 2,
                r.Right - (secondary.Count > 0 ? yl2 + (area.AxisY2.Title != "" ? th : 0) + 8 : 10),
                r.Bottom - th - (area.AxisX.Title != "" ? th : 0) - 6);
            if (plot.Width < 10 || plot.Height < 10) return;

            Func<double, float> px = v => plot.X + (float)((v - sx.Min) / (sx.Max - sx.Min)) * plot.Width;
            Func<(double Min, double Max, double Step), double, float> py = (s, v) => plot.Bottom - (float)((v - s.Min) / (s.Max - s.Min)) * plot.Height;

            // Grid lines and tick labels
            using (var grid = new Pen(Color.Gray) { DashStyle = area.AxisY.MajorGrid.LineDashStyle == ChartDashStyle.Dash ? DashStyle.Dash : DashStyle.Solid })
            using (var xgrid = new Pen(Color.Gray) { DashStyle = area.AxisX.MajorGrid.LineDashStyle == ChartDashStyle.Dash ? DashStyle.Dash : DashStyle.Solid })
            {
                foreach (var v in Steps(sx.Min, sx.Max, area.AxisX.MajorGrid.Interval > 0 ? area.AxisX.MajorGrid.Interval : sx.Step))
                    if (area.AxisX.MajorGrid.Enabled) g.DrawLine(xgrid, px(v), plot.Y, px(v), plot.Bottom);
                foreach (var v in Steps(sy.Min, sy.Max, area.AxisY.MajorGrid.Interval > 0 ? area.AxisY.MajorGrid.Interval : sy.Step))
                    if (area.AxisY.MajorGrid.Enabled) g.DrawLine(grid, plot.X, py(sy, v), plot.Right, py(sy, v));
            }
            g.DrawRectangle(Pens.Black, plot.X, plot.Y, plot.Width, plot.Height);
            var center = new StringFormat { Alignment = StringAlignment.Center };
            var right = new StringFormat { Alignment = StringAlignment.Far };
            DrawTicks(g, area.AxisX, sx, v => new PointF(px(v), plot.Bottom), 0, 1);
            DrawTicks(g, area.AxisY, sy, v => new PointF(plot.X, py(sy, v)), -1, 0);
            foreach (var v in Steps(sx.Min, sx.Max, sx.Step)) g.DrawString(fmt(v), Font, Brushes.Black, px(v), plot.Bottom + 4, center);
            foreach (var v in Steps(sy.Min, sy.Max, sy.Step)) g.DrawString(fmt(v), Font, Brushes.Black, plot.X - 4, py(sy, v) - th / 2, right);
            if (area.AxisX.Title != "") g.DrawString(area.AxisX.Title, Font, Brushes.Black, plot.X + plot.Width / 2, plot.Bottom + th + 4, center);
            DrawVertical(g, area.AxisY.Title, r.X, plot.Y + plot.Height / 2);
            if (secondary.Count > 0)
            {
                DrawTicks(g, area.AxisY2, sy2, v => new PointF(plot.Right, py(sy2, v)), 1, 0);
                foreach (var v in Steps(sy2.Min, sy2.Max, sy2.Step)) g.DrawString(fmt(v), Font, Brushes.Black, plot.Right + 4, py(sy2, v) - th / 2);
                DrawVertical(g, area.AxisY2.Title, r.Right - th, plot.Y + plot.Height / 2);
            }

            // Series
            g.SetClip(RectangleF.Inflate(plot, 1, 1));
            float barWidth = Math.Max(1, (float)(spacing / (sx.Max - sx.Min)) * plot.Width * 0.8f / Math.Max(1, columns.Count));
            foreach (var s in series)
            {
                var scale = s.YAxisType == AxisType.Secondary ? sy2 : sy;
                var idx = shown(s);
                var pts = idx.Select(i => new PointF(px(X(s, i)), py(scale, s.Points[i].YValues[0]))).ToArray();
                var color = ColorOf(s);
                using (var pen = new Pen(color, 2))
                using (var brush = new SolidBrush(color))
                {
                    switch (s.ChartType)
                    {
                        case SeriesChartType.Line: if (pts.Length > 1) g.DrawLines(pen, pts); break;
                        case SeriesChartType.Spline: if (pts.Length > 1) g.DrawCurve(pen, pts, 0.5f); break;
                        case SeriesChartType.Point:
                            foreach (var p in pts) g.FillEllipse(brush, p.X - s.MarkerSize / 2f, p.Y - s.MarkerSize / 2f, s.MarkerSize, s.MarkerSize);
                            break;
                        case SeriesChartType.Column:
                            float offset = (columns.IndexOf(s) - columns.Count / 2f) * barWidth, zero = py(scale, Math.Max(scale.Min, 0));
                            for (int i = 0; i < pts.Length; i++)
                                using (var b = new SolidBrush(s.Points[idx[i]].Color.IsEmpty ? color : s.Points[idx[i]].Color))
                                    g.FillRectangle(b, pts[i].X + offset, Math.Min(pts[i].Y, zero), barWidth, Math.Abs(zero - pts[i].Y));
                            break;
                    }
                }
                for (int i = 0; i < pts.Length; i++)
                    if (s.Points[idx[i]].showLabel ?? s.IsValueShownAsLabel)
                        g.DrawString(Label(s, s.Points[idx[i]].YValues[0]), Font, Brushes.Black, pts[i].X, pts[i].Y - th, center);
            }
            g.ResetClip();
        }

        /// <summary>Major and minor tick marks pointing out of the plot by (dx, dy).</summary>
        private static void DrawTicks(Graphics g, Axis axis, (double Min, double Max, double Step) s, Func<double, PointF> at, int dx, int dy)
        {
            foreach (var (tick, len) in new[] { (axis.MajorTickMark, 5), (axis.MinorTickMark, 3) })
                if (tick.Enabled)
                    foreach (var v in Steps(s.Min, s.Max, tick.Interval > 0 ? tick.Interval : s.Step / (len == 5 ? 1 : 5)))
                    {
                        var p = at(v);
                        g.DrawLine(Pens.Black, p.X, p.Y, p.X + dx * len, p.Y + dy * len);
                    }
        }

        private void DrawVertical(Graphics g, string text, float x, float yCenter)
        {
            if (text == "") return;
            var state = g.Save();
            g.TranslateTransform(x, yCenter);
            g.RotateTransform(-90);
            g.DrawString(text, Font, Brushes.Black, 0, 0, new StringFormat { Alignment = StringAlignment.Center });
            g.Restore(state);
        }
    }
}
