// Stand-in for the missing chart core (DravoTec.WinForms): point and series attributes, their collections,
// lines and borders. Written from the callers in the chart parts and the program.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
    public class AttributesBase
    {
        public Color color;
        public AttributesBase Clone() { return (AttributesBase)MemberwiseClone(); }
    }

    // Attributes keep only what was set; an unset one falls back to the parent (AllSeries) or to a default.
    public class PointAttributes
    {
        readonly Hashtable values = new Hashtable();
        internal PointAttributes Parent;

        protected virtual object GetAttribute(AttributeCode code, bool fallback)
        {
            if (values.ContainsKey(code)) return values[code];
            if (!fallback) return null;
            if (Parent != null) return Parent.GetAttribute(code, true);
            switch (code)
            {
                case AttributeCode.Color: return Color.Empty;
                case AttributeCode.MarkerShape: return MarkerShape.Rect;
                case AttributeCode.Gallery: return Gallery.Lines;
                case AttributeCode.Visible: return true;
            }
            return null;
        }
        protected void SetAttribute(AttributeCode code, object value) { values[code] = value; }
        internal void ResetAttribute(AttributeCode code) { values.Remove(code); }

        public Color Color { get { return (Color)GetAttribute(AttributeCode.Color, true); } set { SetAttribute(AttributeCode.Color, value); } }
        public MarkerShape MarkerShape { get { return (MarkerShape)GetAttribute(AttributeCode.MarkerShape, true); } set { SetAttribute(AttributeCode.MarkerShape, value); } }
        public Gallery Gallery { get { return (Gallery)GetAttribute(AttributeCode.Gallery, true); } set { SetAttribute(AttributeCode.Gallery, value); } }
        public bool Visible { get { return (bool)GetAttribute(AttributeCode.Visible, true); } set { SetAttribute(AttributeCode.Visible, value); } }
        public string Text { get { return (string)GetAttribute(AttributeCode.Text, true); } set { SetAttribute(AttributeCode.Text, value); } }
        public Bitmap Picture { get { return (Bitmap)GetAttribute(AttributeCode.Picture, true); } set { SetAttribute(AttributeCode.Picture, value); } }

        public virtual bool Apply(AttributesBase attributes)
        {
            object c = GetAttribute(AttributeCode.Color, false);
            if (c == null || attributes.color == (Color)c) return false;
            attributes.color = (Color)c;
            return true;
        }
        public virtual bool ShouldSerializeColor() { return GetAttribute(AttributeCode.Color, false) != null; }
        public virtual bool ShouldSerializeMarkerShape() { return GetAttribute(AttributeCode.MarkerShape, false) != null; }
        public virtual bool ShouldSerializeText() { return GetAttribute(AttributeCode.Text, false) != null; }
    }

    public class AllSeries : PointAttributes
    {
        public AllSeries() { PointLabels = new PointLabels(); Gallery = Gallery.Lines; }
        public BarShape BarShape { get; set; }
        public PointLabels PointLabels { get; private set; }
    }

    public class PointLabels
    {
        public PointLabels() { Alignment = StringAlignment.Center; BackColor = Color.Transparent; BorderColor = Color.Transparent; }
        public StringAlignment Alignment { get; set; }
        public Color BackColor { get; set; }
        public Color BorderColor { get; set; }
        public Font Font { get; set; }
        public bool Visible { get; set; }
    }

    public class SeriesAttributes : PointAttributes, IRequiresAmbient
    {
        IAmbient ambient;
        // The name the data source gives the series (each binding sets it again); an unset Text falls back to it.
        internal string BoundText;
        public SeriesAttributes() { Border = new BorderAttributes(); Line = new LineAttributes(); }
        public SeriesAttributes(IAmbient ambient, int index) : this() { this.ambient = ambient; OriginalPosition = index; Series = index; }

        protected override object GetAttribute(AttributeCode code, bool fallback)
        {
            object v = base.GetAttribute(code, false);
            if (v != null || !fallback) return v;
            if (code == AttributeCode.Color && ambient != null) return ambient.GetDefaultSeriesColor(OriginalPosition);
            if (code == AttributeCode.Text) return BoundText ?? "Series " + (Series + 1);
            return base.GetAttribute(code, true);
        }

        internal void SetAmbient(IAmbient value, PointAttributes parent) { ambient = value; Parent = parent; }
        void IRequiresAmbient.SetAmbient(IAmbient value) { ambient = value; }
        public IAmbient Ambient { get { return ambient; } }
        public AxisY AxisY { get; set; }
        public Pane Pane { get; set; }
        public BorderAttributes Border { get; private set; }
        public LineAttributes Line { get; private set; }
        public int OriginalPosition { get; set; }
        public int Series { get; set; }
        public int Volume { get; set; }
        public object Tag { get; set; }

        public void SerializeAttributes(bool saving, IPersistBase pers)
        {
            string text = saving ? (string)GetAttribute(AttributeCode.Text, false) : null;
            pers.Serialize("Text", ref text);
            if (!saving && text != null) Text = text;
            if (saving ? ShouldSerializeColor() : true)
            {
                Color c = saving ? Color : Color.Empty;
                pers.Serialize("Color", ref c);
                if (!saving && !c.IsEmpty) Color = c;
            }
        }
        public virtual bool ShouldSerializeAxisY() { return AxisY != null; }
        public virtual bool ShouldSerializePane() { return Pane != null; }
    }

    public class BorderAttributes
    {
        public BorderAttributes() { Width = 1; Style = DashStyle.Solid; Visible = true; }
        public Color Color { get; set; }
        public BorderEffect Effect { get; set; }
        public bool Visible { get; set; }
        public int Width { get; set; }
        public DashStyle Style { get; set; }
        public bool ShouldSerializeColor() { return !Color.IsEmpty; }
        public bool ShouldSerializeEffect() { return Effect != BorderEffect.None; }
        public bool ShouldSerializeStyle() { return Style != DashStyle.Solid; }
        public bool ShouldSerializeVisible() { return !Visible; }
        public bool ShouldSerializeWidth() { return Width != 1; }
    }

    public class LineAttributes
    {
        public LineAttributes() { Width = 1; Style = DashStyle.Solid; }
        public DashStyle Style { get; set; }
        public short Width { get; set; }
        public bool ShouldSerializeStyle() { return Style != DashStyle.Solid; }
        public bool ShouldSerializeWidth() { return Width != 1; }
    }

    public class Line
    {
        public Line() { Width = 1; Style = DashStyle.Solid; Color = SystemColors.ControlText; StartCap = EndCap = LineCap.Flat; }
        public Line(ElementColor color) : this() { Color = color == ElementColor.Outline ? Color.Black : SystemColors.ControlDark; }
        public Color Color { get; set; }
        public LineCap EndCap { get; set; }
        public LineCap StartCap { get; set; }
        public DashStyle Style { get; set; }
        public int Width { get; set; }
        public Pen CreatePen(Color color)
        {
            Pen pen = new Pen(color.IsEmpty ? Color : color, Width);
            pen.DashStyle = Style; pen.StartCap = StartCap; pen.EndCap = EndCap;
            return pen;
        }
    }

    // A list of objects that need the chart's ambient once they join it.
    public class RequiresAmbientCollection : CollectionBase
    {
        public int IndexOf(object item) { return List.IndexOf(item); }
        public new void Clear() { base.Clear(); }
        public new int Count { get { return base.Count; } }
    }

    public class PaneCollection : RequiresAmbientCollection
    {
        public Pane this[int index] { get { return (Pane)List[index]; } }
        public void Add(Pane pane) { List.Add(pane); }
        public int IndexOf(Pane pane) { return List.IndexOf(pane); }
        public void Remove(Pane pane) { List.Remove(pane); }
        public Pane HitTest(int x, int y)
        {
            foreach (Pane p in List) if (p.Visible && p.BoundingRectangle.Contains(x, y)) return p;
            return null;
        }
    }

    public class SeriesAttributesCollection : RequiresAmbientCollection, ILabelCollection, ILegendBoxItemCollection
    {
        internal Chart Owner;
        public SeriesAttributes this[int index]
        {
            get
            {
                return (SeriesAttributes)List[index];
            }
        }
        string ILabelCollection.this[int index] { get { return this[index].Text; } }
        public void Add(SeriesAttributes item) { List.Add(item); }
        public void AddRange(SeriesAttributes[] items) { foreach (SeriesAttributes s in items) Add(s); }
        public void Insert(int index, SeriesAttributes item) { List.Insert(index, item); }
        public void Remove(SeriesAttributes item) { List.Remove(item); }
        public int IndexOf(SeriesAttributes item) { return List.IndexOf(item); }
        // Enumerates a copy, so a series may be removed while the loop runs.
        public new IEnumerator GetEnumerator() { return new ArrayList(InnerList).GetEnumerator(); }
        protected override void OnInsertComplete(int index, object value)
        {
            SeriesAttributes s = (SeriesAttributes)value;
            if (Owner != null) s.SetAmbient(Owner.AmbientObject, Owner.AllSeries);
            for (int i = index; i < Count; i++) ((SeriesAttributes)List[i]).Series = i;
            if (s.OriginalPosition == 0) s.OriginalPosition = index;
        }
        protected override void OnRemoveComplete(int index, object value) { for (int i = index; i < Count; i++) ((SeriesAttributes)List[i]).Series = i; }
    }

    // Attributes of single points, set through Chart.Points[series, point].
    public class PointAttributesCollection
    {
        readonly Hashtable items = new Hashtable();
        public PointAttributes this[int series, int point]
        {
            get
            {
                long key = ((long)series << 32) | (uint)point;
                PointAttributes p = (PointAttributes)items[key];
                if (p == null) items[key] = p = new PointAttributes();
                return p;
            }
            set { items[((long)series << 32) | (uint)point] = value; }
        }
        internal PointAttributes Find(int series, int point) { return (PointAttributes)items[((long)series << 32) | (uint)point]; }
        internal void Clear() { items.Clear(); }
    }

    public class CustomLegendItem : ILegendItem
    {
        public CustomLegendItem() { Attributes = new PointAttributes(); Text = ""; }
        public PointAttributes Attributes { get; set; }
        public MarkerShape MarkerShape { get; set; }
        public Image Picture { get; set; }
        public bool ShowLine { get; set; }
        public string Text { get; set; }
    }

    public class LegendItemAttributes { public int OrderIndex { get; set; } public bool Visible { get; set; } }

    public class LegendItemAttributesCollection
    {
        readonly Hashtable items = new Hashtable();
        public LegendItemAttributes this[object item]
        {
            get { LegendItemAttributes a = (LegendItemAttributes)items[item]; if (a == null) items[item] = a = new LegendItemAttributes { Visible = true }; return a; }
            set { if (value == null) items.Remove(item); else items[item] = value; }
        }
        public LegendItemAttributes this[ILegendBoxItemCollection collection, int index]
        {
            get { return this[new DictionaryEntry(collection, index)]; }
            set { this[new DictionaryEntry(collection, index)] = value; }
        }
    }
}
