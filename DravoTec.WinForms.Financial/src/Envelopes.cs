using System.ComponentModel;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	[DravoTec.WinForms.Financial.Internal.Study("envelope", AnalyticalStudy.Envelopes)]
	public class Envelopes : DynamicSeriesSMA
	{
		#region Constants
		internal const double DefaultShift = 6.0;
		/// <summary>
		/// Sentinel marking a point with no value; it must match the value the moving average
		/// writes for missing points.
		/// </summary>
		private const double EmptyValue = 1e108;
		#endregion

		public enum SubIndicator
		{
			UpperBand,
			LowerBand
		}

		internal double ShiftValue = Envelopes.DefaultShift;
		public Envelopes() : base()
		{
			// The parameterless constructor sets ten periods directly, matching DefaultPeriods.
			periods = 10;
		}

		public Envelopes(int periods, double shift) : base (periods)
		{
			ShiftValue = shift;
		}

        #region Public members
		internal override int DefaultPeriods
		{
			get { return 10; }
		}

		/// <summary>
		/// The shift of the envelopes from the moving average in %. Default - 6%
		/// </summary>
		[DefaultValue(Envelopes.DefaultShift)]
		public double Shift
		{
			get { return ShiftValue; }
			set
			{
				// Skipping equal values avoids an Invalidate and a recalculation when the shift
				// has not changed.
				if (ShiftValue == value)
					return;
				this.ShiftValue = value;
				Invalidate(true);
			}
		}
        #endregion

		#region IPersistent Members
		internal override void SerializeStudy (bool bSaving, IPersistBase persist)
		{
			base.SerializeStudy (bSaving, persist);
			persist.Serialize("Shift", ref ShiftValue, Envelopes.DefaultShift);
		}
		#endregion

		#region DynamicSeriesSMA Members
		internal override StudySeriesCollection CreateSeriesCollection()
		{
			return new StudySeriesCollection(CreateSeries(2));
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
			// The upper envelope goes to the study's first series and the lower envelope to the
			// next index.
			CalculateEnvelopes(source, sourceIndex, results, upperSeries, lowerSeries, count, ShowIncompleteResult, Periods, Shift);
		}

		/// <summary>
		/// Calculates the envelope values
		/// </summary>
		/// <param name="source">Source data</param>
		/// <param name="sourceSeries">Series of the source data to use</param>
		/// <param name="results">Result array</param>
		/// <param name="upperSeries">Result series of the upper band</param>
		/// <param name="lowerSeries">Result series of the lower band</param>
		/// <param name="count">Count of the source values</param>
		/// <param name="showIncomplete">Flag indicating whether the incomplete results should be shown</param>
		/// <param name="periodCount">The amount of values to use in the calculations</param>
		/// <param name="shift">The shift in % of the bands from the EMA</param>
		internal static void CalculateEnvelopes (IDataArrayEx source, int sourceSeries, IDataArrayEx results, int upperSeries, int lowerSeries, int count, bool showIncomplete, int periodCount, double shift)
		{
			// With no source data both envelopes are filled with the empty sentinel for every
			// index.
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

				// Scratch array with a single row that holds the exponential average.
				IDataArrayEx helpResult = CompactedFinancialData.CreateDataArray(results.Data, 1, count);

				ExponentialMovingAverage.CalculateSimple(source, sourceSeries, helpResult, 0, count, showIncomplete, periodCount);

				// The shift is a percentage. Example: a shift of 6 gives factors 1.06 and 0.94, so
				// an average of 100 yields 106 and 94.
				double upper = 1.0 + shift / 100;
				double lower = 1.0 - shift / 100;

				for (int index = 0; index < count; ++index)
				{
					// Only the average is checked, so a point is empty exactly where the
					// exponential average produced no value.
					if (helpResult[0, index] == EmptyValue)
					{
						results[upperSeries, index] = EmptyValue;
						results[lowerSeries, index] = EmptyValue;
						continue;
					}

					results[upperSeries, index] = helpResult[0, index] * upper;
					results[lowerSeries, index] = helpResult[0, index] * lower;
				}

				helpResult.Clear();
			}
			else
			{
				// A period count of zero or less leaves every point empty.
				for (int index = 0; index < count; ++index)
					results[upperSeries, index] = results[lowerSeries, index] = EmptyValue;
			}
		}
		#endregion
	}
}
