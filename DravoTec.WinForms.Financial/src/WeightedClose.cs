using System;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	[DravoTec.WinForms.Financial.Internal.Study("weightedclose", AnalyticalStudy.WeightedClose, DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Low | DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.High | DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Close)]
	public class WeightedClose : TypicalPrice
	{
		private const double EmptyValue = 1e108;

		#region Implementation of abstract methods
		internal override void CalculateValues (IDataArrayEx source, int sourceIndex, IDataArrayEx results, int resultSeries, int count, bool showIncomplete)
		{
			int highSeries = Chart.OwnerChart.DataBindingSettings.HighSeries;
			int lowSeries = Chart.OwnerChart.DataBindingSettings.LowSeries;
			int closeSeries = Chart.OwnerChart.DataBindingSettings.CloseSeries;
			CalculateWeightedClose(source, highSeries, lowSeries, closeSeries, results, resultSeries, count);
		}

		/// <summary>
		/// Calculates the weighted close price
		/// </summary>
		/// <param name="source">Source data</param>
		/// <param name="highSeries">Index of the source series containing the high value</param>
		/// <param name="lowSeries">Index of the source series containing the low value</param>
		/// <param name="closeSeries">Index of the source series containing the close value</param>
		/// <param name="results">Calculation results</param>
		/// <param name="resultSeries">Index of the calculation results series</param>
		/// <param name="count">The amount of values to be calculated</param>
		internal static void CalculateWeightedClose (IDataArrayEx source, int highSeries, int lowSeries, int closeSeries, IDataArrayEx results, int resultSeries, int count)
		{
			// With no source data every result is set to the sentinel, so count points are always
			// written.
			if (source == null || !source.HasData)
			{
				for (int index = 0; index < count; ++index)
					results [resultSeries, index] = EmptyValue;
				return;
			}

			for (int index = 0; index < count; ++index)
			{
				// Close counts twice. Example: high 12, low 8 and close 11 give (12 + 8 + 22) / 4
				// = 10.5.
				if (source [highSeries, index] == EmptyValue || source [lowSeries, index] == EmptyValue || source [closeSeries, index] == EmptyValue)
					results [resultSeries, index] = EmptyValue;
				else
					results[resultSeries, index] = (source[highSeries, index] + source[lowSeries, index] + 2.0 * source[closeSeries, index]) / 4.0;
			}
		}
		#endregion
	}
}
