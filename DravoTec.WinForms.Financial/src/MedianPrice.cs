using System;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	[DravoTec.WinForms.Financial.Internal.Study("medianprice", AnalyticalStudy.MedianPrice, DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Low | DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.High)]
	public class MedianPrice : PriceCalculation
	{
		private const double EmptyValue = 1e108;

		#region Implementation of abstract methods
		internal override bool HasValidDataBinding()
		{
			// Both high and low must be bound; the study cannot be calculated from either one
			// alone.
			if (Chart.OwnerChart.DataBindingSettings.HasHighSeriesData && Chart.OwnerChart.DataBindingSettings.HasLowSeriesData)
				return true;

			return false;
		}

		internal override void CalculateValues (IDataArrayEx source, int sourceIndex, IDataArrayEx results, int resultSeries, int count, bool showIncomplete)
		{
			int highSeries = Chart.OwnerChart.DataBindingSettings.HighSeries;
			int lowSeries = Chart.OwnerChart.DataBindingSettings.LowSeries;
			CalculateMedianPrice(source, highSeries, lowSeries, results, resultSeries, count);
		}

		/// <summary>
		/// Calculates the median price
		/// </summary>
		/// <param name="source">Source data</param>
		/// <param name="highSeries">Index of the source series containign the high value</param>
		/// <param name="lowSeries">Index of the source series containing the low value</param>
		/// <param name="results">Calculation results</param>
		/// <param name="resultSeries">Index of the calculation results series</param>
		/// <param name="count">The amount of values to be calculated</param>
		internal static void CalculateMedianPrice (IDataArrayEx source, int highSeries, int lowSeries, IDataArrayEx results, int resultSeries, int count)
		{
			// With no source data every result is set to the sentinel, so count points are always
			// written.
			if (source == null || !source.HasData)
			{
				for (int index = 0; index < count; index++)
					results [resultSeries, index] = EmptyValue;
				return;
			}

			for (int index = 0; index < count; ++index)
			{
				// If either input is missing the result is empty instead of being averaged with
				// the sentinel. Example: high 12 and low 8 give 10.
				if (source [highSeries, index] == EmptyValue || source [lowSeries, index] == EmptyValue)
					results [resultSeries, index] = EmptyValue;
				else
					results[resultSeries, index] = (source[highSeries, index] + source[lowSeries, index]) / 2;
			}
		}
		#endregion
	}
}
