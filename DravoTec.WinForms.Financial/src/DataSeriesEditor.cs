/*
 * Gives each editable series its SourceData code: the four prices go through DrawSeries, and
 * Volume uses SourceData directly.
 */
namespace DravoTec.WinForms.Financial
{
    public enum DataSeriesEditor :
        int
    {
        LowPrice = DrawSeries.LowPrice,
        OpenPrice = DrawSeries.OpenPrice,
        ClosePrice = DrawSeries.ClosePrice,
        HighPrice = DrawSeries.HighPrice,
        Volume = SourceData.Volume
    }
}
