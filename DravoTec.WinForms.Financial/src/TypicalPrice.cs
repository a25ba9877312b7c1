using System;
using System.CodeDom;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	[DravoTec.WinForms.Financial.Internal.Study("typicalprice", AnalyticalStudy.TypicalPrice, DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Low | DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.High | DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Close)]
	public class TypicalPrice : PriceCalculation
	{
		private const double EmptyValue = 1e108;

		#region Implementation of abstract methods
		internal override bool HasValidDataBinding()
		{
			// High, low and close must all be bound before the typical price can be calculated.
			return (Chart.OwnerChart.DataBindingSettings.HasHighSeriesData && Chart.OwnerChart.DataBindingSettings.HasLowSeriesData && Chart.OwnerChart.DataBindingSettings.HasCloseSeriesData);
		}

		internal override void CalculateValues (IDataArrayEx source, int sourceIndex, IDataArrayEx results, int resultSeries, int count, bool showIncomplete)
		{
			int highSeries = Chart.OwnerChart.DataBindingSettings.HighSeries;
			int lowSeries = Chart.OwnerChart.DataBindingSettings.LowSeries;
			int closeSeries = Chart.OwnerChart.DataBindingSettings.CloseSeries;
			CalculateTypicalPrice(source, highSeries, lowSeries, closeSeries, results, resultSeries, count);
		}

		/// <summary>
		/// Calculates the typical price
		/// </summary>
		/// <param name="source">Source data</param>
		/// <param name="highSeries">Index of the source series containing the high value</param>
		/// <param name="lowSeries">Index of the source series containing the low value</param>
		/// <param name="closeSeries">Index of the source series containing the close value</param>
		/// <param name="results">Calculation results</param>
		/// <param name="resultSeries">Index of the calculation results series</param>
		/// <param name="count">The amount of values to be calculated</param>
		internal static void CalculateTypicalPrice (IDataArrayEx source, int highSeries, int lowSeries, int closeSeries, IDataArrayEx results, int resultSeries, int count)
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
				// Any missing input leaves the point empty. Example: high 12, low 8 and close 10
				// give 30 / 3 = 10.
				if (source [highSeries, index] == EmptyValue || source [lowSeries, index] == EmptyValue || source [closeSeries, index] == EmptyValue)
					results [resultSeries, index] = EmptyValue;
				else
                    results [resultSeries, index] = (source [highSeries, index] + source [lowSeries, index] + source [closeSeries, index]) / 3;
			}
		}
		#endregion
	}
}
