using System.ComponentModel;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	[DravoTec.WinForms.Financial.Internal.Study("bollinger", AnalyticalStudy.BollingerBands)]
	public class BollingerBands : DynamicSeriesSMA
	{
		#region Constants
		internal const double DefaultDeviations = 2.0;
		/// <summary>
		/// Sentinel marking a point with no value; every input check and every empty output
		/// compares against or writes this exact number.
		/// </summary>
		private const double EmptyValue = 1e108;
		#endregion

		public enum SubIndicator
		{
			UpperBand,
			LowerBand
		}

		internal double DeviationValue = BollingerBands.DefaultDeviations;
		public BollingerBands() : base()
		{
			// The parameterless constructor sets ten periods directly, matching DefaultPeriods.
			periods = 10;
		}

		public BollingerBands(int periods, double deviations) : base (periods)
		{
			DeviationValue = deviations;
		}

		#region Public members
		internal override int DefaultPeriods
		{
			get { return 10; }
		}

		/// <summary>
		/// Settings of + and - standard deviations around the movin average. Default value 2.0
		/// </summary>
		[DefaultValue(BollingerBands.DefaultDeviations)]
		public double Deviations
		{
			get { return DeviationValue; }
			set
			{
				// Skipping equal values avoids an Invalidate and a recalculation when the setting
				// has not changed.
				if (DeviationValue == value)
					return;
				this.DeviationValue = value;
				Invalidate(true);
			}
		}
		#endregion

		#region IPersistent Members
		internal override void SerializeStudy (bool bSaving, IPersistBase persist)
		{
			base.SerializeStudy (bSaving, persist);
			// Stored only when it differs from the default, so the default constant and the
			// DefaultValue attribute must stay equal.
			persist.Serialize ("Deviations", ref DeviationValue, BollingerBands.DefaultDeviations);
		}
		#endregion

		#region DynamicSeriesSMA Members
		internal override StudySeriesCollection CreateSeriesCollection()
		{
			StudySeries[] list = CreateSeries(2);
			return new StudySeriesCollection(list);
		}

		internal override void SetSeriesTitle()
		{
			base.SetSeriesTitle();

			if (Series [0].Text == null)
				Series [0].InternalText = Resources.GetString (StudyNameLink + Study.StudyLegendRes + "0");
			if (Series [1].Text == null)
				Series [1].InternalText = Resources.GetString (StudyNameLink + Study.StudyLegendRes + "1");
		}
		#endregion

		#region StandardStudy Members
		internal override void CalculateValues (IDataArrayEx source, int sourceIndex, IDataArrayEx results, int resultIndex, int count, bool showIncomplete)
		{
			int upperSeries = this.Chart.IndexOfSeries(Series.GetSeries(0));
			int lowerSeries = upperSeries + 1;
			// The upper band goes to the study's first series and the lower band to the next index,
			// so the two results are always adjacent.
			CalculateBands(source, sourceIndex, results, upperSeries, lowerSeries, count, ShowIncompleteResult, Periods, Deviations);
		}

		/// <summary>
		/// Calculates the Bollinger band values
		/// </summary>
		/// <param name="source">Source data</param>
		/// <param name="sourceSeries">Series of the source data to use</param>
		/// <param name="results">Result array</param>
		/// <param name="upperSeries">Result series of the upper band</param>
		/// <param name="lowerSeries">Result series of the lower band</param>
		/// <param name="count">Count of the source values</param>
		/// <param name="showIncomplete">Flag indicating whether the incomplete results should be shown</param>
		/// <param name="periodCount">The amount of values to use in the calculations</param>
		/// <param name="deviation">The deviation of the bands</param>
		internal static void CalculateBands (IDataArrayEx source, int sourceSeries, IDataArrayEx results, int upperSeries, int lowerSeries, int count, bool showIncomplete, int periodCount, double deviation)
		{
			// With no source data both bands are filled with the empty sentinel for every index
			// instead of being left unchanged.
			if (source == null || !source.HasData)
			{
				for (int index = 0; index < count; ++index)
				{
					results[upperSeries, index] = EmptyValue;
					results[lowerSeries, index] = EmptyValue;
				}
				return;
			}

			if (periodCount > 0)
			{ // try to calc

				// Scratch array with two rows: row 0 holds the moving average and row 1 the
				// standard deviation over the same periods.
				IDataArrayEx helpResult = CompactedFinancialData.CreateDataArray(results.Data, 2, count);

				SimpleMovingAverage.CalculateSimple(source, sourceSeries, helpResult, 0, count, showIncomplete, periodCount);
				StandardDeviation.CalculateStandardDeviation(source, sourceSeries, helpResult, 1, count, showIncomplete, periodCount);

				for (int index = 0; index < count; ++index)
				{
					// A band is produced only where the source point, the average and the
					// deviation all exist; otherwise both bands stay empty.
					if (source[sourceSeries, index] == EmptyValue || helpResult[0, index] == EmptyValue || helpResult[1, index] == EmptyValue)
					{
						results[upperSeries, index] = EmptyValue;
						results[lowerSeries, index] = EmptyValue;
						continue;
					}

					// Example: average 50, deviation 3 and width 2.0 give bands of 56 and 44.
					double res = deviation * helpResult[1, index];
					results[upperSeries, index] = helpResult[0, index] + res;
					results[lowerSeries, index] = helpResult[0, index] - res;
				}

				helpResult.Clear();
			}
			else
			{
				// A period count of zero or less cannot form an average, so every point is left
				// empty.
				for (int index = 0; index < count; ++index)
					results[upperSeries, index] = results[lowerSeries, index] = EmptyValue;
			}
		}
		#endregion
	}
}
