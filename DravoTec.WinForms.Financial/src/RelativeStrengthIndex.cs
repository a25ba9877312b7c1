/*
 * Computes the Relative Strength Index into one destination series, with 10 periods by default.
 * CalculateRsi first sums gains and losses over an opening window of valid points. It then moves a
 * trailing window forward, adding each new change and subtracting the oldest one. Points equal to
 * the 1e108 marker are skipped and written out as that marker. Each result is 100 - 100 / (1 +
 * gains / losses), or 100 when the window holds no losses.
 */
#define timetrace
#define tracelevel3
using System;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;
using Design = DravoTec.WinForms.Design;
using Drawing2D = System.Drawing.Drawing2D;
using System.Drawing.Design;
using DravoTec.WinForms.Internal.Serialize;
using CWDict;
using Res = DravoTec.WinForms.ResourceDictionary;

namespace DravoTec.WinForms.Financial
{
	//
	// Relative Strength Index
	//
	/// <summary>
	/// Represents the Relative Strength Index analytical indicator.
	/// </summary>
	[Study("rsi", AnalyticalStudy.RelativeStrengthIndex)]
	public class RelativeStrengthIndex: PeriodsTechnicalStudy
	{
		private const double InvalidValue = 1e108;

		/// <summary>
		/// Creates a new instance of the <see cref="RelativeStrengthIndex"/> class.
		/// </summary>
		public RelativeStrengthIndex():base(10)
		{
		}

		/// <summary>
		/// Creates a new instance of the <see cref="RelativeStrengthIndex"/> class with the specified number of periods for calculation.
		/// </summary>
		public RelativeStrengthIndex(int periods):base(periods)
		{
		}

		internal override int DefaultPeriods
		{
			get { return 10; }
		}

		internal override void CalculateValues(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues)
		{
			CalculateRsi(srcArray, srcSeries, destArray, destSeries, nnDataPoints, showIncompleteValues, Periods);
		}

		internal static void CalculateRsi(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues, int periods)
		{
			int i, j, k;
			double pos_change, neg_change, prevValue;

			// prevValue starts as the marker, so the first valid point only seeds it and produces
			// no value.
			prevValue = InvalidValue;

			if(srcArray == null || !srcArray.HasData)
			{
				for(i = 0; i < nnDataPoints; i++)
					destArray[destSeries, i] = InvalidValue;
				return;
			}

			pos_change = neg_change = 0.0;
			k = i = 0;

			// First period: accumulate gains and losses
			while(i < periods + k && i < nnDataPoints)
			{
				double value = srcArray[srcSeries, i];
				if(value == InvalidValue)
				{
					destArray[destSeries, i] = InvalidValue;
					// Each invalid point widens the opening window by one, so the window still
					// spans periods points that are valid.
					k++;
				}
				else if(prevValue == InvalidValue)
				{
					destArray[destSeries, i] = InvalidValue;
					prevValue = value;
				}
				else
				{
					double change = value - prevValue;
					if(change > 0.0)
						pos_change = pos_change + change;
					if(change < 0.0)
						neg_change = neg_change - change;

					if(!showIncompleteValues)
						destArray[destSeries, i] = InvalidValue;
					else if(neg_change == 0.0)
						destArray[destSeries, i] = 100.0;
					else
					{
						// count cancels out of the ratio. For example, gains 3 and losses 1 give
						// 100 - 100 / 4 = 75 whatever count is.
						int count = i + 1 - k;
						destArray[destSeries, i] = 100.0 - 100.0 / (1.0 + pos_change / count / (neg_change / count));
					}
					prevValue = value;
				}
				i++;
			}

			// Start of the trailing window: just past the first valid point
			k = 0;
			while(k < nnDataPoints && srcArray[srcSeries, k] == InvalidValue)
				k++;
			// k now points just past the first valid point. The removal step below skips forward
			// to the next valid point, so the first change dropped is the one between the first
			// two valid points.
			k++;

			while(i < nnDataPoints)
			{
				if(srcArray[srcSeries, i] == InvalidValue)
				{
					destArray[destSeries, i] = InvalidValue;
				}
				else
				{
					double change = srcArray[srcSeries, i] - prevValue;
					if(change > 0.0)
						pos_change = pos_change + change;
					if(change < 0.0)
						neg_change = neg_change - change;

					// Each output uses the window including the change just added, before the
					// oldest change is removed.
					if(neg_change == 0.0)
						destArray[destSeries, i] = 100.0;
					else
						destArray[destSeries, i] = 100.0 - 100.0 / (1.0 + pos_change / periods / (neg_change / periods));

					// Remove the change that leaves the window
					while(k < nnDataPoints && srcArray[srcSeries, k] == InvalidValue)
						k++;
					// j steps back from k to the nearest earlier valid point, so the removed
					// change spans any run of invalid points, the same way changes were added.
					j = k - 1;
					while(j > 0 && srcArray[srcSeries, j] == InvalidValue)
						j--;

					change = srcArray[srcSeries, k] - srcArray[srcSeries, j];
					if(change > 0.0)
						pos_change = pos_change - change;
					if(change < 0.0)
						neg_change = neg_change + change;

					prevValue = srcArray[srcSeries, i];
					k++;
				}
				i++;
			}
		}
	}
}
