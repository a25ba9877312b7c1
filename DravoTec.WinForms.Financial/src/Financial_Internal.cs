/*
 * Holds internal types shared by the financial chart code: a read-only view of a series' values, X
 * values and labels, an OHLC bar and field index, and callback delegates for value lookup, text
 * styling and text drawing.
 */
using System.Drawing;

namespace DravoTec.WinForms.Financial
{
    internal interface IFinancialSeries
    {
        int ValueCount { get; }
        int LabelCount { get; }
        IDataArray Values { get; }
        IDataArray XValues { get; }
        bool HasXValues { get; }
        DravoTec.WinForms.Internal.ILabelCollection Labels();
    }

    /// <summary>
    /// The order here is Open, High, Low, Close (0 to 3). SourceData and GoodSourceDataFlags number
    /// the prices differently, so casting between these enums does not line up.
    /// </summary>
    internal enum PriceField :
        int
    {
        Open = 0,
        High = 1,
        Low = 2,
        Close = 3,
    }

    /// <summary>
    /// As with any out parameter, an implementation must assign displayText, color and style on
    /// every path before returning.
    /// </summary>
    internal delegate void TextStyleProvider( string text, out string displayText, out Color color, out FontStyle style );

    internal enum ChartStage :
        int
    {
        Stage0 = 0,
        Stage1 = 1,
        Stage2 = 2,
        Stage3 = 3,
        Stage4 = 4,
        Stage5 = 5,
        Stage6 = 6,
        Stage7 = 7,
        Stage8 = 8,
        Stage9 = 9,
        Stage10 = 10,
        Stage11 = 11,
        Stage12 = 12,
        Stage13 = 13,
        Stage14 = 14,
    }

    internal interface IValueSeries
    {
        double GetValue( int index );
    }

    internal enum TextAlignment :
        int
    {
        Left = 0,
        Center = 1,
        Right = 2,
    }

    internal enum LineStyleKind :
        int
    {
        Solid = 0,
        Dash = 1,
        Dot = 2,
        DashDot = 3,
    }

    /// <summary>
    /// This is a value type, so assigning or passing a bar copies its four fields; changing a copy
    /// leaves the original unchanged.
    /// </summary>
    internal struct PriceBar
    {
        public double Open;
        public double High;
        public double Low;
        public double Close;
    }

    /// <summary>
    /// The handler reports through its bool result whether value was produced. Extra inputs arrive
    /// untyped in args.
    /// </summary>
    internal delegate bool ValueRequestHandler( int index, IValueSeries series, out double value, object[] args );

    internal delegate void DrawTextHandler( Graphics graphics, Rectangle bounds, Brush textBrush, Brush backBrush, Font font, string text, StringAlignment alignment );
}
