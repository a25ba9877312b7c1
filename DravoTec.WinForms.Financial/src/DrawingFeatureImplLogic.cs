namespace DravoTec.WinForms.Financial
{
    using DravoTec.WinForms;
    using DravoTec.WinForms.Financial.Internal;
    using DravoTec.WinForms.Internal;
    using System;
    using System.Windows.Forms;

    partial class DrawingFeature
    {
        /// <summary>
        /// Detects whether data source can be used for calculation.
        /// </summary>
		/// <param name="priceSeries">Price series</param>
        internal virtual bool HasSeriesData(int priceSeries)
        {
            // Free draw uses custom prices, so no series is needed.
            if (this.IsFreeDraw)
                return true;

            DataBindingSettings bs = AttachedAnalytical.OwnerChart.DataBindingSettings;
            switch (DataSeries)
            {
                case SourceData.HighPrice:
                    return bs.HasHighSeriesData;
                case SourceData.LowPrice:
                    return bs.HasLowSeriesData;
                case SourceData.OpenPrice:
                    return bs.HasOpenSeriesData;
                case SourceData.ClosePrice:
                    return bs.HasCloseSeriesData;
                case SourceData.Volume:
                    return bs.HasVolumeSeriesData;
                default:
                    // Other values are treated as a series number and are valid in the range [0,
                    // priceSeries).
                    int series = (int)DataSeries;
                    return (series >= 0 && series < priceSeries);
            }
		}

		/// <summary>
		/// Event is called when the any data parameter is changed
		/// </summary>
		internal virtual void MarkDirty()
		{
			// The flag is set even when hidden, detached or inactive, so the next Recalculate
			// still picks up the change.
			IsDirty = true;
			if (!Visible || !IsAttached || !AttachedAnalytical.IsActive)
				return;
			if (AttachedAnalytical.AutoRecalc)
				Recalculate();
		}

        /// <summary>
        /// Calculates bounding indices.
		/// </summary>
		internal virtual void ComputeIndexRange()
		{
			IFinancialSeries data = AttachedAnalytical.OwnerChart.Renderer;
			// With X values each end takes the first point whose X is at least the requested
			// value, or the last point if none is. The drawn X snaps to that point. For example,
			// with X values 10, 20, 30, a request of 15 gives index 1 and X 20, and 35 gives index
			// 2.
			if (data.HasXValues)
			{
				StartIndex = EndIndex = -1;
				IDataArrayEx col = (IDataArrayEx)data.XValues;
				for (int i = 0; i < data.ValueCount; i++)
				{
					if (StartIndex == -1 && col[0, i] >= StartXValue)
						StartIndex = i;
					if (EndIndex == -1 && col[0, i] >= EndXValue)
						EndIndex = i;
					if (StartIndex != -1 && EndIndex != -1)
						break;
				}

				if (StartIndex == -1)
					StartIndex = data.ValueCount - 1;
				if (EndIndex == -1)
					EndIndex = data.ValueCount - 1;

				startX = col[0, StartIndex];
				endX = col[0, EndIndex];
			}
			else
			{
				// Without X values the X value is a point index, truncated and clamped to [0,
				// ValueCount], so 7.8 becomes 7 and -3 becomes 0.
				StartIndex = (int)StartXValue;
				StartIndex = Math.Min(StartIndex, data.ValueCount);
                StartIndex = Math.Max(StartIndex, 0);
				startX = StartIndex;

				EndIndex = (int)EndXValue;
				EndIndex = Math.Min(EndIndex, data.ValueCount);
				EndIndex = Math.Max(EndIndex, 0);
				endX = EndIndex;
			}
        }

        /// <summary>
        /// Retrieves the price values from the source data (or the custom prices) to compute relevant drawing coordinates.
        /// </summary>
        /// <param name="start">flag denoting which of the prices are used for calculation</param>
        internal virtual void UpdateCachedValues(bool start)
        {
            // Free draw keeps the custom price. Otherwise the price is read from the selected
            // series at the bounding index.
            double value = start ? CustomStartPrice : CustomEndPrice;

			if (!IsFreeDraw)
			{
                int index = start ? StartIndex : EndIndex;
                IDataArrayEx values = (IDataArrayEx)((IFinancialSeries)AttachedAnalytical.OwnerChart.Renderer).Values;
                int series = AttachedAnalytical.OwnerChart.DataBindingSettings.GetSeriesIndex(DataSeries);
                value = values[series, index];
            }

            if (start)
				this.startValue = value;
			else
				this.endValue = value;
        }

        #region Refresh Prices

        /// <summary>
        /// Calculates drawing coordinates on chart surface for internal use.
        /// </summary>
        internal virtual void UpdatePixelPoints()
        {
            this.StartPoint.Y = AttachedAnalytical.PriceAxis.ValueToPixel(startValue);
            // The X axis is given index + 1, so point 0 maps to axis value 1.
            this.StartPoint.X = AttachedAnalytical.XAxis.ValueToPixel(StartIndex + 1);
            this.EndPoint.Y = AttachedAnalytical.PriceAxis.ValueToPixel(endValue);
            this.EndPoint.X = AttachedAnalytical.XAxis.ValueToPixel(EndIndex + 1);
        }

        /// <summary>
        /// Recalculate internal parameters for rendering purposes.
        /// </summary>
        internal virtual void RefreshPixelPoints()
        {
            // Kept as a separate step so that derived shapes can extend pixel recalculation.
            this.UpdatePixelPoints();
        }

        #endregion Refresh Prices
    }
}
