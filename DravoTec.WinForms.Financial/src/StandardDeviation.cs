/*
 * Computes a rolling standard deviation. CalculateStandardDeviation fills a temporary one-row
 * array with simple moving averages over the same periods, then CalculateDeviations measures how
 * recent visible prices spread around each point's average. CalculateStandardDeviation owns the
 * temporary row and clears it only after CalculateDeviations has read it. CalculateDeviations can
 * also be given an average row by any caller.
 */
using System;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a Standard Deviation study.
	/// </summary>
	[Study("stdev", AnalyticalStudy.StandardDeviation)]
	public class StandardDeviation : PeriodsTechnicalStudy {
		/// <summary>
		/// Create a new <see cref="StandardDeviation">StandardDeviation</see> instance.
		/// </summary>
		public StandardDeviation() {
		}

		/// <summary>
		/// Create a new <see cref="StandardDeviation">StandardDeviation</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public StandardDeviation(int periods) : base(periods) {
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues) {
			CalculateStandardDeviation(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, Periods);
		}

		/// <exclude/>
		internal static void CalculateStandardDeviation(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periodsCount) {
			if (prices != null && prices.HasData) {
				// The scratch row is built from results.Data with one row and period columns,
				// which matches the index range read below.
				IDataArrayEx mov = CompactedFinancialData.CreateDataArray(results.Data, 1, period);
				SimpleMovingAverage.CalculateSimple(prices, pricesRowIdx, mov, 0, period, closeValues, periodsCount);
				CalculateDeviations(prices, pricesRowIdx, mov, 0, results, resultsRowIdx, period, closeValues, periodsCount);
				mov.Clear();
				mov = null;
			} else {
				for (int i = 0; i < period; i ++)
					results[resultsRowIdx, i] = Data.Hidden;
			}
		}

		/// <exclude/>
		internal static void CalculateDeviations(IDataArrayEx prices, int pricesRowIdx, 
			IDataArrayEx movingAverages, int movingAveragesRowIdx,
			IDataArrayEx results, int resultsRowIdx, int period, bool closeValues, int periodsCount) {
	
			for (int i = 0; i < period; i ++) {
				// A point with no price or no average has no deviation.
				if (prices[pricesRowIdx, i] == Data.Hidden || movingAverages[movingAveragesRowIdx, i] == Data.Hidden) {
					results[resultsRowIdx, i] = Data.Hidden;
					continue;
				}

				double sum = 0;
				int count = 0;
				int skipped = 0;

				// Walks back from i over periodsCount visible prices; each blank extends the
				// window by one, and the walk stops at the start of the row.
				for (int j = 0; j < periodsCount + skipped; j ++) {
					if (i - j < 0)
						break;
					if (prices[pricesRowIdx, i - j] == Data.Hidden) {
						skipped ++;
						continue;
					}
					// Every price in the window is measured against the average at i, not against
					// its own point's average.
					double diff = prices[pricesRowIdx, i - j] - movingAverages[movingAveragesRowIdx, i];
					sum += diff * diff;
					count ++;
				}

				// A full window is required unless closeValues allows partial results near the
				// start. Example: periodsCount 3, only prices 2 and 4 reachable, average 3: sum 2,
				// count 2, result sqrt(1) = 1.
				if (count == periodsCount || closeValues)
					results[resultsRowIdx, i] = System.Math.Sqrt(sum/count);
				else
					results[resultsRowIdx, i] = Data.Hidden;
			}
		}
	}
}
