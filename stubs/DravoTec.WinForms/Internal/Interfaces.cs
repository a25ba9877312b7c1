// Stand-in for the missing chart core (DravoTec.WinForms): the Internal contracts the chart parts and the
// extensions call. Written from the callers; IPersistBase, IPersistable, ObjFlags and PersFlags are in Persistence.cs.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Resources;
using System.Windows.Forms;
using DravoTec.WinForms.Internal.Highlight;

namespace DravoTec.WinForms.Internal
{
    public interface IHitTestElement { object ContextData { get; } HitType HitType { get; } }

    public interface IUIObject : IHitTestElement
    {
        int GetCommandMenu();
        string GetString(UIString id);
        object GetValue(UIValue id);
        bool MouseTrack(int x, int y);
        void OnCommandEvent(object sender, CommandsEventArgs e, ref bool handled);
    }

    public interface IUIPaint
    {
        Size CalcSize(int gap);
        void PaintImage(IGraphicsEx gx, int index, HiliteFlags hilite, CommandStates states, ref Rectangle rect, ref CommandPaint paint);
        void SetImage(Image image, int width, int height);
    }

    public interface IPaintX
    {
        bool PaintAfter(IGraphicsEx gx, Rectangle rect, bool printing, int x, int y);
        bool PaintBackground(IGraphicsEx gx, Rectangle rect, bool printing, int x, int y);
        bool PaintBefore(IGraphicsEx gx, Rectangle rect, bool printing, int x, int y);
        bool PaintRecalc(IGraphicsEx gx, Rectangle rect, bool printing);
    }

    public interface IMouseX { bool MouseDown(MouseEventArgs e); bool MouseMove(MouseEventArgs e); bool MouseUp(MouseEventArgs e); }
    public interface IKeyboardX { bool KeyDown(KeyEventArgs e); bool KeyUp(KeyEventArgs e); bool SetFocus(bool focus); }

    public interface IExtensionX
    {
        bool Attach(IContainerX container);
        IUIObject GetUIObjectFromString(string[] path);
        bool InitializeCommands(CommandCollection commands);
        ExtensionInfo ExtensionInfo { get; }
    }

    public interface ILinkedExtension { Chart Chart { get; set; } }
    public interface IRequiresAmbient { void SetAmbient(IAmbient ambient); }
    public interface ILinkHost { }
    public interface ILink { bool IsEmpty { get; } }
    public interface IScrollBarContainer { void UpdateScrollPosition(EmbeddedScrollBar bar); }
    public interface ICollectionEditable { }

    public interface IDockableBar { void BarEvent(BarEvent e, object param); object Control { get; } }

    public interface IDockableBarMouse
    {
        void OnCancel(); bool OnMouseDown(MouseEventArgs e); void OnMouseEnter(); void OnMouseHover(); void OnMouseLeave();
        bool OnMouseMove(MouseEventArgs e); bool OnMouseUp(MouseEventArgs e);
    }

    public interface IToolBar { void Init(int[] commands); CommandCollection Commands { set; } bool HasItems { get; } ICollection Items { get; } }

    public interface IAmbientDisplay { Color GetElementColor(ElementColor element); void Repaint(); }

    public interface IAmbient
    {
        void ReloadLegendBox();
        void UpdateScaleInfo(object axis, bool recalc, Rectangle rect);
        object GetDefaultSeriesColor(int index);
        AttributesBase GlobalAttributes { get; }
        ScaleInfo ScaleInfo { get; }
    }

    public interface ICommandCollection
    {
        event CommandEventHandler CommandEvent;
        event DrawItemCmdEventHandler DrawItem;
        event MeasureItemCmdEventHandler MeasureItem;
        bool DelayedInit(bool init);
        int GetCommandIndexFromID(int id);
        void Init(ResourceSet rs, int count, int first, int last, int lastInternal, ILinkHost host);
        int Merge(ResourceSet rs, int first);
        void OnCommandChange(object sender, int id, int a, int b, int c);
        void Remove(int id);
        int ReserveCommands(int count);
        void ShowCommandMenu(object sender, int id, object window, Point location, object obj, CommandMenuFlags flags, object param);
        bool IgnoreDirty { get; set; }
        bool Interactive { set; }
    }

    public interface IContainerX
    {
        void AddBar(IDockableBar bar, bool show);
        LicenseTypes CheckExtension(string name, out string copy);
        IPersistBase CreateBinaryReader(Stream stream);
        IPersistBase CreateBinaryWriter(Stream stream);
        Graphics CreateGraphics();
        Font DefaultFont();
        IGalleryType GetGalleryObj(Gallery gallery);
        Color[] GetPaletteColors();
        AttributesBase GetAttributesBase(int series, int point, object param);
        void Invalidate(Rectangle rect);
        void NavigateToHyperlink(Link link, bool newWindow);
        void RemoveBar(IDockableBar bar);
        bool SolveAttach(AttachOperation operation, ref int x, ref int y, ref double xValue, ref double yValue);
        CommandCollection Commands { get; }
        ComponentFlags Flags { get; }
        Frame Frame { get; }
        string[] PaletteNames { set; }
        Rectangle PlotArea { get; }
        bool ValidateSeriesGallery { get; set; }
        object Window { get; }
    }

    public interface IData { int Points { get; set; } int Series { get; set; } IDataArray X { get; } IDataArray Y { get; } }

    public interface IDataEx : IData
    {
        void Clear(); void CommitChanges(); SeriesAttributesCollection GetSeriesAttributes();
        bool Compacted { get; } double CompactedBy { get; } IDataEx CompactedData { get; }
    }

    public interface IDataArrayEx : IDataArray { void Clear(); IDataEx Data { get; set; } }

    public interface IDualData { void PrepareRandomDataIfNeeded(); void RecalculateScaleIfNeeded(); IDataEx Data { get; } bool DualData { set; } IDataEx RawData { get; } }
    public interface IDataX { bool DataChanged(); }

    public interface IDataProvider
    {
        event DataChangedEventHandler DataChanged;
        PropertyDescriptorCollection GetItemProperties();
        bool MoveNext();
        int Count { get; }
        object Current { get; }
        DataProviderFlags Flags { get; }
        int Position { get; set; }
    }

    public interface IDataProviderEx : IDataProvider
    {
        object GetDataSource(Chart chart);
        PropertyDescriptorCollection PostColumnItems();
        void SetDataSource(object source);
        FieldMapCollection TransformFieldMap(FieldMapCollection map);
        FieldUsage CurrentFieldUsage { get; set; }
        IDataProvider DataProvider { get; }
        bool DynamicSeriesIndex { get; }
        bool ForceRandomData { get; set; }
        int Points { get; set; }
        int Series { get; set; }
    }

    public interface IGalleryType
    {
        object GetAttr(int gallery, GalleryAttribute attr, object param, PaintMarkBase pms);
        int GetNumSeries(int gallery);
        GalleryProp GetProperties(int gallery);
        void Paint(int gallery, PaintMarkBase pms, out int changeSeries, out int changePoint);
        void Reset();
    }

    public interface IGalleryTypeEx : IGalleryType
    {
        void Activate(int gallery, bool activate, int previous, IDualData data);
        bool CanActivate(int gallery, int previous);
        bool ConvertData(int gallery);
        void OverrideWizardValidation(ValidationInfo info);
        bool ScaleResize(int gallery, IGraphicsEx gx, ref Rectangle rect, bool recalc);
    }

    public interface IGalleryTypeHitTest { bool HitTest(int gallery, PaintMarkBase pms, int x, int y, out IUIObject obj); }
    public interface IGalleryDesign { string GetLabel(int series); int DesiredPoints { get; } int DesiredSeries { get; } }

    public interface ILabelCollection { string this[int index] { get; } int Count { get; } }
    public interface ILegendBoxItem { }
    public interface ILegendBoxItemCollection { }
    public interface ILegendItem : ILegendBoxItem { PointAttributes Attributes { get; } }

    public interface ILegendItemCollection
    {
        void AfterLoop(PaintMarkBase pms);
        void BeforeLoop(PaintMarkBase pms, bool a, bool b, ref bool c);
        int CountVisible();
        bool DrawLine(PaintMarkBase pms);
        bool GetHighlightArgs(Chart chart, int index, HighlightEventArgs args);
        Size GetTextExtent(IGraphicsEx gx, Font font, out bool a, out Size b);
        bool NextItem(PaintMarkBase pms, bool a, out string tip, out string text, out ILegendBoxItem item, out int index);
        bool HasKeyLegends { get; }
        ILabelCollection Labels { get; }
        bool ShowInLegend { get; }
    }

    public interface IAdornment { int Draw(AdornmentItem item, GraphicsEx gx, ref Rectangle rect, ref AdornmentInfo info, ref PaintInfo paint); }

    public interface IGraphicsEx : IDisposable
    {
        void DrawArc(Pen pen, int x, int y, int w, int h, double start, double sweep);
        void DrawEllipse(Pen pen, int x, int y, int w, int h);
        void DrawImage(Image image, Rectangle dest, int x, int y, int w, int h, GraphicsUnit unit, System.Drawing.Imaging.ImageAttributes attr);
        void DrawImage(Image image, int x, int y);
        void DrawLine(Pen pen, int x1, int y1, int x2, int y2);
        void DrawPath(Pen pen, GraphicsPath path);
        void DrawPolygon(Pen pen, Point[] points);
        void DrawRectangle(Pen pen, Rectangle rect);
        void DrawRectangle(Pen pen, int x, int y, int w, int h);
        void DrawString(string s, Font font, Brush brush, RectangleF rect, StringFormat format);
        void DrawString(string s, Font font, Brush brush, float x, float y, StringFormat format);
        void FillPath(Brush brush, GraphicsPath path);
        void FillPie(Brush brush, Rectangle rect, double start, double sweep);
        void FillPolygon(Brush brush, Point[] points);
        void FillRectangle(Brush brush, Rectangle rect);
        void FillRectangle(Brush brush, int x, int y, int w, int h);
        SizeF MeasureString(string s, Font font);
        Region Clip { get; set; }
        object CurrentObject { get; set; }
        Graphics Graphics { get; }
    }

    public delegate void DataChangedEventHandler(object sender, DataChangedEventArgs e);
    public class DataChangedEventArgs : EventArgs { }

    [Flags] public enum DataProviderFlags { None = 0, SeriesCount = 1, MaxPointCount = 2, RequiredDataSize = 4 }

    public enum ElementColor { AmbientBackColor, AmbientBackColorDegraded, AmbientForeColor, BarCheck, DockSurfaceRaised, FinancialDrawingFeature, Outline }
    public enum BarEvent { Display, CalcBestSize, PsyStyleChanged, SysColorsChanged }
    [Flags] public enum PaintBar { Background = 1 }

    [Flags]
    public enum GalleryProp : uint
    {
        None = 0, Area = 0x1, CanHaveCurves = 0x2, Data2D2YXyz = 0x4, DirectionXYFixed = 0x8, DualData = 0x10, FinancialChart = 0x20,
        FixedType = 0x40, Linear = 0x80, NoCategories = 0x100, NoXPoints = 0x200, RegularSeriesId = 0x400, Scatter = 0x800,
        SingleArrayOnly = 0x1000, Stacked = 0x2000, StackedDomain = 0x4000, XAxisUndefined = 0x8000, YAxisOHLC = 0x80000000
    }

    public class BarBestSize { public Size sizeAvail; public Size size; }

    public struct PaintInfo { public IAdornment adornment; public IGraphicsEx gx; public Rectangle rClient; }

    public class PaintXP : IUIPaint
    {
        Image image; int width = 16, height = 16;
        public Size CalcSize(int gap) { return new Size(width + 2 * gap, height + 2 * gap); }
        public void SetImage(Image image, int width, int height) { this.image = image; this.width = width; this.height = height; }
        public void PaintImage(IGraphicsEx gx, int index, HiliteFlags hilite, CommandStates states, ref Rectangle rect, ref CommandPaint paint)
        {
            if (paint != null && paint.brushBack != null && (hilite & HiliteFlags.HiliteOn) != 0) gx.FillRectangle(paint.brushBack, rect);
            if (image == null || index < 0) return;
            int x = index * width;
            if (x + width > image.Width) return;
            gx.DrawImage(image, new Rectangle(rect.X + (rect.Width - width) / 2, rect.Y + (rect.Height - height) / 2, width, height), x, 0, width, height, GraphicsUnit.Pixel, null);
        }
    }

    public class ExtensionInfo
    {
        [Flags] public enum Flag { None = 0, GalleryExtension = 1 }
        public System.Collections.Specialized.StringDictionary ActionMap { get; set; }
        public string ActionText { get; set; }
        public Flag Flags { get; set; }
        public string Name { get; set; }
        public short Version { get; set; }
        public string WizardPages { get; set; }
    }

    public class ValidationInfo
    {
        public ValidationInfo(object hint, int series, bool stillValid, long flags) { Hint = hint; IsStillValid = stillValid; Columns = new Columns(series); }
        public Columns Columns { get; private set; }
        public string ErrorMessageProblem { get; set; }
        public string ErrorMessageSolution { get; set; }
        public object Hint { get; private set; }
        public bool IsStillValid { get; set; }
        public string SeriesConfigPath { get; set; }
        public bool TryCrosstab { get; set; }
    }

    public class Columns { public Columns(int numerics) { Numerics = numerics; } public int Numerics { get; private set; } }

    public class InstanceDescriptorConverter : TypeConverter { }
}
