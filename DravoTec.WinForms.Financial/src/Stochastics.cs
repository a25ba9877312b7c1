#region Using directives

using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Drawing.Drawing2D;

using DravoTec.WinForms.Financial;
using DravoTec.WinForms.Financial.Internal;

#endregion

#region Imports

#endregion

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Stochastics relate the closing price to the range between the lowest low and 
	/// the highest high of the last n periods (times 100), giving the %K term.  
	/// The %D term is a simple moving average of %K.
	/// </summary>
	[Study("stochastics", AnalyticalStudy.Stochastics, GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Close)]
	public class Stochastics : HighLowCloseStudy
	{
		#region Sub-Indicators

		/// <summary>
		/// series produced by the study
		/// </summary>
		public enum SubIndicator
		{
			/// <summary>
			/// compute %K term
			/// </summary>
			StochasticsK,
			/// <summary>
			/// compute moving average of n samples
			/// </summary>
			StochasticsD
		};

		#endregion

		#region Constants

		/// <summary>
		/// Default window length for the %K term.
		/// </summary>
		internal const int DefaultKPeriods	= 10;

		/// <summary>
		/// Default window length for the %D average.
		/// </summary>
		internal const int DefaultPeriods	= 10;

		#endregion

		#region Fields

		private int kPeriods = DefaultKPeriods;

		private int dPeriods = DefaultPeriods;

		#endregion

		#region Ctors

		public Stochastics()
		{
		}


		/// <summary>
		/// The %D period comes first in the parameter list, before the %K period.
		/// </summary>
		public Stochastics(
			int Dperiods,
			int Kperiods
			)
		{
			kPeriods = Kperiods;
			dPeriods = Dperiods;
		}

		#endregion

		#region Overrides

		internal override void SerializeStudy(
			bool serializing,
			DravoTec.WinForms.Internal.IPersistBase persistBase)
		{
			base.SerializeStudy(serializing, persistBase);

			// Each period is written only when it differs from the given default, and is read back
			// as that default when absent.
			persistBase.Serialize("DPeriods", ref dPeriods, DefaultPeriods);
			persistBase.Serialize("KPeriods", ref kPeriods , DefaultPeriods);
		}

		internal override StudySeriesCollection CreateSeriesCollection()
		{
			StudySeries[] series = CreateSeries(2);
			series[0].Attributes.Line.Style = DashStyle.Solid;
			series[1].Attributes.Line.Style = DashStyle.DashDotDot;

			return new StudySeriesCollection(series);
		}
		internal override void SetSeriesTitle()
		{
			// A title set by the user is kept. Only an unset title gets the resource text.
			if (this.Series[0].Text == null)
				this.Series[0].InternalText = Resources.GetString(this.StudyNameLink + StudyLegendRes + 0);
			if (this.Series[1].Text == null)
				this.Series[1].InternalText = Resources.GetString(this.StudyNameLink + StudyLegendRes + 1);
		}

	    protected override void CustomizeStudyYAxis(AxisY axis)
	    {
	        base.CustomizeStudyYAxis(axis);
	        // %K and %D are percentages, so the axis is pinned to 0–100 rather than scaled to the
	        // data.
	        axis.Min = 0.0;
	        axis.Max = 100.0;
		}

		internal override void CalculateClose(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow,
			int lowRow,
			int closeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete)
		{
			// Both output rows are looked up from this study's own two series, so outRow is not
			// used.
			int kIndicatorIndex = Chart.IndexOfSeries(Series.GetSeries(0));
			int dIndicatorIndex = Chart.IndexOfSeries(Series.GetSeries(1));

			Stochastics.CalculateStochastics(prices, highRow, lowRow, closeRow, 
				yValues, kIndicatorIndex, dIndicatorIndex,
				count, showIncomplete, 
				KPeriods, DPeriods);
		}

		#endregion

		#region Properties
		[DefaultValue(Stochastics.DefaultPeriods)]
		public int KPeriods
		{
			get
			{
				return kPeriods;
			}
			set
			{
				// Setting the same value skips the redraw.
				if(kPeriods == value)
					return;

				kPeriods = value;

				Invalidate(true);
			}
		}

		[DefaultValue(Stochastics.DefaultPeriods)]
		public int DPeriods
		{
			get
			{
				return dPeriods;
			}
			set
			{
				if(dPeriods == value)
					return;

				dPeriods = value;

				Invalidate(true);
			}
		}
		#endregion
		#region Members

		/// <summary>
		/// Fills the %K row of yValues, then writes %D as a simple moving average of that row over
		/// dPeriodCount points. Data.Hidden marks a point with no value, both in the input and in the
		/// output.
		/// </summary>
		internal static void CalculateStochastics(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow,
			int lowRow,
			int closeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int kIndicatorIndex,
			int dIndicatorIndex,
			int count,
			bool showIncomplete,
			int kPeriodCount,
			int dPeriodCount)
		{
			int	currentXValueIndex;
			int	skippedPoints;
			double	minimumValueReceived;
			double	maximumValueReceived;
			int	j;
			// With no source data, only the %K row is blanked and the method returns before %D is
			// computed.
			if (prices == null || !prices.HasData)
			{
				for (currentXValueIndex = 0; currentXValueIndex < count; ++currentXValueIndex)
					yValues[kIndicatorIndex, currentXValueIndex] = Data.Hidden;
				return;
			}
			// Warm-up phase. Each point with a missing high, low or close extends the warm-up by
			// one, so it lasts until kPeriodCount - 1 usable points have been seen or count is
			// reached.
			skippedPoints = 0;
			for (currentXValueIndex = 0; 
				currentXValueIndex < kPeriodCount - 1 + skippedPoints && currentXValueIndex < count; 
				++currentXValueIndex)
			{
				if (prices[lowRow, currentXValueIndex] == Data.Hidden ||
					prices[highRow, currentXValueIndex] == Data.Hidden ||
					prices[closeRow, currentXValueIndex] == Data.Hidden)
				{
					yValues[kIndicatorIndex, currentXValueIndex] = Data.Hidden;
					++skippedPoints;
					continue;
				}
				minimumValueReceived = prices[lowRow, currentXValueIndex];
				maximumValueReceived = prices[highRow, currentXValueIndex];
				// During warm-up the window covers every earlier point back to index 0, skipping
				// points that lack a high or low.
				for (j = 0; j <= currentXValueIndex; ++j)
				{
					if (prices[lowRow, currentXValueIndex - j] == Data.Hidden ||
						prices[highRow, currentXValueIndex - j] == Data.Hidden)
						continue;
					minimumValueReceived = Math.Min(minimumValueReceived, 
						prices[lowRow, currentXValueIndex - j]);
					maximumValueReceived = Math.Max(maximumValueReceived,
						prices[highRow, currentXValueIndex - j]);
				}
				// A flat window would divide by zero, so it yields no value. Warm-up points also
				// yield no value unless showIncomplete is set.
				if (maximumValueReceived == minimumValueReceived || !showIncomplete)
					yValues[kIndicatorIndex, currentXValueIndex] = Data.Hidden;
				else
					yValues[kIndicatorIndex, currentXValueIndex] = 
						(prices[closeRow, currentXValueIndex] - minimumValueReceived) / 
						(maximumValueReceived - minimumValueReceived) * 100.0;
			}
			// Steady phase. The window starts with kPeriodCount points and grows by one for each
			// point inside it that lacks a high or low. So it always spans kPeriodCount usable
			// points, reading back past the skipped ones.
			for (; currentXValueIndex < count; ++currentXValueIndex)
			{
				if (prices[lowRow, currentXValueIndex] == Data.Hidden ||
					prices[highRow, currentXValueIndex] == Data.Hidden ||
					prices[closeRow, currentXValueIndex] == Data.Hidden)
				{
					yValues[kIndicatorIndex, currentXValueIndex] = Data.Hidden;
					continue;
				}
				minimumValueReceived = prices[lowRow, currentXValueIndex];
				maximumValueReceived = prices[highRow, currentXValueIndex];
				skippedPoints = 0;
				for (j = 0; j < kPeriodCount + skippedPoints; ++j)
				{
					if (prices[lowRow, currentXValueIndex - j] == Data.Hidden ||
						prices[highRow, currentXValueIndex - j] == Data.Hidden)
					{
						++skippedPoints;
						continue;
					}
					minimumValueReceived = Math.Min(minimumValueReceived, 
						prices[lowRow, currentXValueIndex - j]);
					maximumValueReceived = Math.Max(maximumValueReceived,
						prices[highRow, currentXValueIndex - j]);
				}
				if (maximumValueReceived == minimumValueReceived)
					yValues[kIndicatorIndex, currentXValueIndex] = Data.Hidden;
				else
					yValues[kIndicatorIndex, currentXValueIndex] = 
						(prices[closeRow, currentXValueIndex] - minimumValueReceived) / 
						(maximumValueReceived - minimumValueReceived) * 100.0;
			}
			// %D is taken from the %K row, so %K must be complete before this call.
			SimpleMovingAverage.CalculateSimple(yValues, kIndicatorIndex, yValues, dIndicatorIndex, count, showIncomplete, dPeriodCount);
		}

		#endregion
	}
}
