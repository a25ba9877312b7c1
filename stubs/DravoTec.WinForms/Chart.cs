// Stand-in for the missing chart core (DravoTec.WinForms): the Chart control. It keeps what the program gives it
// (data, series, axes, titles, legend, gallery, grid lines, data source) and paints it plainly: titles, legend,
// axes and each series as bars, lines or areas, or the first series as a pie. Written from the callers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using DravoTec.WinForms.Adornments;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
    public enum AttachOperation { PointToPosition = 0, PositionToPoint = 1 }

    public class Chart : Control, IContainerX, IDualData, IAmbient, IAmbientDisplay, ILinkHost, ISupportInitialize
    {
        static readonly Color[] DefaultPalette =
        {
            Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89), Color.FromArgb(128, 100, 162),
            Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117), Color.FromArgb(119, 44, 42),
            Color.FromArgb(95, 117, 48), Color.FromArgb(77, 59, 98), Color.FromArgb(39, 106, 124), Color.FromArgb(182, 87, 8)
        };

        readonly Data data;
        readonly List<IDockableBar> bars = new List<IDockableBar>();
        readonly Hashtable galleryObjects = new Hashtable();
        readonly CommandCollection commands = new CommandCollection();
        readonly AttributesBase globalAttributes = new AttributesBase();
        readonly ScaleInfo scaleInfo = new ScaleInfo();
        object customGallery;
        CultureInfo culture;
        Rectangle plotArea;
        bool dualData;

        public Chart()
        {
            SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
            data = new Data(this);
            AllSeries = new AllSeries();
            Series = new SeriesAttributesCollection { Owner = this };
            Points = new PointAttributesCollection();
            AxisX = new AxisX(this); AxisY = new AxisY(this); AxisY2 = new AxisY(this) { Visible = false };
            Titles = new TitleCollection { Owner = this };
            LegendBox = new LegendBox { Host = this };
            ToolBar = new ToolBar { Host = this, Commands = commands };
            MainPane = new Pane(this); AxisY.Pane = AxisY2.Pane = MainPane;
            Panes = new PaneCollection(); Panes.Add(MainPane);
            Extensions = new ExtensionCollection { Owner = this };
            DataSourceSettings = new DataSourceSettings(this);
            View3D = new View3D(); RandomData = new RandomData(); PlotAreaMargin = new PlotAreaMargin();
            Frame = new Frame(this);
            Palette = "Default";
            BackColor = Color.White;
            Size = new Size(300, 200);
        }

        public event GetTipEventHandler GetTip;
        public event CommandUIEventHandler InternalCommand;
        public event AxisEventHandler UserScroll;

        public Data Data { get { return data; } }
        public SeriesAttributesCollection Series { get; private set; }
        public AllSeries AllSeries { get; private set; }
        public PointAttributesCollection Points { get; private set; }
        public AxisX AxisX { get; private set; }
        public AxisY AxisY { get; private set; }
        public AxisY AxisY2 { get; private set; }
        public TitleCollection Titles { get; private set; }
        public LegendBox LegendBox { get; private set; }
        public ToolBar ToolBar { get; private set; }
        public Pane MainPane { get; private set; }
        public PaneCollection Panes { get; private set; }
        public ExtensionCollection Extensions { get; private set; }
        public DataSourceSettings DataSourceSettings { get; private set; }
        public object DataSource { get { return DataSourceSettings.DataSource; } set { DataSourceSettings.DataSource = value; } }
        public View3D View3D { get; private set; }
        public RandomData RandomData { get; private set; }
        public PlotAreaMargin PlotAreaMargin { get; private set; }
        public Color PlotAreaColor { get; set; }
        public object Background { get; set; }
        public object Border { get; set; }
        public ChartStyles ExtraStyle { get; set; }
        public bool ToolTips { get; set; }
        public string Palette { get; set; }
        public CultureInfo Culture { get { return culture ?? CultureInfo.CurrentCulture; } set { culture = value; Invalidate(); } }
        public Frame Frame { get; private set; }

        public Gallery Gallery { get { return AllSeries.Gallery; } set { AllSeries.Gallery = value; customGallery = null; Invalidate(); } }
        public object GalleryAttributes
        {
            get { return customGallery ?? ((IContainerX)this).GetGalleryObj(AllSeries.Gallery); }
            set { customGallery = value; Invalidate(); }
        }

        public bool ShouldSerializePalette() { return Palette != "Default"; }
        public void UpdateSizeNow() { PerformLayout(); Invalidate(); }
        public void RecalculateScale() { using (Graphics g = CreateGraphics()) DoLayout(g, ClientRectangle); Invalidate(); }

        internal Chart AmbientObject { get { return this; } }
        internal Color PaletteColor(int i) { return DefaultPalette[((i % DefaultPalette.Length) + DefaultPalette.Length) % DefaultPalette.Length]; }
        internal void SyncSeries(int count) { while (Series.Count < count) Series.Add(new SeriesAttributes()); }

        // Reads the data source: every numeric column is a series, the first text or date column labels the points.
        internal void BindData(object source)
        {
            data.Clear();
            IDataProvider p = DataSourceSettings.DetectDataProvider(source, this);
            if (p == null) return;
            if (p is IDataProviderEx && BindMapped(p, (IDataProviderEx)p)) return;
            PropertyDescriptorCollection props = p.GetItemProperties();
            List<PropertyDescriptor> values = new List<PropertyDescriptor>();
            PropertyDescriptor label = null;
            foreach (PropertyDescriptor pd in props)
            {
                Type t = Nullable.GetUnderlyingType(pd.PropertyType) ?? pd.PropertyType;
                TypeCode c = Type.GetTypeCode(t);
                if (c >= TypeCode.SByte && c <= TypeCode.Decimal) values.Add(pd);
                else if (label == null && (c == TypeCode.String || c == TypeCode.DateTime)) label = pd;
            }
            data.Series = values.Count;
            for (int s = 0; s < values.Count; s++) Series[s].BoundText = values[s].DisplayName;
            p.Position = -1;
            int n = 0;
            while (p.MoveNext())
            {
                object row = p.Current;
                for (int s = 0; s < values.Count; s++)
                {
                    object v = values[s].GetValue(row);
                    data.Y[s, n] = v == null || v is DBNull ? Data.Hidden : Convert.ToDouble(v, CultureInfo.InvariantCulture);
                }
                object l = label != null ? label.GetValue(row) : null;
                if (l is DateTime)
                {
                    data.Labels[n] = ((DateTime)l).ToString("d", Culture);
                    for (int s = 0; s < values.Count; s++) data.X[s, n] = ((DateTime)l).ToOADate();
                }
                else if (l != null && !(l is DBNull)) data.Labels[n] = l.ToString();
                n++;
            }
            data.Points = n;
        }

        // A provider that maps the fields itself (a crosstab): each record gives its series, point, value and label or X value.
        bool BindMapped(IDataProvider p, IDataProviderEx ex)
        {
            p.Position = -1;
            FieldMapCollection map = ex.TransformFieldMap(DataSourceSettings.Fields);
            if (map == null) return false;
            PropertyDescriptorCollection props = p.GetItemProperties();
            int series = 0, points = 0;
            while (p.MoveNext())
            {
                object row = p.Current;
                int s = 0, n = 0; object v = null, label = null, x = null;
                foreach (FieldMap f in map)
                {
                    PropertyDescriptor pd = props.Find(f.Name, true);
                    object o = pd != null ? pd.GetValue(row) : null;
                    if (f.Usage == FieldUsage.Series) s = Convert.ToInt32(o);
                    else if (f.Usage == FieldUsage.Point) n = Convert.ToInt32(o);
                    else if (f.Usage == FieldUsage.Value) v = o;
                    else if (f.Usage == FieldUsage.Label) label = o;
                    else if (f.Usage == FieldUsage.XValue) x = o;
                }
                data.Y[s, n] = v == null || v is DBNull ? Data.Hidden : Convert.ToDouble(v, CultureInfo.InvariantCulture);
                if (x is DateTime) data.X[s, n] = ((DateTime)x).ToOADate();
                else if (x != null && !(x is DBNull)) data.X[s, n] = Convert.ToDouble(x, CultureInfo.InvariantCulture);
                if (label is DateTime) data.Labels[n] = ((DateTime)label).ToString("d", Culture);
                else if (label != null && !(label is DBNull)) data.Labels[n] = label.ToString();
                series = Math.Max(series, s + 1); points = Math.Max(points, n + 1);
            }
            data.Series = series; data.Points = points;
            PropertyDescriptorCollection cols = ex.PostColumnItems();
            for (int i = 0; i < cols.Count && i < Series.Count; i++) Series[i].BoundText = cols[i].DisplayName;
            return true;
        }

        #region layout and painting
        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            Rectangle r = ClientRectangle;
            if (r.Width <= 0 || r.Height <= 0) return;
            IAdornment back = Background as IAdornment;
            bool painted = false;
            if (back != null)
                using (GraphicsEx gx = new GraphicsEx(g))
                {
                    AdornmentInfo info = new AdornmentInfo { host = this, clrExternal = Color.Transparent };
                    PaintInfo pi = new PaintInfo { gx = gx, adornment = back, rClient = r };
                    painted = (back.Draw(AdornmentItem.Control, gx, ref r, ref info, ref pi) & 1) != 0;
                    gx.Graphics = null;
                }
            if (!painted) using (Brush b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
            SimpleBorder border = Border as SimpleBorder;
            if (border != null && border.Type != SimpleBorderType.None)
                using (Pen pen = new Pen(border.Color)) g.DrawRectangle(pen, r.X, r.Y, r.Width - 1, r.Height - 1);

            DoLayout(g, r);
            foreach (DockableBar bar in VisibleBars()) if (bar.PaintRectangle.Width > 0 && bar.PaintRectangle.Height > 0) bar.Paint(g);

            // The extensions paint over the client area (annotations take their positions from its origin).
            using (GraphicsEx gx = new GraphicsEx(g))
            {
                foreach (object x in Extensions) { IPaintX px = x as IPaintX; if (px != null) px.PaintBefore(gx, r, false, 0, 0); }
                if (!PlotAreaColor.IsEmpty && PlotAreaColor.A > 0) using (Brush b = new SolidBrush(PlotAreaColor)) g.FillRectangle(b, plotArea);
                Data d = data.Effective;
                if (IsPie(AllSeries.Gallery)) PaintPie(g, d); else PaintXY(g, d);
                foreach (object x in Extensions) { IPaintX px = x as IPaintX; if (px != null) px.PaintAfter(gx, r, false, 0, 0); }
                gx.Graphics = null;
            }
        }

        static bool IsPie(Gallery g) { return g == Gallery.Pie || g == Gallery.Doughnut; }

        IEnumerable<DockableBar> VisibleBars()
        {
            if (ToolBar.Visible) yield return ToolBar;
            foreach (TitleDockable t in Titles) if (t.Visible) yield return t;
            if (LegendBox.Visible) yield return LegendBox;
            foreach (IDockableBar b in bars) { DockableBar d = b as DockableBar; if (d != null && d.Visible) yield return d; }
        }

        // Docks the bars (tool bar and titles on top unless docked elsewhere, the legend on its side) and leaves the plot area.
        void DoLayout(Graphics g, Rectangle r)
        {
            Rectangle rest = Rectangle.Inflate(r, -4, -4);
            foreach (DockableBar bar in VisibleBars())
            {
                DockArea dock = bar is TitleDockable && bar.Dock == DockArea.None ? DockArea.Top : bar.Dock;
                int size = Math.Max(0, bar.Measure(g, rest.Size));
                switch (dock)
                {
                    case DockArea.Left: size = Math.Min(size, rest.Width / 2); bar.PaintRectangle = new Rectangle(rest.Left, rest.Top, size, rest.Height); rest.X += size; rest.Width -= size; break;
                    case DockArea.Right: case DockArea.Far: size = Math.Min(size, rest.Width / 2); bar.PaintRectangle = new Rectangle(rest.Right - size, rest.Top, size, rest.Height); rest.Width -= size; break;
                    case DockArea.Bottom: size = Math.Min(size, rest.Height / 2); bar.PaintRectangle = new Rectangle(rest.Left, rest.Bottom - size, rest.Width, size); rest.Height -= size; break;
                    default: size = Math.Min(size, rest.Height / 2); bar.PaintRectangle = new Rectangle(rest.Left, rest.Top, rest.Width, size); rest.Y += size; rest.Height -= size; break;
                }
            }
            PlotAreaMargin m = PlotAreaMargin;
            rest = Rectangle.FromLTRB(rest.Left + m.Left, rest.Top + m.Top, rest.Right - m.Right, rest.Bottom - m.Bottom);
            if (!IsPie(AllSeries.Gallery)) rest = LayoutAxes(g, rest);
            plotArea = rest.Width > 0 && rest.Height > 0 ? rest : Rectangle.Empty;
            MainPane.BoundingRectangle = plotArea;
            foreach (Axis a in new Axis[] { AxisX, AxisY, AxisY2 }) a.PlotRect = plotArea;
            scaleInfo.m_rcChart = new ChartRect { left = plotArea.Left, top = plotArea.Top, right = plotArea.Right, bottom = plotArea.Bottom };
        }

        bool OnY2(int s) { return s < Series.Count && Series[s].AxisY == AxisY2; }
        bool XYMode(Data d) { return d.X.HasData && d.Labels.Count == 0; }

        // Sets each axis' scale from the data and keeps room for the axis labels and titles.
        Rectangle LayoutAxes(Graphics g, Rectangle r)
        {
            Data d = data.Effective;
            double[] lo = { double.MaxValue, double.MaxValue }, hi = { double.MinValue, double.MinValue };
            double xlo = double.MaxValue, xhi = double.MinValue;
            bool bars = AllSeries.Gallery == Gallery.Bar || AllSeries.Gallery == Gallery.Area;
            for (int s = 0; s < d.Series; s++)
            {
                if (s < Series.Count && !Series[s].Visible) continue;
                int k = OnY2(s) ? 1 : 0;
                for (int p = 0; p < d.Points; p++)
                {
                    double v = d.Y[s, p];
                    if (v == Data.Hidden) continue;
                    lo[k] = Math.Min(lo[k], v); hi[k] = Math.Max(hi[k], v);
                    double x = d.X[s, p];
                    if (x != Data.Hidden) { xlo = Math.Min(xlo, x); xhi = Math.Max(xhi, x); }
                }
                if (s < Series.Count && (Series[s].Gallery == Gallery.Bar || Series[s].Gallery == Gallery.Area)) bars = true;
            }
            for (int k = 0; k < 2; k++)
            {
                if (lo[k] > hi[k]) { lo[k] = 0; hi[k] = 1; }
                if (bars) { lo[k] = Math.Min(lo[k], 0); hi[k] = Math.Max(hi[k], 0); }
            }
            AxisY.SetScale(lo[0], hi[0]);
            AxisY2.SetScale(lo[1], hi[1]);
            if (XYMode(d)) AxisX.SetScale(xlo > xhi ? 0 : xlo, xlo > xhi ? 1 : xhi);
            else AxisX.SetScale(-0.5, Math.Max(1, d.Points) - 0.5, false);

            bool y2 = false;
            for (int s = 0; s < d.Series; s++) if (OnY2(s)) y2 = true;
            Font fy = AxisY.Font ?? Font, fx = AxisX.Font ?? Font;
            int left = AxisWidth(g, AxisY, fy), right = y2 ? AxisWidth(g, AxisY2, AxisY2.Font ?? Font) : 10;
            int bottom = fx.Height + 6 + (string.IsNullOrEmpty(AxisX.Title.Text) ? 0 : (AxisX.Title.Font ?? Font).Height + 2);
            int top = fy.Height / 2 + 2 + (AllSeries.PointLabels.Visible ? (AllSeries.PointLabels.Font ?? Font).Height : 0);
            return Rectangle.FromLTRB(r.Left + left, r.Top + top, r.Right - right, r.Bottom - bottom);
        }

        int AxisWidth(Graphics g, Axis a, Font f)
        {
            int w = 0;
            for (double v = a.ScaleMin, step = a.CurrentStep; v <= a.ScaleMax + step / 1000; v += step)
                w = Math.Max(w, (int)g.MeasureString(a.FormatValue(v), f).Width);
            return w + 8 + (string.IsNullOrEmpty(a.Title.Text) ? 0 : (a.Title.Font ?? Font).Height + 2);
        }

        double XPos(Data d, int s, int p) { return XYMode(d) ? d.X[s, p] : p; }

        void PaintXY(Graphics g, Data d)
        {
            Rectangle pa = plotArea;
            if (pa.IsEmpty) return;
            using (Pen axisPen = new Pen(AxisY.Line.Color))
            using (Pen gridPen = new Pen(Color.FromArgb(220, 220, 220)))
            using (Brush text = new SolidBrush(AxisY.TextColor))
            {
                foreach (AxisY ay in new AxisY[] { AxisY, AxisY2 })
                {
                    bool right = ay == AxisY2;
                    if (right && !ay.Visible) { bool used = false; for (int s = 0; s < d.Series; s++) used |= OnY2(s); if (!used) continue; }
                    Font f = ay.Font ?? Font;
                    for (double v = ay.ScaleMin, step = ay.CurrentStep; v <= ay.ScaleMax + step / 1000; v += step)
                    {
                        int y = ay.ValueToPixel(v);
                        if (!right && ay.Grids.Major.Visible) g.DrawLine(gridPen, pa.Left, y, pa.Right, y);
                        string s = ay.FormatValue(Math.Abs(v) < step / 1e6 ? 0 : v);
                        SizeF sz = g.MeasureString(s, f);
                        g.DrawString(s, f, text, right ? pa.Right + 4 : pa.Left - 4 - sz.Width, y - sz.Height / 2);
                    }
                    if (!string.IsNullOrEmpty(ay.Title.Text))
                    {
                        Font tf = ay.Title.Font ?? Font;
                        GraphicsState st = g.Save();
                        g.TranslateTransform(right ? ClientRectangle.Right - 6 - tf.Height : pa.Left - AxisWidth(g, ay, f) + 2, pa.Top + pa.Height / 2);
                        g.RotateTransform(-90);
                        using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Center }) g.DrawString(ay.Title.Text, tf, text, 0, 0, sf);
                        g.Restore(st);
                    }
                    g.DrawLine(axisPen, right ? pa.Right : pa.Left, pa.Top, right ? pa.Right : pa.Left, pa.Bottom);
                }
                g.DrawLine(axisPen, pa.Left, pa.Bottom, pa.Right, pa.Bottom);
                PaintXLabels(g, d, text);
                PaintGridLines(g, d);
            }
            PaintSeries(g, d);
        }

        void PaintXLabels(Graphics g, Data d, Brush text)
        {
            Rectangle pa = plotArea;
            Font f = AxisX.Font ?? Font;
            int lastRight = int.MinValue;
            if (XYMode(d))
                for (double v = AxisX.ScaleMin, step = AxisX.CurrentStep; v <= AxisX.ScaleMax + step / 1000; v += step)
                {
                    string s = AxisX.FormatValue(v); SizeF sz = g.MeasureString(s, f); int x = AxisX.ValueToPixel(v);
                    if (x - sz.Width / 2 > lastRight) { g.DrawString(s, f, text, x - sz.Width / 2, pa.Bottom + 3); lastRight = x + (int)(sz.Width / 2) + 4; }
                }
            else
                for (int p = 0; p < d.Points; p++)
                {
                    string s = AxisX.Labels[p] ?? d.Labels[p] ?? (p + 1).ToString(Culture);
                    SizeF sz = g.MeasureString(s, f); int x = AxisX.ValueToPixel(p);
                    if (x - sz.Width / 2 > lastRight) { g.DrawString(s, f, text, x - sz.Width / 2, pa.Bottom + 3); lastRight = x + (int)(sz.Width / 2) + 4; }
                }
            if (!string.IsNullOrEmpty(AxisX.Title.Text))
                using (StringFormat sf = new StringFormat { Alignment = StringAlignment.Center })
                    g.DrawString(AxisX.Title.Text, AxisX.Title.Font ?? Font, text, pa.Left + pa.Width / 2, pa.Bottom + f.Height + 5, sf);
        }

        void PaintGridLines(Graphics g, Data d)
        {
            Rectangle pa = plotArea;
            foreach (Axis a in new Axis[] { AxisX, AxisY, AxisY2 })
                foreach (CustomGridLine line in a.CustomGridLines)
                    using (Pen pen = new Pen(line.Color, line.Width) { DashStyle = line.Style })
                    using (Brush b = new SolidBrush(line.Color))
                    {
                        int at = a.ValueToPixel(line.Value);
                        if (a.Vertical ? at < pa.Top || at > pa.Bottom : at < pa.Left || at > pa.Right) continue;
                        if (a.Vertical) g.DrawLine(pen, pa.Left, at, pa.Right, at); else g.DrawLine(pen, at, pa.Top, at, pa.Bottom);
                        if (string.IsNullOrEmpty(line.Text)) continue;
                        SizeF sz = g.MeasureString(line.Text, Font);
                        if (a.Vertical)
                        {
                            float x = line.Alignment == StringAlignment.Far ? pa.Right - sz.Width : line.Alignment == StringAlignment.Center ? pa.Left + (pa.Width - sz.Width) / 2 : pa.Left;
                            g.DrawString(line.Text, Font, b, x, at - sz.Height);
                        }
                        else
                        {
                            float y = line.Alignment == StringAlignment.Far ? pa.Top : line.Alignment == StringAlignment.Center ? pa.Top + (pa.Height - sz.Width) / 2 : pa.Bottom - sz.Width;
                            GraphicsState st = g.Save(); g.TranslateTransform(at + 1, y); g.RotateTransform(90); g.DrawString(line.Text, Font, b, 0, -sz.Height); g.Restore(st);
                        }
                    }
        }

        Color SeriesColor(int s) { return s < Series.Count ? Series[s].Color : PaletteColor(s); }

        void PaintSeries(Graphics g, Data d)
        {
            Rectangle pa = plotArea;
            List<int> barSeries = new List<int>();
            for (int s = 0; s < d.Series; s++) if (SeriesVisible(s) && GalleryOf(s) == Gallery.Bar) barSeries.Add(s);
            float slot = d.Points > 0 ? pa.Width / (float)d.Points : pa.Width;
            float barW = Math.Max(1, slot * 0.8f / Math.Max(1, barSeries.Count));
            List<KeyValuePair<string, PointF>> labels = new List<KeyValuePair<string, PointF>>();
            GraphicsState st = g.Save();
            g.SetClip(Rectangle.Inflate(pa, 1, 1));
            g.SmoothingMode = SmoothingMode.AntiAlias;
            for (int s = 0; s < d.Series; s++)
            {
                if (!SeriesVisible(s)) continue;
                AxisY ay = OnY2(s) ? AxisY2 : AxisY;
                Color c = SeriesColor(s);
                Gallery gal = GalleryOf(s);
                int zero = ay.ValueToPixel(Math.Max(ay.ScaleMin, Math.Min(ay.ScaleMax, 0)));
                List<PointF> pts = new List<PointF>();
                for (int p = 0; p < d.Points; p++)
                {
                    double v = d.Y[s, p];
                    if (v == Data.Hidden || (XYMode(d) && d.X[s, p] == Data.Hidden)) { if (gal != Gallery.Bar) FlushLine(g, pts, c, gal, zero, s); continue; }
                    PointAttributes pattr = Points.Find(s, p);
                    Color pc = pattr != null && pattr.ShouldSerializeColor() ? pattr.Color : c;
                    int y = ay.ValueToPixel(v);
                    if (gal == Gallery.Bar)
                    {
                        float x = AxisX.ValueToPixel(p) - slot * 0.4f + barW * barSeries.IndexOf(s);
                        RectangleF rb = RectangleF.FromLTRB(x, Math.Min(y, zero), x + barW - 1, Math.Max(y, zero));
                        using (Brush b = new SolidBrush(pc)) g.FillRectangle(b, rb);
                        if (View3D.Enabled || AllSeries.BarShape != BarShape.Bar) using (Pen pen = new Pen(ControlPaint.Dark(pc))) g.DrawRectangle(pen, rb.X, rb.Y, rb.Width, rb.Height);
                        labels.Add(new KeyValuePair<string, PointF>(ay.FormatValue(v), new PointF(x + barW / 2, Math.Min(y, zero))));
                    }
                    else
                    {
                        pts.Add(new PointF(AxisX.ValueToPixel(XPos(d, s, p)), y));
                        labels.Add(new KeyValuePair<string, PointF>(ay.FormatValue(v), pts[pts.Count - 1]));
                    }
                }
                FlushLine(g, pts, c, gal, zero, s);
            }
            g.Restore(st);
            if (AllSeries.PointLabels.Visible) foreach (KeyValuePair<string, PointF> l in labels) PointLabel(g, l.Key, l.Value.X, l.Value.Y);
        }

        bool SeriesVisible(int s) { return s >= Series.Count || Series[s].Visible; }
        Gallery GalleryOf(int s) { Gallery gal = s < Series.Count ? Series[s].Gallery : AllSeries.Gallery; return IsPie(gal) ? Gallery.Bar : gal; }

        void FlushLine(Graphics g, List<PointF> pts, Color c, Gallery gal, int zero, int s)
        {
            if (pts.Count == 0) return;
            if (gal == Gallery.Area && pts.Count > 1)
            {
                List<PointF> poly = new List<PointF>(pts);
                poly.Add(new PointF(pts[pts.Count - 1].X, zero)); poly.Add(new PointF(pts[0].X, zero));
                using (Brush b = new SolidBrush(Color.FromArgb(180, c))) g.FillPolygon(b, poly.ToArray());
            }
            float width = s < Series.Count ? Math.Max(1f, (float)Series[s].Line.Width) : 1;
            using (Pen pen = new Pen(c, width * 2) { DashStyle = s < Series.Count ? Series[s].Line.Style : DashStyle.Solid })
                if (pts.Count > 1) g.DrawLines(pen, pts.ToArray());
            MarkerShape shape = s < Series.Count ? Series[s].MarkerShape : AllSeries.MarkerShape;
            if (shape != MarkerShape.None || pts.Count == 1)
                using (Brush b = new SolidBrush(c))
                    foreach (PointF p in pts) g.FillRectangle(b, p.X - 3, p.Y - 3, 6, 6);
            pts.Clear();
        }

        void PointLabel(Graphics g, string s, float x, float y)
        {
            PointLabels pl = AllSeries.PointLabels;
            Font f = pl.Font ?? Font;
            SizeF sz = g.MeasureString(s, f);
            RectangleF r = new RectangleF(x - sz.Width / 2, y - sz.Height - 2, sz.Width, sz.Height);
            if (pl.BackColor.A > 0) using (Brush b = new SolidBrush(pl.BackColor)) g.FillRectangle(b, r);
            if (pl.BorderColor.A > 0) using (Pen p = new Pen(pl.BorderColor)) g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            using (Brush b = new SolidBrush(ForeColor)) g.DrawString(s, f, b, r.Location);
        }

        Color PointColor(int p)
        {
            PointAttributes a = Points.Find(0, p);
            return a != null && a.ShouldSerializeColor() ? a.Color : PaletteColor(p);
        }

        // The first series as slices of a pie (a ring for Doughnut), labelled with each slice's share.
        void PaintPie(Graphics g, Data d)
        {
            Rectangle pa = plotArea;
            if (pa.IsEmpty || d.Series == 0) return;
            Galleries.Pie pie = galleryObjects[Gallery.Pie] as Galleries.Pie ?? new Galleries.Pie();
            double total = 0;
            for (int p = 0; p < d.Points; p++) { double v = d.Y[0, p]; if (v != Data.Hidden && v > 0) total += v; }
            if (total <= 0) return;
            int size = Math.Min(pa.Width, pa.Height) - 20 - (AllSeries.PointLabels.Visible && !pie.LabelsInside ? 2 * (Font.Height + 10) : 0);
            if (size <= 10) return;
            Rectangle pr = new Rectangle(pa.Left + (pa.Width - size) / 2, pa.Top + (pa.Height - size) / 2, size, size);
            g.SmoothingMode = SmoothingMode.AntiAlias;
            float start = -90;
            using (Brush text = new SolidBrush(ForeColor))
                for (int p = 0; p < d.Points; p++)
                {
                    double v = d.Y[0, p];
                    if (v == Data.Hidden || v <= 0) continue;
                    float sweep = (float)(v / total * 360);
                    double mid = (start + sweep / 2) * Math.PI / 180;
                    Rectangle sr = pr;
                    if (pie.ExplodingMode == Galleries.ExplodingMode.AllSlices || (pie.ExplodingMode == Galleries.ExplodingMode.First && p == 0))
                        sr.Offset((int)(Math.Cos(mid) * size / 20), (int)(Math.Sin(mid) * size / 20));
                    if (pie.Shadows) using (Brush sh = new SolidBrush(Color.FromArgb(60, Color.Black))) { Rectangle s2 = sr; s2.Offset(3, 3); g.FillPie(sh, s2, start, sweep); }
                    using (Brush b = new SolidBrush(PointColor(p))) g.FillPie(b, sr, start, sweep);
                    if (AllSeries.PointLabels.Visible)
                    {
                        string s = (v / total).ToString("P" + AxisY.LabelsFormat.Decimals, Culture);
                        double rad = pie.LabelsInside ? size * 0.33 : size * 0.5 + 8;
                        SizeF sz = g.MeasureString(s, AllSeries.PointLabels.Font ?? Font);
                        float cx = sr.Left + sr.Width / 2f + (float)(Math.Cos(mid) * rad), cy = sr.Top + sr.Height / 2f + (float)(Math.Sin(mid) * rad);
                        g.DrawString(s, AllSeries.PointLabels.Font ?? Font, text, cx - (Math.Cos(mid) < 0 && !pie.LabelsInside ? sz.Width : pie.LabelsInside ? sz.Width / 2 : 0), cy - sz.Height / 2);
                    }
                    start += sweep;
                }
            if (AllSeries.Gallery == Gallery.Doughnut)
            {
                int hole = size * (100 - Math.Max(10, Math.Min(90, pie.DoughnutThickness))) / 100;
                Rectangle hr = new Rectangle(pr.Left + (size - hole) / 2, pr.Top + (size - hole) / 2, hole, hole);
                using (Brush b = new SolidBrush(!PlotAreaColor.IsEmpty && PlotAreaColor.A > 0 ? PlotAreaColor : BackColor)) g.FillEllipse(b, hr);
            }
        }

        // Legend items: the points of a pie that hold a value, otherwise the series.
        List<KeyValuePair<string, Color>> LegendItems()
        {
            List<KeyValuePair<string, Color>> items = new List<KeyValuePair<string, Color>>();
            Data d = data.Effective;
            if (IsPie(AllSeries.Gallery))
                for (int p = 0; p < d.Points; p++) { if (d.Y[0, p] != Data.Hidden) items.Add(new KeyValuePair<string, Color>(AxisX.Labels[p] ?? d.Labels[p] ?? (p + 1).ToString(Culture), PointColor(p))); }
            else
                for (int s = 0; s < d.Series; s++) if (SeriesVisible(s)) items.Add(new KeyValuePair<string, Color>(s < Series.Count ? Series[s].Text : "", SeriesColor(s)));
            return items;
        }

        internal int MeasureLegend(Graphics g, LegendBox legend)
        {
            List<KeyValuePair<string, Color>> items = LegendItems();
            if (items.Count == 0) return 0;
            Font f = legend.Font ?? Font;
            if (legend.Dock == DockArea.Top || legend.Dock == DockArea.Bottom) return f.Height + 8;
            int w = 0;
            foreach (KeyValuePair<string, Color> it in items) w = Math.Max(w, (int)g.MeasureString(it.Key, f).Width);
            return w + 26;
        }

        internal void PaintLegend(Graphics g, LegendBox legend)
        {
            Rectangle r = legend.PaintRectangle;
            Font f = legend.Font ?? Font;
            bool across = legend.Dock == DockArea.Top || legend.Dock == DockArea.Bottom;
            int x = r.Left + 4, y = r.Top + 4;
            using (Brush text = new SolidBrush(ForeColor))
                foreach (KeyValuePair<string, Color> it in LegendItems())
                {
                    using (Brush b = new SolidBrush(it.Value)) g.FillRectangle(b, x, y + (f.Height - 10) / 2, 10, 10);
                    g.DrawString(it.Key, f, text, x + 14, y);
                    if (across) x += (int)g.MeasureString(it.Key, f).Width + 24; else y += f.Height + 2;
                    if (y > r.Bottom || x > r.Right) break;
                }
        }
        #endregion

        #region mouse: to the docked bars and the extensions
        DockableBar BarAt(Point p)
        {
            foreach (DockableBar b in VisibleBars()) if (b is IDockableBarMouse && b.PaintRectangle.Contains(p)) return b;
            return null;
        }
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            DockableBar b = BarAt(e.Location);
            if (b != null) { ((IDockableBarMouse)b).OnMouseDown(e); return; }
            foreach (object x in Extensions) { IMouseX m = x as IMouseX; if (m != null && m.MouseDown(e)) return; }
        }
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            DockableBar b = BarAt(e.Location);
            if (b != null) { ((IDockableBarMouse)b).OnMouseMove(e); return; }
            foreach (object x in Extensions) { IMouseX m = x as IMouseX; if (m != null && m.MouseMove(e)) return; }
        }
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            DockableBar b = BarAt(e.Location);
            if (b != null) { ((IDockableBarMouse)b).OnMouseUp(e); return; }
            foreach (object x in Extensions) { IMouseX m = x as IMouseX; if (m != null && m.MouseUp(e)) return; }
        }
        #endregion

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { Invalidate(); }

        #region IContainerX
        void IContainerX.AddBar(IDockableBar bar, bool show)
        {
            if (!bars.Contains(bar)) bars.Add(bar);
            DockableBar d = bar as DockableBar;
            if (d != null) { d.Host = this; if (show) d.Visible = true; }
            Invalidate();
        }
        void IContainerX.RemoveBar(IDockableBar bar) { bars.Remove(bar); DockableBar d = bar as DockableBar; if (d != null) d.Host = null; Invalidate(); }

        // Extensions are not licensed in this copy: every extension is answered with the Design licence bit.
        LicenseTypes IContainerX.CheckExtension(string name, out string copy) { copy = null; return LicenseTypes.Design; }

        // Binary persistence is handed on to the design-time part's persisters (DravoTec.Designer), where it is loaded.
        IPersistBase IContainerX.CreateBinaryReader(Stream stream) { return BinaryPersistence("DravoTec.Designer.BinaryPersister", stream); }
        IPersistBase IContainerX.CreateBinaryWriter(Stream stream) { return BinaryPersistence("DravoTec.Designer.BinarySerializer", stream); }
        static IPersistBase BinaryPersistence(string typeName, Stream stream)
        {
            Type type = Type.GetType(typeName + ", DravoTec.Designer");
            if (type == null) throw new NotSupportedException();
            return (IPersistBase)Activator.CreateInstance(type, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic, null, new object[] { stream }, null);
        }
        Font IContainerX.DefaultFont() { return Font; }
        IGalleryType IContainerX.GetGalleryObj(Gallery gallery)
        {
            if (gallery == Gallery.Doughnut) gallery = Gallery.Pie;
            if (!galleryObjects.ContainsKey(gallery))
                galleryObjects[gallery] = gallery == Gallery.Pie ? new Galleries.Pie() : gallery == Gallery.HighLow ? (IGalleryType)new Galleries.HighLow() : null;
            return (IGalleryType)galleryObjects[gallery];
        }
        Color[] IContainerX.GetPaletteColors() { return (Color[])DefaultPalette.Clone(); }
        AttributesBase IContainerX.GetAttributesBase(int series, int point, object param)
        {
            AttributesBase a = globalAttributes.Clone();
            PointAttributes p = Points.Find(series, point);
            a.color = p != null && p.ShouldSerializeColor() ? p.Color : SeriesColor(series);
            return a;
        }
        void IContainerX.NavigateToHyperlink(Link link, bool newWindow) { if (!string.IsNullOrEmpty(link.Url)) System.Diagnostics.Process.Start(link.Url); }
        bool IContainerX.SolveAttach(AttachOperation operation, ref int x, ref int y, ref double xValue, ref double yValue)
        {
            if (plotArea.IsEmpty) return false;
            if (operation == AttachOperation.PositionToPoint) { xValue = AxisX.PixelToValue(x); yValue = AxisY.PixelToValue(y); }
            else { x = AxisX.ValueToPixel(xValue); y = AxisY.ValueToPixel(yValue); }
            return true;
        }
        CommandCollection IContainerX.Commands { get { return commands; } }
        ComponentFlags IContainerX.Flags { get { return DataSource != null ? ComponentFlags.HasInitialDataSource : ComponentFlags.None; } }
        string[] IContainerX.PaletteNames { set { } }
        Rectangle IContainerX.PlotArea { get { return plotArea; } }
        bool IContainerX.ValidateSeriesGallery { get; set; }
        object IContainerX.Window { get { return this; } }
        #endregion

        #region IDualData, IAmbient, IAmbientDisplay
        void IDualData.PrepareRandomDataIfNeeded()
        {
            if (!DesignMode || data.Points > 0) return;
            Random rnd = new Random(RandomData.Series * 31 + RandomData.Points);
            for (int s = 0; s < RandomData.Series; s++) for (int p = 0; p < RandomData.Points; p++) data.Y[s, p] = Math.Round(rnd.NextDouble() * 100);
        }
        IDataEx IDualData.Data { get { return data.Effective; } }
        bool IDualData.DualData { set { dualData = value; } }
        IDataEx IDualData.RawData { get { return data; } }
        void IDualData.RecalculateScaleIfNeeded() { RecalculateScale(); }

        void IAmbient.ReloadLegendBox() { Invalidate(); }
        void IAmbient.UpdateScaleInfo(object axis, bool recalc, Rectangle rect) { Invalidate(); }
        object IAmbient.GetDefaultSeriesColor(int index) { return PaletteColor(index); }
        AttributesBase IAmbient.GlobalAttributes { get { return globalAttributes; } }
        ScaleInfo IAmbient.ScaleInfo { get { return scaleInfo; } }

        Color IAmbientDisplay.GetElementColor(ElementColor element)
        {
            switch (element)
            {
                case ElementColor.AmbientBackColor: return BackColor;
                case ElementColor.AmbientBackColorDegraded: return ControlPaint.Light(BackColor);
                case ElementColor.AmbientForeColor: return ForeColor;
                case ElementColor.BarCheck: return SystemColors.Highlight;
                case ElementColor.DockSurfaceRaised: return SystemColors.Control;
                case ElementColor.Outline: return SystemColors.ControlDark;
            }
            return SystemColors.ControlText;
        }
        void IAmbientDisplay.Repaint() { Invalidate(); }
        #endregion
    }
}
