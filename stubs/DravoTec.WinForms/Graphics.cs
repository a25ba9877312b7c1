// Stand-in for the missing chart core (DravoTec.WinForms): the drawing wrapper handed to the parts, text drawing,
// and the paint state a gallery reads while it paints. Written from the callers.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Internal.Highlight;

namespace DravoTec.WinForms
{
    // Wraps a Graphics; disposing the wrapper disposes the Graphics unless it was detached (Graphics = null).
    public class GraphicsEx : IGraphicsEx
    {
        public GraphicsEx(Graphics g) { Graphics = g; }
        public Graphics Graphics { get; set; }
        public object CurrentObject { get; set; }
        public Region Clip { get { return Graphics.Clip; } set { Graphics.Clip = value; } }
        public void Dispose() { if (Graphics != null) Graphics.Dispose(); Graphics = null; }

        public void DrawArc(Pen pen, int x, int y, int w, int h, double start, double sweep) { if (w != 0 && h != 0) Graphics.DrawArc(pen, x, y, w, h, (float)start, (float)sweep); }
        public void DrawEllipse(Pen pen, int x, int y, int w, int h) { Graphics.DrawEllipse(pen, x, y, w, h); }
        public void DrawImage(Image image, Rectangle dest, int x, int y, int w, int h, GraphicsUnit unit, ImageAttributes attr) { Graphics.DrawImage(image, dest, x, y, w, h, unit, attr); }
        public void DrawImage(Image image, int x, int y) { Graphics.DrawImage(image, x, y); }
        public void DrawLine(Pen pen, int x1, int y1, int x2, int y2) { Graphics.DrawLine(pen, x1, y1, x2, y2); }
        public void DrawPath(Pen pen, GraphicsPath path) { Graphics.DrawPath(pen, path); }
        public void DrawPolygon(Pen pen, Point[] points) { Graphics.DrawPolygon(pen, points); }
        public void DrawRectangle(Pen pen, Rectangle rect) { Graphics.DrawRectangle(pen, rect); }
        public void DrawRectangle(Pen pen, int x, int y, int w, int h) { Graphics.DrawRectangle(pen, x, y, w, h); }
        public void DrawString(string s, Font font, Brush brush, RectangleF rect, StringFormat format) { Graphics.DrawString(s, font, brush, rect, format); }
        public void DrawString(string s, Font font, Brush brush, float x, float y, StringFormat format) { Graphics.DrawString(s, font, brush, x, y, format); }
        public void FillPath(Brush brush, GraphicsPath path) { Graphics.FillPath(brush, path); }
        public void FillPie(Brush brush, Rectangle rect, double start, double sweep) { if (rect.Width > 0 && rect.Height > 0) Graphics.FillPie(brush, rect, (float)start, (float)sweep); }
        public void FillPolygon(Brush brush, Point[] points) { Graphics.FillPolygon(brush, points); }
        public void FillRectangle(Brush brush, Rectangle rect) { Graphics.FillRectangle(brush, rect); }
        public void FillRectangle(Brush brush, int x, int y, int w, int h) { Graphics.FillRectangle(brush, x, y, w, h); }
        public SizeF MeasureString(string s, Font font) { return Graphics.MeasureString(s ?? "", font); }
    }

    // Draws text in a rectangle, turned by an angle given in tenths of a degree.
    public class DrawText : IDisposable
    {
        readonly Color color; readonly StringFormat format; readonly int angle;
        public DrawText(Color color, StringAlignment align, StringAlignment lineAlign, DrawTextStyles styles, int angle, bool clip)
        {
            this.color = color; this.angle = angle;
            format = new StringFormat { Alignment = align, LineAlignment = lineAlign };
            if ((styles & DrawTextStyles.WordWrap) == 0) format.FormatFlags |= StringFormatFlags.NoWrap;
            if ((styles & DrawTextStyles.DisableClipping) != 0 || !clip) format.FormatFlags |= StringFormatFlags.NoClip;
        }
        public void DrawString(IGraphicsEx gx, Font font, string text, ref Rectangle rect)
        {
            Graphics g = gx.Graphics;
            using (Brush b = new SolidBrush(color))
            {
                if (angle % 3600 == 0) { g.DrawString(text ?? "", font, b, rect, format); return; }
                GraphicsState st = g.Save();
                g.TranslateTransform(rect.Left + rect.Width / 2f, rect.Top + rect.Height / 2f);
                g.RotateTransform(-angle / 10f);
                g.DrawString(text ?? "", font, b, new RectangleF(-rect.Width / 2f, -rect.Height / 2f, rect.Width, rect.Height), format);
                g.Restore(st);
            }
        }
        public void Dispose() { format.Dispose(); }
    }

    public struct Point3D { public int x; public int y; public int z; }
    public struct ChartRect { public int left; public int top; public int right; public int bottom; }

    public class ScaleInfo { public ScaleFlags m_flags; public ChartRect m_rcChart; }

    public class Frame
    {
        readonly Chart chart;
        internal Frame(Chart chart) { this.chart = chart; }
        public void RecalcLayout(object sender, LayoutFlag flag) { chart.Invalidate(); }
    }

    public class Engine3D
    {
        public void Cuboid(IGraphicsEx gx, Point3D p1, Point3D p2, Brush fill, Pen border, object side, Face faces, Flag3D flags)
        {
            Rectangle r = Rectangle.FromLTRB(Math.Min(p1.x, p2.x), Math.Min(p1.y, p2.y), Math.Max(p1.x, p2.x), Math.Max(p1.y, p2.y));
            if (fill != null) gx.FillRectangle(fill, r);
            if (border != null) gx.DrawRectangle(border, r);
        }
    }

    // What a gallery reads and sets while the chart paints one series or point.
    public class PaintMarkBase
    {
        public IGraphicsEx m_gx;
        public Engine3D m_engine3D = new Engine3D();
        public HighlightManager m_highlightManager = new HighlightManager();
        public GalleryMode m_modeHighlight;
        public AttributesBase m_attributesThis = new AttributesBase();
        public Brush m_brushFill;
        public Pen m_penBorder;
        public Point3D m_p3DMarker;
        public AttributesFlags m_flags;
        public bool m_bDetecting;
        public Point m_ptDetect;
        public int m_currentPoint, m_currentSeries, m_currentSeriesAttributes, m_firstSeries, m_lastSeries, m_lastPoint;
        public int m_highlightedSeries = -1, m_seriesSign = 1, m_xyDist, m_xyIndex, m_xyValue;
        internal Rectangle m_detectRect;

        public bool IsFlag(AttributesFlags flag) { return (m_flags & flag) == flag; }
        public void ApplyHighlight(HighlightState state) { }
        public bool DimOrHighlight(int series, int point, bool dim) { return false; }
        public bool DetectCheck() { return m_bDetecting && m_detectRect.Contains(m_ptDetect); }
        public void CreateGDIObjects(bool force)
        {
            if (m_brushFill != null && !force) return;
            if (m_brushFill != null) m_brushFill.Dispose();
            if (m_penBorder != null) m_penBorder.Dispose();
            m_brushFill = new SolidBrush(m_attributesThis.color);
            m_penBorder = new Pen(System.Windows.Forms.ControlPaint.Dark(m_attributesThis.color.IsEmpty ? Color.Gray : m_attributesThis.color));
        }
    }
}
