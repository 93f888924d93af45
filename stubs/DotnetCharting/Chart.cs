// Plain stand-in for dotnetCHARTING's Windows Forms chart (dotnetCHARTING.WinForms), which no registry serves.
// Written from the Tordezo caller (011's Chart) only: a control that draws its title and its series plainly -
// bars (or horizontal bars) for column series, lines for line series, one slice per element for pies, a legend -
// from the element values given, and hands that picture out as a bitmap (saved or copied as PNG by the caller).
// The many look settings the caller makes are kept as plain values.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

namespace dotnetCHARTING.WinForms
{
    public enum ChartType { Combo, ComboHorizontal, Pie, Donut, Gauges }
    public enum SeriesType { Column, Cylinder, Line, Marker, Spline }
    public enum ElementValue { XValue }
    public enum BackgroundMode { Color, Gradient }
    public enum ShadingEffectMode { One, Two, Three, Four }
    public enum LabelAlignment { Near, Center, Far }
    public enum PieLabelMode { Outside, Inside, Linear }

    public enum ElementMarkerType { None, Square, Circle, Cross, Triangle }

    public class Background
    {
        public Background() { }
        public Background(Color color) { Color = color; }
        public Color Color { get; set; } = Color.White;
        public BackgroundMode Mode { get; set; }
    }
    public class ElementMarker { public ElementMarkerType Type { get; set; } }
    public class Label
    {
        public Label() { }
        public Label(string text) { Text = text; }
        public string Text { get; set; }
        public Color Color { get; set; } = Color.Black;
        public Font Font { get; set; }
    }
    public class SmartLabel : Label
    {
        public LabelAlignment Alignment { get; set; }
        public PieLabelMode PieLabelMode { get; set; }
        public bool DynamicPosition { get; set; }
        public bool DynamicDisplay { get; set; }
    }
    public class Box { public Label Label { get; set; } = new Label(); public Background Background { get; set; } = new Background(); }

    public class Element
    {
        public Element() { }
        public Element(string name, double yValue) { Name = name; YValue = yValue; }
        public string Name { get; set; }
        public double YValue { get; set; }
        public double XValue { get; set; }
        public bool ShowValue { get; set; } = true;
        public Color Color { get; set; } = Color.Empty;
        public int Transparency { get; set; }
        public bool ForceMarker { get; set; }
        public string ToolTip { get; set; }
        public ElementMarker Marker { get; set; } = new ElementMarker();
        public SmartLabel SmartLabel { get; set; } = new SmartLabel();
        public Hashtable CustomAttributes { get; } = new Hashtable();
    }

    public class ElementCollection : CollectionBase
    {
        public Element this[int index] => (Element)List[index];
        public void Add(Element element) => List.Add(element);
        public void Insert(int index, Element element) => List.Insert(index, element);
    }

    public class LegendEntry { public string Value { get; set; } public bool Visible { get; set; } = true; }

    public class Series
    {
        public string Name { get; set; }
        public SeriesType Type { get; set; }
        public ElementCollection Elements { get; } = new ElementCollection();
        public Element DefaultElement { get; set; } = new Element();
        public Background Background { get; set; } = new Background();
        public LegendEntry LegendEntry { get; set; } = new LegendEntry();

        /// <summary>
        /// Gives each element the default element's custom attributes that it does not set itself, as
        /// the chart does when it draws the series (its color is taken where the series is drawn).
        /// </summary>
        internal void ApplyDefaultElement()
        {
            foreach (Element e in Elements)
                foreach (DictionaryEntry a in DefaultElement.CustomAttributes)
                    if (!e.CustomAttributes.ContainsKey(a.Key)) e.CustomAttributes[a.Key] = a.Value;
        }

        /// <summary>Sorts the elements on their x value (their name where they have none), "ASC" or "DESC".</summary>
        public void Sort(ElementValue by, string order)
        {
            var sorted = Elements.Cast<Element>().OrderBy(e => e.XValue).ThenBy(e => e.Name, StringComparer.Ordinal).ToList();
            if (string.Equals(order, "DESC", StringComparison.OrdinalIgnoreCase)) sorted.Reverse();
            Elements.Clear();
            foreach (var e in sorted) Elements.Add(e);
        }
    }

    public class SeriesCollection : CollectionBase
    {
        public Series this[int index] => (Series)List[index];
        public void Add(Series series) => List.Add(series);
    }

    public class Axis
    {
        public object Minimum { get; set; }
        public object Maximum { get; set; }
        public Background AlternateGridBackground { get; set; } = new Background();
        public AxisTick DefaultTick { get; } = new AxisTick();
        public List<AxisMarker> Markers { get; } = new List<AxisMarker>();
    }

    public class AxisMarker
    {
        /// <summary>A band of the axis, from one value to another, drawn in the background's color.</summary>
        public AxisMarker(string name, Background background, object valueLow, object valueHigh) { Label = new Label(name); Background = background; Value = valueLow; ValueHigh = valueHigh; }
        public Background Background { get; set; }
        public Label Label { get; set; }
        public LegendEntry LegendEntry { get; set; } = new LegendEntry();
        public object Value { get; set; }
        public object ValueHigh { get; set; }
    }

    /// <summary>A text drawn by the element it is attached to.</summary>
    public class Annotation
    {
        public Annotation() { }
        public Annotation(string text) { Label = new Label(text); }
        public Label Label { get; set; } = new Label();
        public bool DynamicSize { get; set; } = true;
        public object DataSource { get; set; }
    }

    public class Shadow { public int Depth { get; set; } }
    public class LegendBox : Box { public bool Visible { get; set; } = true; public Shadow Shadow { get; } = new Shadow(); }
    public class Line { public float Width { get; set; } = 1; public LineCap EndCap { get; set; } }
    public class AxisTick { public Line Line { get; } = new Line(); }

    /// <summary>What is drawn under a point of the chart: an element, or Nothing.</summary>
    public class HitTestInfo { internal HitTestInfo(object o) { Object = o; } public object Object { get; } }

    public class Chart : Control
    {
        readonly List<Tuple<RectangleF, Element, Series>> _drawn = new List<Tuple<RectangleF, Element, Series>>();

        public Chart() { DoubleBuffered = true; BackColor = Color.White; }

        public string Application { get; set; }
        public ChartType Type { get; set; }
        public string Title { get; set; }
        public Box TitleBox { get; set; } = new Box();
        public Label NoDataLabel { get; set; } = new Label("No Data");
        public Background Background { get; set; } = new Background();
        public SeriesCollection SeriesCollection { get; } = new SeriesCollection();
        public Series DefaultSeries { get; set; } = new Series();
        public Axis XAxis { get; set; } = new Axis();
        public Axis YAxis { get; set; } = new Axis();
        public LegendBox LegendBox { get; set; } = new LegendBox();
        public List<Annotation> Annotations { get; } = new List<Annotation>();
        /// <summary>
        /// Use3D, ShadingEffect and ShadingEffectMode are only stored in this stub and Draw never
        /// reads them, so the picture stays flat; dotnetCHARTING renders 3D and shading from them.
        /// </summary>
        public bool Use3D { get; set; }
        public bool ShadingEffect { get; set; }
        public ShadingEffectMode ShadingEffectMode { get; set; }
        public bool ClipGauges { get; set; }

        public void RefreshChart() => Invalidate();

        /// <summary>The picture of the chart at its current size.</summary>
        public Bitmap GetChartBitmap()
        {
            var bitmap = new Bitmap(Math.Max(Width, 100), Math.Max(Height, 100));
            using (var g = Graphics.FromImage(bitmap)) Draw(g, new Rectangle(Point.Empty, bitmap.Size));
            return bitmap;
        }

        /// <summary>The element drawn under the mouse, or under a point of the chart.</summary>
        public HitTestInfo HitTest() { var p = PointToClient(Cursor.Position); return HitTest(p.X, p.Y); }
        public HitTestInfo HitTest(int x, int y) => new HitTestInfo(_drawn.LastOrDefault(d => d.Item1.Contains(x, y))?.Item2);

        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); Draw(e.Graphics, ClientRectangle); }
        protected override void OnResize(EventArgs e) { base.OnResize(e); Invalidate(); }

        static readonly Color[] Palette = { Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Chocolate, Color.CadetBlue, Color.OliveDrab };

        void Draw(Graphics g, Rectangle area)
        {
            _drawn.Clear();
            g.SmoothingMode = SmoothingMode.AntiAlias;
            g.Clear(Background.Color.IsEmpty || Background.Color == Color.Transparent ? Color.White : Background.Color);
            var font = Font;
            int top = area.Top + 4;
            if (!string.IsNullOrEmpty(Title))
            {
                using (var b = new SolidBrush(TitleBox.Label.Color)) g.DrawString(Title, new Font(font, FontStyle.Bold), b, area.Left + 4, top);
                top += font.Height + 6;
            }
            var series = SeriesCollection.Cast<Series>().ToList();
            foreach (var s in series) s.ApplyDefaultElement();
            var plot = Rectangle.FromLTRB(area.Left + 40, top, area.Right - (LegendBox != null && LegendBox.Visible ? 110 : 10), area.Bottom - font.Height - 8);
            if (series.Sum(s => s.Elements.Count) == 0 || plot.Width < 10 || plot.Height < 10)
            {
                using (var b = new SolidBrush(NoDataLabel.Color)) g.DrawString(NoDataLabel.Text ?? "", font, b, area.Left + area.Width / 2 - 30, area.Top + area.Height / 2);
                return;
            }
            if (LegendBox != null && LegendBox.Visible)
                for (int i = 0; i < series.Count; i++)
                {
                    using (var b = new SolidBrush(ColorOf(series[i], null, i))) g.FillRectangle(b, plot.Right + 8, plot.Top + i * (font.Height + 2), 10, 10);
                    g.DrawString(series[i].Name ?? "", font, Brushes.Black, plot.Right + 22, plot.Top + i * (font.Height + 2) - 2);
                }
            // A Gauges chart is drawn here as a pie of series[0]; dotnetCHARTING draws gauges for
            // that type.
            if (Type == ChartType.Pie || Type == ChartType.Donut || Type == ChartType.Gauges) DrawPie(g, plot, series[0], font);
            else DrawCombo(g, plot, series, font);
            foreach (var a in Annotations)
            {
                var at = _drawn.FirstOrDefault(d => d.Item2 == a.DataSource);
                if (at != null) using (var b = new SolidBrush(a.Label.Color)) g.DrawString(a.Label.Text ?? "", font, b, at.Item1.Left, at.Item1.Top - font.Height);
            }
        }

        Color ColorOf(Series s, Element e, int index) =>
            e != null && !e.Color.IsEmpty ? e.Color : !s.DefaultElement.Color.IsEmpty ? s.DefaultElement.Color : Palette[index % Palette.Length];

        void DrawPie(Graphics g, Rectangle plot, Series s, Font font)
        {
            double total = s.Elements.Cast<Element>().Sum(e => Math.Abs(e.YValue));
            int size = Math.Min(plot.Width, plot.Height);
            var box = new Rectangle(plot.Left + (plot.Width - size) / 2, plot.Top + (plot.Height - size) / 2, size, size);
            float start = -90;
            int i = 0;
            foreach (Element e in s.Elements)
            {
                float sweep = total == 0 ? 0 : (float)(360 * Math.Abs(e.YValue) / total);
                using (var b = new SolidBrush(e.Color.IsEmpty ? Palette[i % Palette.Length] : e.Color)) g.FillPie(b, box, start, sweep);
                _drawn.Add(Tuple.Create((RectangleF)box, e, s));
                start += sweep;
                i++;
            }
            if (Type == ChartType.Donut) g.FillEllipse(Brushes.White, Rectangle.Inflate(box, -size / 4, -size / 4));
        }

        void DrawCombo(Graphics g, Rectangle plot, List<Series> series, Font font)
        {
            bool horizontal = Type == ChartType.ComboHorizontal;
            var names = series.SelectMany(s => s.Elements.Cast<Element>().Select(e => e.Name ?? "")).Distinct().ToList();
            double max = Math.Max(0, series.SelectMany(s => s.Elements.Cast<Element>()).Max(e => e.YValue));
            double min = Math.Min(0, series.SelectMany(s => s.Elements.Cast<Element>()).Min(e => e.YValue));
            // Only YAxis.Minimum is read, and only to lower the range; YAxis.Maximum and both
            // XAxis bounds are ignored in this stub, whereas dotnetCHARTING sets the axis range
            // from them.
            if (YAxis.Minimum != null && double.TryParse(Convert.ToString(YAxis.Minimum), out var m)) min = Math.Min(min, m);
            if (max == min) max = min + 1;
            Func<double, float> scale = v => horizontal ? plot.Left + (float)((v - min) / (max - min) * plot.Width) : plot.Bottom - (float)((v - min) / (max - min) * plot.Height);
            // Only YAxis markers are drawn, as bands without their labels; XAxis markers are
            // ignored here, while dotnetCHARTING draws the markers of both axes.
            foreach (var marker in YAxis.Markers)
                if (double.TryParse(Convert.ToString(marker.Value), out var low) && double.TryParse(Convert.ToString(marker.ValueHigh), out var high))
                {
                    float a = scale(Math.Max(min, Math.Min(low, high))), b = scale(Math.Min(max, Math.Max(low, high)));
                    using (var brush = new SolidBrush(Color.FromArgb(60, marker.Background.Color)))
                        g.FillRectangle(brush, horizontal ? RectangleF.FromLTRB(Math.Min(a, b), plot.Top, Math.Max(a, b), plot.Bottom) : RectangleF.FromLTRB(plot.Left, Math.Min(a, b), plot.Right, Math.Max(a, b)));
                }
            g.DrawRectangle(Pens.Gray, plot);
            float slot = (horizontal ? plot.Height : plot.Width) / (float)Math.Max(names.Count, 1);
            var bars = series.Where(s => s.Type == SeriesType.Column || s.Type == SeriesType.Cylinder).ToList();
            for (int n = 0; n < names.Count; n++)
                if (horizontal) g.DrawString(names[n], font, Brushes.Black, 2, plot.Top + n * slot + slot / 2 - font.Height / 2f);
                else g.DrawString(names[n], font, Brushes.Black, plot.Left + n * slot, plot.Bottom + 2);
            // Only the top value of the axis is written, with no ticks or grid; dotnetCHARTING
            // draws a scaled axis with tick labels.
            g.DrawString(max.ToString("G4"), font, Brushes.Black, horizontal ? plot.Right - 30 : 2, horizontal ? plot.Bottom + 2 : plot.Top);
            for (int si = 0; si < series.Count; si++)
            {
                var s = series[si];
                int bi = bars.IndexOf(s);
                PointF? last = null;
                foreach (Element e in s.Elements)
                {
                    int n = names.IndexOf(e.Name ?? "");
                    var color = ColorOf(s, e, si);
                    if (bi >= 0)
                    {
                        float w = slot * 0.8f / bars.Count, offset = n * slot + slot * 0.1f + bi * w;
                        float v0 = scale(0), v1 = scale(e.YValue);
                        var r = horizontal ? RectangleF.FromLTRB(Math.Min(v0, v1), plot.Top + offset, Math.Max(v0, v1), plot.Top + offset + w)
                                           : RectangleF.FromLTRB(plot.Left + offset, Math.Min(v0, v1), plot.Left + offset + w, Math.Max(v0, v1));
                        using (var b = new SolidBrush(color)) g.FillRectangle(b, r);
                        _drawn.Add(Tuple.Create(r, e, s));
                    }
                    else
                    {
                        float c = n * slot + slot / 2;
                        var p = horizontal ? new PointF(scale(e.YValue), plot.Top + c) : new PointF(plot.Left + c, scale(e.YValue));
                        using (var pen = new Pen(color, 2))
                        {
                            // Spline series are joined by straight lines in this stub, where
                            // dotnetCHARTING draws curves.
                            if (last != null && s.Type != SeriesType.Marker) g.DrawLine(pen, last.Value, p);
                            // Element.Marker.Type is never read, so every point is drawn as a
                            // 6-pixel circle, unlike the library, which draws the chosen marker
                            // shape.
                            g.DrawEllipse(pen, p.X - 3, p.Y - 3, 6, 6);
                        }
                        _drawn.Add(Tuple.Create(new RectangleF(p.X - 4, p.Y - 4, 8, 8), e, s));
                        last = p;
                    }
                }
            }
        }
    }
}
