/*
 * Numbers the chart's menu commands and popups in one block, from 0x6700 up to the Reserved bound
 * 0x67ff, so that no two of them get the same ID. Values are mostly consecutive and written in
 * hex, with the decimal value in each trailing comment. Drawing features come in groups of three
 * (item, Add, RemoveAll). Line widths and line styles are runs of IDs in which an item's offset
 * from its header gives its number or kind.
 */
using System.Drawing.Design;
using System.Resources;
using System.Windows.Forms.Design;
using System.Windows.Forms.Design.Behavior;

using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
    /// <summary>
    /// Values are fixed by hand, so a new ID must not reuse a taken number and must keep both the
    /// hex and the decimal comment correct.
    /// </summary>
    public enum FinCommandID :
        int
    {
        //
        // commands & popups are all together since there's no other way
        // to assure unique command IDs. however, popup IDs and boundaries are
        // provided just for convenience
        //
        FirstCommand                        = 0x6700,   // 26368
        /// <summary>
        /// 0x67ff is the top of the 256-value block that starts at 0x6700, so every command ID must
        /// fall between FirstCommand and this value.
        /// </summary>
        Reserved                            = 0x67ff,   // 26623

        /// <summary>
        /// This shares 0x6700 with FirstCommand. With duplicate enum values, Enum.ToString on
        /// 0x6700 may return either name, so code that needs a name should not rely on converting
        /// the number back to a string.
        /// </summary>
        ShowPricesAs                        = 0x6700,   // 26368
        Line                                = 0x6701,   // 26369
        HiLowClose                          = 0x6702,   // 26370
        OpenHiLowClose                      = 0x6703,   // 26371
        CandleStick                         = 0x6704,   // 26372
        MovingAverages                      = 0x6705,   // 26373
        SimpleMovingAverage10               = 0x6706,   // 26374
        SimpleMovingAverage50               = 0x6707,   // 26375
        SimpleMovingAverage200              = 0x6708,   // 26376
        PriceStudies                        = 0x6709,   // 26377
        TechnicalStudies                    = 0x670a,   // 26378
        Studies                             = 0x670b,   // 26379
        BollingerBands                      = 0x670c,   // 26380
        Envelopes                           = 0x670d,   // 26381
        Volume                              = 0x670e,   // 26382
        OnBalanceVolume                     = 0x670f,   // 26383
        MoneyFlowIndex                      = 0x6710,   // 26384
        MACD                                = 0x6711,   // 26385
        RelativeStrengthIndex              = 0x6712,   // 26386
        DrawingFeatures                     = 0x6713,   // 26387
        /// <summary>
        /// Ten groups of three run from here to 0x6731, in the same order as AnalyticalDrawing.
        /// Each item ID equals GannFan + 3 × its AnalyticalDrawing value. For example, TrendLine is
        /// 9, which gives 0x6714 + 27 = 0x672F. Add is item + 1 and RemoveAll is item + 2.
        /// </summary>
        GannFan                             = 0x6714,   // 26388
        AddGannFan                          = 0x6715,   // 26389
        RemoveAllGannFan                    = 0x6716,   // 26390
        FibArc                              = 0x6717,   // 26391
        AddFibArc                           = 0x6718,   // 26392
        RemoveAllFibArc                     = 0x6719,   // 26393
        FibFan                              = 0x671a,   // 26394
        AddFibFan                           = 0x671b,   // 26395
        RemoveAllFibFan                     = 0x671c,   // 26396
        FibRetracements                     = 0x671d,   // 26397
        AddFibRetracements                  = 0x671e,   // 26398
        RemoveAllFibRetracements            = 0x671f,   // 26399
        FibTimeZone                         = 0x6720,   // 26400
        AddFibTimeZone                      = 0x6721,   // 26401
        RemoveAllFibTimeZone                = 0x6722,   // 26402
        MidPointTirone                      = 0x6723,   // 26403
        AddMidPointTirone                   = 0x6724,   // 26404
        RemoveAllMidPointTirone             = 0x6725,   // 26405
        MeanTirone                          = 0x6726,   // 26406
        AddMeanTirone                       = 0x6727,   // 26407
        RemoveAllMeanTirone                 = 0x6728,   // 26408
        ResistanceLines                     = 0x6729,   // 26409
        AddResistanceLines                  = 0x672a,   // 26410
        RemoveAllResistanceLines            = 0x672b,   // 26411
        QuadLines                           = 0x672c,   // 26412
        AddQuadLines                        = 0x672d,   // 26413
        RemoveAllQuadLines                  = 0x672e,   // 26414
        TrendLine                           = 0x672f,   // 26415
        AddTrendLine                        = 0x6730,   // 26416
        RemoveAllTrendLine                  = 0x6731,   // 26417
        /// <summary>
        /// This follows directly after the ten groups: 0x6714 + 30 = 0x6732.
        /// </summary>
        RemoveAllDrawingFeatures            = 0x6732,   // 26418
        Legend                              = 0x6733,   // 26419
        Crosshairs                          = 0x6734,   // 26420
        ZoomIn                              = 0x6735,   // 26421
        ZoomOut                             = 0x6736,   // 26422
        DrawingFeatureUI                    = 0x6737,   // 26423
        DrawingFeatureProperties            = 0x6738,   // 26424
        DrawingFeatureHide                  = 0x6739,   // 26425
        DrawingFeatureRemove                = 0x673a,   // 26426
        DrawingFeatureLineWidth             = 0x673b,   // 26427
        /// <summary>
        /// Width n has the ID DrawingFeatureLineWidth + n. For example, width 3 gives 0x673b + 3 =
        /// 0x673e. This covers widths 1 to 6.
        /// </summary>
        DrawingFeatureLineWidth1            = 0x673c,   // 26428
        DrawingFeatureLineWidth2            = 0x673d,   // 26429
        DrawingFeatureLineWidth3            = 0x673e,   // 26430
        DrawingFeatureLineWidth4            = 0x673f,   // 26431
        DrawingFeatureLineWidth5            = 0x6740,   // 26432
        DrawingFeatureLineWidth6            = 0x6741,   // 26433
        DrawingFeatureLineStyle             = 0x6742,   // 26434
        /// <summary>
        /// Styles run from Solid to DashDotDot at 0x6743 to 0x6747. For the first four, the ID is
        /// Solid's ID plus the LineStyleKind value; Dash is 1, which gives 0x6744. DashDotDot has
        /// no LineStyleKind counterpart.
        /// </summary>
        DrawingFeatureLineStyleSolid        = 0x6743,   // 26435
        DrawingFeatureLineStyleDash         = 0x6744,   // 26436
        DrawingFeatureLineStyleDot          = 0x6745,   // 26437
        DrawingFeatureLineStyleDashDot      = 0x6746,   // 26438
        DrawingFeatureLineStyleDashDotDot   = 0x6747,   // 26439
        /// <summary>
        /// This takes the previous value + 1, which is 0x6748 (26440), one past the last real
        /// command. Adding a command in front of it moves this value up, and the value must stay
        /// below Reserved.
        /// </summary>
        LastCommand,
    }
}
