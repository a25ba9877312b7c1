using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a performance study.
	/// </summary>
	[Study("performance", AnalyticalStudy.Performance)]
	public class Performance : NonPricesStudy {
		/// <summary>
		/// Create a new <see cref="Performance">Performance</see> instance.
		/// </summary>
		public Performance() {
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, 
			IDataArrayEx results, int resultsRowIdx, int period, bool close) {
			CalculatePerformance(prices, pricesRowIdx, results, resultsRowIdx, period, close);
		}

		/// <exclude/>
		internal static void CalculatePerformance(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results, 
			int resultsRowIdx, int period, bool closeValues) {
			if (prices != null && prices.HasData) {
				// Data.Hidden marks a blank point both in the input and in the results, so the first
				// non-blank, non-zero price becomes the base.
				double firstPrice = Data.Hidden;
				for (int i = 0; i < period; i ++) {
					if (prices[pricesRowIdx, i] == Data.Hidden) {
						// This value is a blank value. Ignore.
						results[resultsRowIdx, i] = Data.Hidden;
						continue;
					}
					if (firstPrice == Data.Hidden) {
						results[resultsRowIdx, i] = Data.Hidden;
						// A zero price is never taken as the base, which avoids dividing by zero;
						// the search moves on to the next point.
						if (prices[pricesRowIdx, i] != 0)
							firstPrice = prices[pricesRowIdx, i];
						continue;
					}
					// Percentage change from the base, e.g. base 50 and price 55 give (55 - 50) /
					// 50 * 100 = 10.
					results[resultsRowIdx, i] = (prices[pricesRowIdx, i] - firstPrice) / firstPrice * 100;
				}
			} else {
				// With no price data every result slot is blanked, so no stale values from an
				// earlier run are left.
				for (int i = 0; i < period; i ++)
					results[resultsRowIdx, i] = Data.Hidden;
			}
		}
	}
}
