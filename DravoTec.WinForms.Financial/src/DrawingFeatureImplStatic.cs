namespace DravoTec.WinForms.Financial
{
    using DravoTec.WinForms;
    using DravoTec.WinForms.Financial.Internal;
    using DravoTec.WinForms.Internal;
    using System;
    using System.Drawing;

    partial class DrawingFeature
    {
        #region Static methods

        /// <summary>
        /// Computes the missing coordinate of a point on the line through two points.
        /// </summary>
        /// <param name="xe">x-coordinate of the first point.</param>
        /// <param name="ye">y-coordinate of the first point.</param>
        /// <param name="xexis">x-coordinate of the second point.</param>
        /// <param name="yaxis">y-coordinate of the second point.</param>
        /// <param name="px">x-coordinate of the point; computed when py is not -1.</param>
        /// <param name="py">y-coordinate of the point; computed from px when -1.</param>
		internal static void ConvertIndexRange(
			int xe, int ye, int xexis, int yaxis, ref int px, ref int py)
		{
			double dxp, dyp;
			// Both spans count endpoints inclusively, so they are never zero: 10 to 20 gives 11,
			// 20 to 10 gives -11, and equal values give 1. For example, (10,100) to (20,120) gives
			// k = 21/11, about 1.909, and px 15 gives py 100 + 9 = 109.
			dxp = xexis - xe + 1;
			if (xe > xexis)
				dxp = -(xe - xexis + 1);
			dyp = yaxis - ye + 1;
			if (ye > yaxis)
				dyp = -(ye - yaxis + 1);
			double k = dyp / dxp;

			// -1 marks the unknown coordinate, so a real y of -1 cannot be passed in.
			if (py == -1)
				py = ye + (int)(k * (px - xe));
			else
				px = xe + (int)((py - ye) / k);
		}

        /// <summary>
        /// Calculates length between two points.
        /// </summary>
        /// <param name="xe">x-coordinate of the first point.</param>
        /// <param name="ye">y-coordinate of the first point.</param>
        /// <param name="xexis">x-coordinate of the second point.</param>
        /// <param name="yaxis">y-coordinate of the second point.</param>
        internal static double CalculateDistance(
            int xe, int ye, int xexis, int yaxis)
        {
            double dxp, dyp;
            dxp = xexis - xe + 1;
            if (xe > xexis)
                dxp = -(xe - xexis + 1);
            dyp = yaxis - ye + 1;
            if (ye > yaxis)
                dyp = -(ye - yaxis + 1);
            // It uses the same inclusive spans, so two identical points give sqrt(2), about 1.414,
            // not 0.
            return Math.Sqrt(dxp * dxp + dyp * dyp);
        }

        /// <summary>
        /// Draws a string at the given percentage of the way between two points.
        /// </summary>
        internal static void DrawTextAtPercent(IGraphicsEx gx, string text, Font font, Brush brush,
            int startPixX, int startPixY, int endPixX, int endPixY, int position)
        {
            Point p = new Point();

            // Integer arithmetic multiplies before dividing. For example, position 50 from 0 to
            // 101 gives 50.
            p.X = startPixX + (endPixX - startPixX) * position / 100;
            p.Y = startPixY + (endPixY - startPixY) * position / 100;

            // NoClip lets labels near the plot edge draw past the layout bounds.
            gx.DrawString(text, font, brush, p.X, p.Y, new StringFormat(StringFormatFlags.NoClip));
        }

        /// <summary>
        /// Gets pixel positions of the highest and lowest values within an index range.
        /// </summary>
        internal void GetPixelBounds(int startIndex, int endIndex, out int highPixX, out int highPixY, out int lowPixX, out int lowPixY)
        {
            // if index sequence is reversed, swap the pointers 
            if (startIndex > endIndex)
                DrawingHelpers.SwapInts(ref startIndex, ref endIndex);

            // The extremes are seeded so the first value always replaces them. If no value
            // compares, as with NaN, iMax and iMin keep their seeded indices.
            double max = double.MinValue;
            double min = double.MaxValue;

            int iMax = endIndex;
            int iMin = startIndex;
			IDataArrayEx y = (IDataArrayEx)((IFinancialSeries)AttachedAnalytical.OwnerChart.Renderer).Values;
			int Series = AttachedAnalytical.OwnerChart.DataBindingSettings.GetSeriesIndex(this.DataSeries);

			for (int i = startIndex; i <= endIndex; i++)
			{
				double y1 = y[Series, i];

                if (y1 > max)
                {
                    max = y1;
                    iMax = i;
                }
                if (y1 < min)
                {
                    min = y1;
                    iMin = i;
                }
			}

            highPixY = AttachedAnalytical.PriceAxis.ValueToPixel(max);
            lowPixY = AttachedAnalytical.PriceAxis.ValueToPixel(min);
            highPixX = AttachedAnalytical.XAxis.ValueToPixel(iMax + 1);
            lowPixX = AttachedAnalytical.XAxis.ValueToPixel(iMin + 1);
        }

        #endregion
    }
}
