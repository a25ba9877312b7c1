// Stand-in for the missing chart core (DravoTec.WinForms): gallery attributes (Pie, HighLow), adornments
// (backgrounds, borders), extensions, the chart's small setting objects and the resource lookups. The resources
// behind the lookups are not in the project: a lookup answers the key it is given.
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
    public struct AdornmentInfo { public Color clrExternal; public Chart host; public Point ptOffset; }

    public class ExtensionCollection : CollectionBase
    {
        internal Chart Owner;
        public object this[int index] { get { return List[index]; } }
        public void Add(object extension) { List.Add(extension); }
        public void Remove(object extension) { List.Remove(extension); }
        public object Find(Type type) { foreach (object o in List) if (type.IsInstanceOfType(o)) return o; return null; }

        // An extension joins the chart through IExtensionX.Attach (which runs its licence check) and leaves with Attach(null).
        protected override void OnInsert(int index, object value)
        {
            IExtensionX x = value as IExtensionX;
            if (x != null && Owner != null && x.Attach(Owner)) x.InitializeCommands(((IContainerX)Owner).Commands);
        }
        protected override void OnRemoveComplete(int index, object value)
        {
            IExtensionX x = value as IExtensionX;
            if (x != null && Owner != null) x.Attach(null);
        }
    }

    public class View3D { public bool Enabled { get; set; } }
    public class RandomData { public RandomData() { Series = 1; Points = 8; } public int Series { get; set; } public int Points { get; set; } public RandomDataStyles Style { get; set; } }
    public class PlotAreaMargin { public int Left { get; set; } public int Top { get; set; } public int Right { get; set; } public int Bottom { get; set; } }

    public class PropertyGridContainer : UserControl
    {
        public PropertyGridContainer() { PropertyGrid = new PropertyGrid { Dock = DockStyle.Fill }; Controls.Add(PropertyGrid); }
        public PropertyGrid PropertyGrid { get; private set; }
    }

    // String lookups over resources the project does not have: each answers the key it is given.
    public class StringResources
    {
        public void AddResourceManagerType(string name, Type type) { }
        public string GetString(string key) { return key; }
    }

    public static class ResourceDictionary { }
}

namespace CWDict
{
    public static class Resources { public static string GetString(string key) { return key; } }
}

namespace DravoTec.WinForms.Galleries
{
    public enum ExplodingMode { None = 0, First, AllSlices }

    public class Pie : IGalleryType
    {
        public Pie() { DoughnutThickness = 50; SliceSeparation = 0; }
        public ExplodingMode ExplodingMode { get; set; }
        public bool LabelsInside { get; set; }
        public bool Shadows { get; set; }
        public bool ShowLines { get; set; }
        public int DoughnutThickness { get; set; }
        public int SliceSeparation { get; set; }
        object IGalleryType.GetAttr(int gallery, GalleryAttribute attr, object param, PaintMarkBase pms) { return null; }
        int IGalleryType.GetNumSeries(int gallery) { return 1; }
        GalleryProp IGalleryType.GetProperties(int gallery) { return GalleryProp.SingleArrayOnly | GalleryProp.NoCategories; }
        void IGalleryType.Paint(int gallery, PaintMarkBase pms, out int changeSeries, out int changePoint) { changeSeries = changePoint = 0; }
        void IGalleryType.Reset() { ExplodingMode = ExplodingMode.None; }
    }

    public class HighLow : IGalleryType
    {
        public bool HighLowClose4Series { get; set; }
        object IGalleryType.GetAttr(int gallery, GalleryAttribute attr, object param, PaintMarkBase pms) { return null; }
        int IGalleryType.GetNumSeries(int gallery) { return HighLowClose4Series ? 4 : 3; }
        GalleryProp IGalleryType.GetProperties(int gallery) { return GalleryProp.YAxisOHLC; }
        void IGalleryType.Paint(int gallery, PaintMarkBase pms, out int changeSeries, out int changePoint) { changeSeries = changePoint = 0; }
        void IGalleryType.Reset() { }
    }
}

namespace DravoTec.WinForms.Adornments
{
    public enum SimpleBorderType { None = 0, Color, Simple }

    // Paints the chart's background; Draw answers 1 when it covered the whole rectangle.
    public abstract class BackgroundBase : IAdornment
    {
        public string AssemblyName { get; set; }
        internal abstract Brush CreateBrush(Rectangle r, Color back);
        int IAdornment.Draw(AdornmentItem item, GraphicsEx gx, ref Rectangle rect, ref AdornmentInfo info, ref PaintInfo paint)
        {
            Color back = info.host != null ? info.host.BackColor : SystemColors.Control;
            using (Brush b = CreateBrush(rect, back)) gx.FillRectangle(b, rect);
            return 1;
        }
    }

    public class SolidBackground : BackgroundBase
    {
        public Color Color { get; set; }
        internal override Brush CreateBrush(Rectangle r, Color back) { return new SolidBrush(Color.IsEmpty ? back : Color); }
    }

    public class GradientBackground : BackgroundBase
    {
        public GradientBackground() { ColorTo = Color.White; }
        public Color ColorFrom { get; set; }
        public Color ColorTo { get; set; }
        internal override Brush CreateBrush(Rectangle r, Color back)
        {
            if (r.Width <= 0 || r.Height <= 0) return new SolidBrush(back);
            return new LinearGradientBrush(r, ColorFrom.IsEmpty ? back : ColorFrom, ColorTo, LinearGradientMode.Vertical);
        }
    }

    public class SimpleBorder
    {
        public SimpleBorder() { Color = Color.Black; }
        public SimpleBorder(SimpleBorderType type, Color color) { Type = type; Color = color; }
        public SimpleBorderType Type { get; set; }
        public Color Color { get; set; }
    }
}
