// Stand-in for the missing chart core (DravoTec.WinForms): axes, their labels, titles and grid lines, and panes.
// Written from the callers; the scale is a plain linear one over the chart's data.
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;

namespace DravoTec.WinForms
{
    public class Axis
    {
        internal Chart Chart;
        internal bool Vertical;
        double min = double.NaN, max = double.NaN, zoomMin = double.NaN, zoomMax = double.NaN;
        internal double ScaleMin = 0, ScaleMax = 1;     // the scale in use, set by the chart before painting
        internal Rectangle PlotRect;

        internal Axis(Chart chart, bool vertical)
        {
            Chart = chart; Vertical = vertical; AutoScale = true;
            Title = new Title(); LabelsFormat = new LabelsFormat(); Grids = new Grids(); Line = new Line();
            CustomGridLines = new CustomGridLineCollection(); Labels = new AxisLabels(); Visible = true; TextColor = SystemColors.ControlText;
        }

        public bool AutoScale { get; set; }
        public bool ForceZero { get; set; }
        public double Max { get { return double.IsNaN(max) ? ScaleMax : max; } set { max = value; Changed(); } }
        public double Min { get { return double.IsNaN(min) ? ScaleMin : min; } set { min = value; Changed(); } }
        public double Step { get; set; }
        public double MinorStep { get; set; }
        public double ScaleUnit { get; set; } = 1;
        public AxisPosition Position { get; set; }
        public AxisStyles Style { get; set; }
        public Font Font { get; set; }
        public Color TextColor { get; set; }
        public bool Visible { get; set; }
        public Grids Grids { get; private set; }
        public LabelsFormat LabelsFormat { get; private set; }
        public Title Title { get; private set; }
        public Line Line { get; private set; }
        public CustomGridLineCollection CustomGridLines { get; private set; }
        public AxisLabels Labels { get; private set; }
        public Pane Pane { get; internal set; }

        void Changed() { if (Chart != null) Chart.Invalidate(); }
        internal bool HasMin { get { return !double.IsNaN(min); } }
        internal bool HasMax { get { return !double.IsNaN(max); } }

        // Works out the scale from the data range unless Min/Max or a zoom fix it.
        internal void SetScale(double dataMin, double dataMax, bool round = true)
        {
            double lo = HasMin ? min : dataMin, hi = HasMax ? max : dataMax;
            if (ForceZero && !HasMin && lo > 0) lo = 0;
            if (ForceZero && !HasMax && hi < 0) hi = 0;
            if (!double.IsNaN(zoomMin)) { lo = zoomMin; hi = zoomMax; }
            if (double.IsNaN(lo) || double.IsInfinity(lo)) lo = 0;
            if (double.IsNaN(hi) || double.IsInfinity(hi)) hi = lo + 1;
            if (hi <= lo) hi = lo + (lo == 0 ? 1 : Math.Abs(lo) * 0.1);
            if (round && AutoScale && !HasMin && !HasMax && double.IsNaN(zoomMin))
            {
                double step = NiceStep((hi - lo) / 5);
                lo = Math.Floor(lo / step) * step; hi = Math.Ceiling(hi / step) * step;
            }
            ScaleMin = lo; ScaleMax = hi;
        }

        internal double CurrentStep { get { return Step > 0 && (ScaleMax - ScaleMin) / Step <= 100 ? Step : NiceStep((ScaleMax - ScaleMin) / 5); } }
        static double NiceStep(double raw)
        {
            if (raw <= 0 || double.IsNaN(raw) || double.IsInfinity(raw)) return 1;
            double p = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / p;
            return (f <= 1 ? 1 : f <= 2 ? 2 : f <= 5 ? 5 : 10) * p;
        }

        public int ValueToPixel(double value)
        {
            double r = (value - ScaleMin) / (ScaleMax - ScaleMin);
            if (double.IsNaN(r) || double.IsInfinity(r)) r = 0;
            r = Math.Max(-10, Math.Min(10, r));
            return Vertical ? PlotRect.Bottom - (int)Math.Round(r * PlotRect.Height) : PlotRect.Left + (int)Math.Round(r * PlotRect.Width);
        }

        public double PixelToValue(int pixel)
        {
            double r = Vertical ? (PlotRect.Bottom - pixel) / (double)Math.Max(1, PlotRect.Height) : (pixel - PlotRect.Left) / (double)Math.Max(1, PlotRect.Width);
            return ScaleMin + r * (ScaleMax - ScaleMin);
        }

        public void Zoom(double from, double to) { zoomMin = Math.Min(from, to); zoomMax = Math.Max(from, to); Changed(); }
        public void ZoomOff() { zoomMin = zoomMax = double.NaN; Changed(); }
        public void SetScrollView(double from, double to) { Zoom(from, to); }
        public void GetScrollView(out double from, out double to) { from = Min; to = Max; }
        public void AdjustScale() { if (Chart != null) Chart.RecalculateScale(); }

        internal string FormatValue(double v)
        {
            CultureInfo ci = Chart != null ? Chart.Culture : CultureInfo.CurrentCulture;
            int d = LabelsFormat.Decimals;
            switch (LabelsFormat.Format)
            {
                case AxisFormat.Currency: return v.ToString("C" + d, ci);
                case AxisFormat.Percent: return v.ToString("N" + d, ci) + "%";
                case AxisFormat.Percentage: return (v * 100).ToString("N" + d, ci) + "%";
                case AxisFormat.Date: case AxisFormat.Time: case AxisFormat.DateTime:
                    try { return DateTime.FromOADate(v).ToString(LabelsFormat.Format == AxisFormat.Time ? "t" : "d", ci); } catch (ArgumentException) { break; }
            }
            return v.ToString(d > 0 ? "N" + d : "G", ci);
        }
    }

    public class AxisX : Axis { internal AxisX(Chart chart) : base(chart, false) { } }
    public class AxisY : Axis { internal AxisY(Chart chart) : base(chart, true) { } }

    public class LabelsFormat { public int Decimals { get; set; } public AxisFormat Format { get; set; } }
    public class Title { public Font Font { get; set; } public string Text { get; set; } public Color TextColor { get; set; } }
    public class Grids { public Grids() { Major = new GridLine { Visible = true }; } public GridLine Major { get; private set; } }
    public class GridLine { public bool Visible { get; set; } }

    // Labels written by index; a missing index reads as null.
    public class AxisLabels : Internal.ILabelCollection
    {
        readonly ArrayList items = new ArrayList();
        public string this[int index]
        {
            get { return index >= 0 && index < items.Count ? (string)items[index] : null; }
            set { while (items.Count <= index) items.Add(null); items[index] = value; }
        }
        public int Count { get { return items.Count; } }
        public void Clear() { items.Clear(); }
    }

    public class CustomGridLine
    {
        public CustomGridLine() { Color = Color.Black; Width = 1; Style = DashStyle.Solid; Alignment = StringAlignment.Near; }
        public Color Color { get; set; }
        public double Value { get; set; }
        public int Width { get; set; }
        public string Text { get; set; }
        public DashStyle Style { get; set; }
        public StringAlignment Alignment { get; set; }
    }

    public class CustomGridLineCollection : CollectionBase
    {
        public CustomGridLine this[int index] { get { return (CustomGridLine)List[index]; } }
        public int Add(CustomGridLine line) { return List.Add(line); }
    }

    public class Pane
    {
        public Pane() { Proportion = 1; Visible = true; Separation = 4; Title = new Title(); }
        internal Pane(Chart chart) : this() { AxisY = chart.AxisY; }
        public AxisY AxisY { get; set; }
        public Rectangle BoundingRectangle { get; internal set; }
        public double Proportion { get; set; }
        public int Separation { get; set; }
        public Title Title { get; private set; }
        public bool Visible { get; set; }
    }
}
