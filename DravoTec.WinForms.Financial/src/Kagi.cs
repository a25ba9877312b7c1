/*
 * Turns one value series into a Kagi chart. RunChartAlgorith cuts the values into rising and
 * falling segments; a new segment starts each time the price reverses by at least the reversal
 * threshold. Each segment's start value, end value and index go to the supplied handler.
 * AddNewPoint takes those arguments and stores a line-kind code per point in BoxesCount: thick
 * yang, thin yin, or one that changes color partway. DrawOneBox reads that code back to choose
 * pens and to decide whether to split the vertical line. The four pens are shared fields:
 * PaintBeforeDefault builds them, PaintAfterDefault disposes them, and DrawOneBox rebuilds them
 * when yangPen is null.
 */
namespace DravoTec.WinForms.Financial
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using DravoTec.WinForms.Internal;
    using DravoTec.WinForms.Financial.Internal;
    using System.Drawing.Drawing2D;

    /// <summary>
    /// Up points (series index 0) are the yang line and down points (index 1) are the yin line;
    /// DrawOneBox and TrySelectSeries rely on this 0/1 numbering.
    /// </summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public sealed class Kagi : UpDownBox
    {
        /// <summary>
        /// When true, reversalAmount is a percentage of the first valid value; otherwise it is an
        /// absolute price distance.
        /// </summary>
        bool percentualReversal = true;
        double reversalAmount = Kagi.DefaultReversalAmount;
        const bool DefaultPercentualReversal = true;
        const double DefaultReversalAmount = 5;
        const int YangLineWidth = 3;
        const int YinLineWidth = 1;
        /// <summary>
        /// Values equal to this marker are skipped by RunChartAlgorith and never start or extend a
        /// segment.
        /// </summary>
        const double NoValue = 1e108;
        /// <summary>
        /// Shared by every DrawOneBox call during one paint; TrySelectSeries compares pens against
        /// yangPen by identity to tell the series apart.
        /// </summary>
        Pen yangPen, yinPen, yangShadowPen, yinShadowPen;
        /// <summary>
        /// Pixel shift applied to both x and y when drawing the shadow under each line.
        /// </summary>
        int shadowOffset;

        protected internal override Bitmap GetGalleryBitmap()
        {
            return DrawingHelpers.LoadImageResource("Kagi");
        }

        protected internal override string[] GetGalleryString()
        {
            return new string[] { ((IResourceProvider)OwnerChart).GetString("kagi_chart_name") };
        }

        protected internal override GalleryProp GetGalleryProperties(int nGallery)
        {
            return DravoTec.WinForms.Internal.GalleryProp.NoCategories | DravoTec.WinForms.Internal.GalleryProp.XAxisUndefined | DravoTec.WinForms.Internal.GalleryProp.YAxisOHLC | DravoTec.WinForms.Internal.GalleryProp.NoXPoints | DravoTec.WinForms.Internal.GalleryProp.SingleArrayOnly;
        }

        protected internal override object GetGalleryAttr(int nGallery, GalleryAttribute nAttr, object param, PaintMarkBase pms)
        {
            // A zero (default) attribute returns null; every other attribute is handled by the
            // base class.
            if (nAttr != default(GalleryAttribute))
            {
                return base.GetGalleryAttr(nGallery, nAttr, param, pms);
            }
            return null;
        }

        protected internal override void SetDefaults()
        {
            base.SetDefaults();
            this.percentualReversal = true;
            this.reversalAmount = Kagi.DefaultReversalAmount;
        }

        protected internal override void SerializeChart(bool bSaving, IPersistBase pers)
        {
            base.SerializeChart(bSaving, pers);
            // The same call is used for saving and loading, so the order of these two keys must
            // stay the same in both directions.
            pers.Serialize("PercentualReversal", ref this.percentualReversal, Kagi.DefaultPercentualReversal);
            pers.Serialize("ReversalAmount", ref this.reversalAmount, Kagi.DefaultReversalAmount);
        }

        internal override bool PaintBeforeDefault(IGraphicsEx graphics, Rectangle bounds, bool printing, int logX, int logY)
        {
            bool result = base.PaintBeforeDefault(graphics, bounds, printing, logX, logY);
            // Pens are recreated on every paint so that changes to colors or widths since the last
            // paint take effect.
            this.DisposePens();
            this.RebuildPens(false);
            return result;
        }

        internal override bool PaintAfterDefault(IGraphicsEx graphics, Rectangle bounds, bool printing, int logX, int logY)
        {
            bool result = base.PaintAfterDefault(graphics, bounds, printing, logX, logY);
            // Releases the GDI pens after painting; a later DrawOneBox call finds yangPen null and
            // rebuilds them.
            this.DisposePens();
            return result;
        }

        internal override bool AllowSeriesValue(SeriesAttributes attributes, bool allow)
        {
            // Returns true when the line width differs from this series' default (3 for yang, 1
            // for yin); otherwise the line style decides.
            int defaultWidth;
            if (attributes == YangSeries)
            {
                defaultWidth = Kagi.YangLineWidth;
            }
            else
            {
                defaultWidth = Kagi.YinLineWidth;
            }
            if (attributes.Line.Width == defaultWidth)
            {
                return attributes.Line.ShouldSerializeStyle();
            }
            return true;
        }

        protected internal override void DoTradingAnalysis()
        {
        }

        protected internal override void CreateUpDownSeriesObject()
        {
            // Index 0 becomes the yang series and index 1 the yin series, matching the series
            // numbers used in DrawOneBox.
            base.UpPointsAttributes = new KagiSeriesAttributes(this, 0);
            base.DownPointsAttributes = new KagiSeriesAttributes(this, 1);
        }

        protected internal override bool ConfigurePerSeriesAttributes()
        {
            if (!base.ConfigurePerSeriesAttributes())
            {
                return false;
            }
            DravoTec.WinForms.Financial.Internal.IResourceProvider provider;
            SeriesAttributes attributes;
            provider = this.OwnerChart;
            attributes = YangSeries;
            // Yang is drawn 3 pixels wide and yin 1 pixel, and each gets its own legend text and
            // picture.
            attributes.Line.Width = (short)Kagi.YangLineWidth;
            attributes.InternalText = provider.GetString("kagi_series_legendYang");
            LoadSeriesAttributesPicture(attributes, provider.GetBitmap("res.Yang.png"));
            attributes = YinSeries;
            attributes.Line.Width = Kagi.YinLineWidth;
            attributes.InternalText = provider.GetString("kagi_series_legendYin");
            LoadSeriesAttributesPicture(attributes, provider.GetBitmap("res.Yin.png"));
            return true;
        }

        internal override bool AllowSeriesStyle(SeriesAttributes attributes, bool allow)
        {
            // Rejects only the JapaneseCandleBodyAll marker shape, which has no meaning for Kagi
            // lines.
            return ((PointAttributes)attributes).MarkerShape != MarkerShape.JapaneseCandleBodyAll;
        }

        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override JapaneseSeriesAttributes UpPointsSeries
        {
            get { return base.UpPointsSeries; }
        }

        [Browsable(false)]
        [EditorBrowsable(EditorBrowsableState.Never)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override JapaneseSeriesAttributes DownPointsSeries
        {
            get { return base.DownPointsSeries; }
        }

        protected internal override bool DrawOneBox(PaintMarkBase pms, int xVal, int yIni, int yValue, int nBarWidth)
        {
            int xStart, xVertical;
            Pen linePen, shadowPen;
            int offset;
            LineStyleKind kind;
            bool ownsPen, selected;
            bool isYang;
            double low, range, previous;
            int yBreak;
            IDataEx data;
            AttributesBase attributes;
            Point start;
            int nextPoint;

            yBreak = 0;
            data = this.OwnerChart.Renderer.ChartData;
            // Code written by AddNewPoint: Dash is all yang, Solid is all yin, Dot starts yang and
            // turns yin, DashDot starts yin and turns yang.
            kind = (LineStyleKind)this.BoxesCount[pms.m_currentPoint];
            ownsPen = false;
            selected = false;
            // Only the two color-changing kinds need a break point on the vertical line.
            if (kind == LineStyleKind.DashDot || kind == LineStyleKind.Dot)
            {
                low = ((IData)data).Y[0, pms.m_currentPoint];
                range = ((IData)data).Y[1, pms.m_currentPoint] - low;
                previous = ((IData)data).Y[0, pms.m_currentPoint - 1] - low;
                yBreak = yValue - yIni;
                // Maps the previous point's row-0 value onto the pixel span of this vertical line.
                // Example: row 0 = 100, row 1 = 110, previous row 0 = 104, span -50 px gives
                // (int)(4 * -50 / 10) = -20, so the color changes 20 px from yIni.
                yBreak = (int)(previous * yBreak / range);
            }
            // Example with xVal 10 and width 8: xStart is 14, the vertical sits at x 18, and the
            // outgoing horizontal runs to 14 + 8 + 1 = 23.
            xStart = xVal + nBarWidth / 2;
            xVertical = xStart + nBarWidth / 2;
            // Covers calls made outside a paint, after PaintAfterDefault has disposed the pens.
            if (this.yangPen == null)
            {
                this.RebuildPens(pms.m_bDetecting);
            }
            offset = this.shadowOffset;
            // Picks the color of the first part of the line; for Dot and DashDot it changes again
            // after the break.
            isYang = kind == LineStyleKind.Dash || kind == LineStyleKind.Dot;
            if (isYang)
            {
                linePen = this.yangPen;
                shadowPen = this.yangShadowPen;
            }
            else
            {
                linePen = this.yinPen;
                shadowPen = this.yinShadowPen;
            }
            attributes = OwnerChart.Container.GetAttributesBase(isYang ? 0 : 1, pms.m_currentPoint, null);
            if ((pms.m_modeHighlight & GalleryMode.Highlight) != 0)
            {
                pms.m_attributesThis = attributes;
                // A true result means a dim or highlight color is used: a private pen is created
                // with no shadow offset, and it must be disposed at the end.
                if (pms.DimOrHighlight(isYang ? 0 : 1, pms.m_currentPoint, false))
                {
                    linePen = new Pen(attributes.color, linePen.Width);
                    offset = 0;
                    ownsPen = true;
                }
                else
                {
                    pms.m_highlightManager.ApplyHighlight(attributes);
                }
            }
            // The first point has no horizontal joint coming in from a previous vertical.
            if (pms.m_currentPoint > 0)
            {
                this.DrawSegment(pms, linePen, shadowPen, xStart - 1, yIni, xVertical, yIni, offset);
                // In detection mode a hit ends drawing of this box immediately, so the series
                // recorded is the one under the pointer.
                selected = this.TrySelectSeries(pms, linePen);
            }
            if (!selected)
            {
                start = new Point(xVertical, yIni);
                if (yBreak != 0)
                {
                    this.DrawSegment(pms, linePen, shadowPen, start.X, start.Y, xVertical, yIni + yBreak, offset);
                    selected = this.TrySelectSeries(pms, linePen);
                    if (!selected)
                    {
                        // The private highlight pen for the first color is released before the
                        // second color is chosen.
                        if ((pms.m_modeHighlight & GalleryMode.Highlight) != 0 && ownsPen)
                        {
                            linePen.Dispose();
                            if (pms.m_highlightedSeries != -1)
                            {
                                ownsPen = false;
                            }
                        }
                        // DashDot turns yang after the break; Dot turns yin.
                        isYang = kind == LineStyleKind.DashDot;
                        if (isYang)
                        {
                            linePen = this.yangPen;
                            shadowPen = this.yangShadowPen;
                        }
                        else
                        {
                            linePen = this.yinPen;
                            shadowPen = this.yinShadowPen;
                        }
                        if ((pms.m_modeHighlight & GalleryMode.Highlight) != 0 && pms.m_highlightedSeries != -1)
                        {
                            // Highlight state for the second part is taken from the following
                            // point's attributes, under the new series index.
                            nextPoint = pms.m_currentPoint + 1;
                            attributes = OwnerChart.Container.GetAttributesBase(isYang ? 0 : 1, nextPoint, null);
                            pms.m_attributesThis = attributes;
                            if (pms.DimOrHighlight(isYang ? 0 : 1, nextPoint, false))
                            {
                                ownsPen = true;
                            }
                            else
                            {
                                pms.m_highlightManager.ApplyHighlight(attributes);
                            }
                        }
                        if (ownsPen)
                        {
                            // Width comes from the shared pen of the new color, and color from the
                            // attributes looked up last.
                            linePen = new Pen(attributes.color, linePen.Width);
                        }
                        // The rest of the vertical line continues from the break point.
                        start.X = xVertical;
                        start.Y = yIni + yBreak;
                    }
                }
                if (!selected)
                {
                    this.DrawSegment(pms, linePen, shadowPen, start.X, start.Y, xVertical, yValue, offset);
                    selected = this.TrySelectSeries(pms, linePen);
                    // The last point has no horizontal leg leading to a next vertical.
                    if (!selected && pms.m_currentPoint != pms.m_lastPoint)
                    {
                        this.DrawSegment(pms, linePen, shadowPen, xVertical, yValue, xStart + nBarWidth + 1, yValue, offset);
                        selected = this.TrySelectSeries(pms, linePen);
                    }
                }
            }
            // Shared pens are never disposed here; only a pen created in this call is released.
            if (ownsPen)
            {
                linePen.Dispose();
            }
            return selected;
        }

        internal void RebuildPens(bool detecting)
        {
            // When detecting, the pens are created from the series with the detecting flag set,
            // for hit-testing rather than display.
            this.yangPen = DrawingHelpers.CreatePenFromSeries((SeriesAttributes)YangSeries, detecting);
            this.yinPen = DrawingHelpers.CreatePenFromSeries((SeriesAttributes)YinSeries, detecting);
            this.shadowOffset = DrawingHelpers.ClampToMinimumOne((int)YangSeries.Line.Width, (int)YinSeries.Line.Width);
            // One shadow color is picked from the chart background and both series colors, and it
            // is shared by both shadow pens.
            Color shadowColor = DrawingHelpers.PickDistinctColor(((System.Windows.Forms.Control)OwnerChart.AttachedChart).BackColor, ((PointAttributes)UpPointsSeries).Color, ((PointAttributes)DownPointsSeries).Color);
            this.yangShadowPen = DrawingHelpers.CreatePen(shadowColor, (float)UpPointsSeries.Line.Width);
            this.yinShadowPen = DrawingHelpers.CreatePen(shadowColor, (float)DownPointsSeries.Line.Width);
            // Passes each series picture and its color to ChangeJapanesePixels.
            ChangeJapanesePixels((System.Drawing.Bitmap)((PointAttributes)DownPointsSeries).Picture, ((PointAttributes)DownPointsSeries).Color);
            ChangeJapanesePixels((System.Drawing.Bitmap)((PointAttributes)UpPointsSeries).Picture, ((PointAttributes)UpPointsSeries).Color);
        }

        internal void DisposePens()
        {
            DrawingHelpers.DisposePen(ref this.yangPen);
            DrawingHelpers.DisposePen(ref this.yinPen);
            DrawingHelpers.DisposePen(ref this.yangShadowPen);
            DrawingHelpers.DisposePen(ref this.yinShadowPen);
        }

        internal void DrawSegment(PaintMarkBase pms, Pen linePen, Pen shadowPen, int x1, int y1, int x2, int y2, int offset)
        {
            // The shadow is drawn first so the line covers it; during detection only the line is
            // drawn, so only the line can be hit.
            if (!pms.m_bDetecting)
            {
                pms.m_gx.DrawLine(shadowPen, x1 + offset, y1 + offset, x2 + offset, y2 + offset);
            }
            pms.m_gx.DrawLine(linePen, x1, y1, x2, y2);
        }

        internal bool TrySelectSeries(PaintMarkBase pms, Pen pen)
        {
            // DetectCheck is called only in detection mode, so in normal painting this always
            // returns false.
            if (pms.m_bDetecting && pms.DetectCheck())
            {
                int series;
                // Any pen other than the shared yang pen, including a private highlight pen, is
                // reported as series 1 (yin).
                if (pen.Equals(this.yangPen))
                {
                    series = 0;
                }
                else
                {
                    series = 1;
                }
                pms.m_currentSeries = series;
                pms.m_currentSeriesAttributes = series;
                return true;
            }
            return false;
        }

        [NotifyParentProperty(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public KagiSeriesAttributes YangSeries
        {
            get { return (KagiSeriesAttributes)UpPointsSeries; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [NotifyParentProperty(true)]
        public KagiSeriesAttributes YinSeries
        {
            get { return (KagiSeriesAttributes)DownPointsSeries; }
        }

        /// <summary>
        /// Changing either reversal setting recomputes the chart, but only when the value actually
        /// changes.
        /// </summary>
        [DefaultValue(DefaultPercentualReversal)]
        public bool IsPercentualReversal
        {
            get { return this.percentualReversal; }
            set
            {
                if (this.percentualReversal != value)
                {
                    this.percentualReversal = value;
                    RecalculateChart();
                }
            }
        }

        [DefaultValue(DefaultReversalAmount)]
        public double ReversalAmount
        {
            get { return this.reversalAmount; }
            set
            {
                if (this.reversalAmount != value)
                {
                    this.reversalAmount = value;
                    RecalculateChart();
                }
            }
        }

        /// <summary>
        /// Example: amount 5 and base 100 gives 5 * 100 / 100 = 5 in percent mode, and 5 in
        /// absolute mode whatever the base.
        /// </summary>
        internal double GetReversalThreshold(double baseValue)
        {
            if (IsPercentualReversal)
            {
                return this.reversalAmount * baseValue / 100;
            }
            else
            {
                return this.reversalAmount;
            }
        }

        /// <summary>
        /// Returns the number of segments; newpointFunc is called once per segment, and may be null
        /// when only the count is wanted.
        /// </summary>
        protected internal override int RunChartAlgorith(NewPointHandler newpointFunc)
        {
            int extremeIndex, pointCount;
            double value, extreme, startValue, threshold;
            int index, direction;
            IDataArray values, xValues;
            IFinancialSeries series;
            bool useXValues;
            int count, dataSeries;
            bool notify;

            extremeIndex = 0;
            pointCount = 0;
            series = OwnerChart.Renderer;
            values = series.Values;
            xValues = series.XValues;
            useXValues = series.HasXValues;
            count = series.ValueCount;
            dataSeries = OwnerChart.DataBindingSettings.GetSeriesIndex(DataSeries);
            notify = (newpointFunc != null);
            // Returns 0 when there is no valid value. The first valid value is both the first
            // segment's start and the running extreme.
            startValue = extreme = CompactedFinancialData.FindFirstValid(values, dataSeries, count, out index);
            if (index == -1)
            {
                return 0;
            }
            // The threshold is computed once from the first valid value and used for the whole
            // series.
            threshold = this.GetReversalThreshold(extreme);
            // Direction 0 means undecided, 1 rising, 2 falling. While undecided, a move smaller
            // than the threshold leaves the extreme unchanged.
            direction = 0;
            for (index++; index < count; index++)
            {
                value = values[dataSeries, index];
                if (value == Kagi.NoValue)
                {
                    continue;
                }
                if (value > extreme)
                {
                    // Example with threshold 5 and values 100, 103, 106, 104, 100: 103 is too
                    // small a move, 106 sets the direction to rising with extreme 106, 104 is
                    // ignored, and 100 emits the segment (100, 106) and turns the direction to
                    // falling.
                    if ((value - extreme) / threshold >= 1)
                    {
                        // A reversal closes the falling segment at its extreme, and that extreme
                        // becomes the next segment's start.
                        if (direction == 2)
                        {
                            if (notify)
                            {
                                newpointFunc(startValue, extreme, useXValues, useXValues ? xValues[0, extremeIndex] : 0, extremeIndex, pointCount);
                            }
                            pointCount++;
                            startValue = extreme;
                        }
                        direction = 1;
                    }
                    // A rise that is smaller than the threshold during a fall does not move the
                    // extreme.
                    if (direction == 1)
                    {
                        extreme = value;
                        extremeIndex = index;
                    }
                }
                else if (value < extreme)
                {
                    // Mirror of the rising case: a drop of at least the threshold ends a rising
                    // segment.
                    if ((extreme - value) / threshold >= 1)
                    {
                        if (direction == 1)
                        {
                            if (notify)
                            {
                                newpointFunc(startValue, extreme, useXValues, useXValues ? xValues[0, extremeIndex] : 0, extremeIndex, pointCount);
                            }
                            pointCount++;
                            startValue = extreme;
                        }
                        direction = 2;
                    }
                    if (direction == 2)
                    {
                        extreme = value;
                        extremeIndex = index;
                    }
                }
            }
            // The open segment is always emitted at the end. The example above emits (106, 100)
            // and returns 2.
            if (notify)
            {
                newpointFunc(startValue, extreme, useXValues, useXValues ? xValues[0, extremeIndex] : 0, extremeIndex, pointCount);
            }
            pointCount++;
            return pointCount;
        }

        /// <summary>
        /// The kind depends on this segment's direction and on whether it crosses the previous
        /// point's row-0 value. The color the previous segment ended in carries over unless that
        /// crossing happens.
        /// </summary>
        protected internal override void AddNewPoint(double iniValue, double Value, bool bUseXValue, double xValue, int originalDataIndex, int pointIndex)
        {
            LineStyleKind kind, previousKind;
            base.AddNewPoint(iniValue, Value, bUseXValue, xValue, originalDataIndex, pointIndex);
            // The first segment is yin if it falls and yang if it rises or is flat.
            if (pointIndex == 0)
            {
                if (iniValue > Value)
                {
                    kind = LineStyleKind.Solid;
                }
                else
                {
                    kind = LineStyleKind.Dash;
                }
            }
            else
            {
                // Solid and Dot end in yin; Dash and DashDot end in yang.
                previousKind = (LineStyleKind)this.BoxesCount[pointIndex - 1];
                double previousStart = ((IData)OwnerChart.Renderer.ChartData).Y[0, pointIndex - 1];
                if (Value > iniValue)
                {
                    if (Value > previousStart)
                    {
                        // A rise past the previous level while in yin switches to yang partway
                        // (DashDot); if already yang it stays Dash.
                        if (previousKind == LineStyleKind.Solid || previousKind == LineStyleKind.Dot)
                        {
                            kind = LineStyleKind.DashDot;
                        }
                        else
                        {
                            kind = LineStyleKind.Dash;
                        }
                    }
                    else if (previousKind == LineStyleKind.Solid || previousKind == LineStyleKind.Dot)
                    {
                        // A rise that stays below the previous level keeps the current color.
                        kind = LineStyleKind.Solid;
                    }
                    else
                    {
                        kind = LineStyleKind.Dash;
                    }
                }
                else if (Value < previousStart)
                {
                    // A fall below the previous level while in yang switches to yin partway (Dot);
                    // if already yin it stays Solid. An equal start and end value also takes this
                    // falling branch.
                    if (previousKind == LineStyleKind.Dash || previousKind == LineStyleKind.DashDot)
                    {
                        kind = LineStyleKind.Dot;
                    }
                    else
                    {
                        kind = LineStyleKind.Solid;
                    }
                }
                else if (previousKind == LineStyleKind.Dash || previousKind == LineStyleKind.DashDot)
                {
                    kind = LineStyleKind.Dash;
                }
                else
                {
                    kind = LineStyleKind.Solid;
                }
            }
            // DrawOneBox reads this code to choose pens and the break point.
            BoxesCount[pointIndex] = (int)kind;
        }
    }
}
