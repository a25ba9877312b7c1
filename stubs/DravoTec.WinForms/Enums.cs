// Stand-in for the missing chart core (DravoTec.WinForms): enumerations, delegates and event arguments the
// chart parts and the program use. Values are this stand-in's own.
using System;
using System.Drawing;

namespace DravoTec.WinForms
{
    public enum Gallery { None = 0, Lines, Bar, Area, Pie, Doughnut, HighLow, OpenHighLowClose, Candlestick }
    public enum GalleryAttribute { None = 0, Bitmap16, CumulativeSumUpward, Design, DynamicSeries, HiddenSeries, ResetState, SampleData, SizeDefault }
    [Flags] public enum GalleryMode { None = 0, Highlight = 1 }
    [Flags] public enum HighlightMode { None = 0, Shaded = 2 }
    public enum AxisFormat { None = 0, Number, Currency, Percent, Percentage, Time, Date, DateTime }
    public enum AxisPosition { Near, Far }
    [Flags] public enum AxisStyles { None = 0, Boxed = 1 }
    public enum DockArea { None = 0, Left, Top, Right, Bottom, Far }
    public enum DockBorder { None = 0, Internal, External }
    public enum MarkerShape { None = 0, Rect, Circle, Triangle, Picture, JapaneseCandleBodyAll }
    public enum BarShape { Bar = 0, Cylinder, Cone }
    public enum ContentLayout { Near = 0, Center, Far, Spread }
    public enum RandomDataStyles { Real = 0, Trend, StockMarket }
    [Flags] public enum ChartStyles { None = 0 }
    public enum BorderEffect { None = 0, Raised, Shadow }
    [Flags] public enum AdornmentItem { Control = 1, PlotArea = 2 }
    public enum AttributeCode { Color, Text, MarkerShape, Gallery, Visible, Picture }
    [Flags] public enum AttributesFlags { None = 0, AreaMarker_Enabled3D = 1 }
    [Flags] public enum ComponentFlags { None = 0, HasInitialDataSource = 1 }
    [Flags] public enum LicenseTypes { None = 0, Runtime = 1, Design = 2 }
    [Flags] public enum ScaleFlags { None = 0, PaintScaleTwice = 1 }
    public enum LayoutFlag { Clean = 0, Recalc }
    [Flags] public enum Face { None = 0, Top = 1, Front = 2, Side = 4 }
    [Flags] public enum Flag3D { None = 0, Gradient = 1 }
    [Flags] public enum FileContents { None = 0, Main = 1, File_Studies = 2 }
    [Flags] public enum HiliteFlags { HiliteOff = 0, HiliteOn = 1 }
    [Flags] public enum CommandStates { None = 0, Checked = 1, Selectable = 2, Disabled = 4 }
    public enum CommandStyles { None = 0 }
    public enum CommandEventNotify { Command = 0 }
    public enum CommandId { None = 0 }
    [Flags] public enum CommandMenuFlags { None = 0 }
    [Flags] public enum DrawTextStyles { None = 0, WordWrap = 1, DisableClipping = 2 }
    public enum HitType { None = 0, AnnotationObject, Category, CategoryPanel, DrawingFeatureUI }
    public enum UIString { UIName = 0, CommandName = 1, UIAlias, HelpURL }
    public enum UIValue { Attributes = 0, Eventor, IUIHost, InitColor, NotInUI, PostBackValue }
    public enum StdAttr { Color, Border, BorderColor, BorderStyle, BorderWidth, Pattern, Visible, Enable, Attach, Link }
    public enum FieldUsage { NotUsed = 0, Value, XValue, FromValue, Label, Series, Point }

    // Low four bits: cursor index of the hit; the other bits say what a drag does. Drag is a move with the move cursor.
    [Flags]
    public enum HitFlag
    {
        NoHit = 0, HitNone = 0, Move = 0x10, Select = 0x20, Resize = 0x40, Drag = Move | 1, SizeUp = 0x100, SizeDown = 0x200,
        SizeLeft = 0x400, SizeRight = 0x800, Focus = 0x1000, Lock = 0x2000, Modify = 0x4000, Activate = 0x8000, Capture = 0x10000,
        Create = 0x20000, Multi = 0x40000, EditText = 0x80001, SizeVertex = 0x100041,
        HitStartArrow = Resize | SizeUp | SizeLeft | 4, HitEndArrow = Resize | SizeDown | SizeRight | 4
    }

    public delegate void AxisEventHandler(object sender, AxisEventArgs e);
    public class AxisEventArgs : EventArgs { public AxisEventArgs(Axis axis) { Axis = axis; } public Axis Axis { get; private set; } }

    public delegate void GetTipEventHandler(object sender, GetTipEventArgs e);
    public class GetTipEventArgs : EventArgs { public string Text { get; set; } }

    public delegate void CommandUIEventHandler(object sender, CommandUIEventArgs e);
    public class CommandUIEventArgs : EventArgs
    {
        public CommandUIEventArgs(int id, int subId) { CommandId = id; SubCommandId = subId; }
        public int CommandId { get; private set; }
        public int SubCommandId { get; private set; }
    }

    public delegate void CommandEventHandler(object sender, CommandsEventArgs e);
    public class CommandsEventArgs : EventArgs
    {
        public CommandsEventArgs(int id, int id2, CommandEventNotify notify) { nID = id; nID2 = id2; nNotify = notify; }
        public int nID { get; private set; }
        public int nID2 { get; private set; }
        public CommandEventNotify nNotify { get; private set; }
        public Size size { get; set; }
    }

    public delegate void DrawItemCmdEventHandler(object sender, DrawItemCmdEventArgs e);
    public class DrawItemCmdEventArgs : EventArgs
    {
        public DrawItemCmdEventArgs(Graphics g, Rectangle bounds, int index, int subIndex, int state) { Graphics = g; Bounds = bounds; Index = index; SubIndex = subIndex; State = state; }
        public Rectangle Bounds { get; private set; }
        public Graphics Graphics { get; private set; }
        public int Index { get; private set; }
        public int State { get; private set; }
        public int SubIndex { get; private set; }
    }

    public delegate void MeasureItemCmdEventHandler(object sender, MeasureItemCmdEventArgs e);
    public class MeasureItemCmdEventArgs : EventArgs
    {
        public MeasureItemCmdEventArgs(int index) { Index = index; }
        public int Index { get; private set; }
        public int ItemWidth { get; set; }
    }

}

namespace DravoTec.WinForms.Internal.Highlight
{
    public enum HighlightModes { None = 0 }
    public enum HighlightType { Series, Point, LegendItem }
    public class HighlightEventArgs : EventArgs { public SeriesPointResolver Resolver { get; set; } }
    public class SeriesPointResolver { public SeriesPointResolver(Chart chart, int series, int point) { Chart = chart; Series = series; Point = point; } public Chart Chart { get; private set; } public int Series { get; private set; } public int Point { get; private set; } }
    public class SeriesPointInfo { public int Series { get; set; } public int Point { get; set; } }
    public class HighlightState { }
    public class HighlightManager
    {
        public HighlightState GetState(HighlightType type, SeriesPointInfo info) { return new HighlightState(); }
        public void ApplyHighlight(AttributesBase attributes) { }
    }
}
