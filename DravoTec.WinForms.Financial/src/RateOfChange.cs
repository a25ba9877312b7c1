using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a Rate of Change study.
	/// </summary>
	/// <remarks>
	/// <para>The Rate of Change (ROC), is defined as the amount a time valued series has changed in a given time period.</para>
	/// </remarks>
	[Study("roc", AnalyticalStudy.RateOfChange)]
	public class RateOfChange : PeriodsTechnicalStudy {
		/// <summary>
		/// Create a new <see cref="RateOfChange">RateOfChange</see> instance.
		/// </summary>
		public RateOfChange() : base(ShortPeriods) {
		}

		/// <summary>
		/// Create a new <see cref="RateOfChange">RateOfChange</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public RateOfChange(int periods) : base(periods) {
		}

		internal override int DefaultPeriods {
			get { return ShortPeriods; }
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues) {
			CalculateRateOfChange(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, Periods);
		}

		/// <exclude/>
		internal static void CalculateRateOfChange(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periods) {
			CalculateRateOfChangeCore(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, periods, false);
		}

		/// <exclude/>
		internal static void CalculateRateOfChangeCore(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periods, bool percents) {
			if (prices == null || !prices.HasData) {
				for (int i = 0; i < period; i ++)
					results[resultsRowIdx, i] = Data.Hidden;
				return;
			}

			double firstPrice = Data.Hidden;
			int skipped = 0;
			int index = 0;

			// The warm-up covers the first periods real prices, stretched by the blanks among
			// them.
			for (; index < periods + skipped && index < period; index ++) {
				if (prices[pricesRowIdx, index] == Data.Hidden) {
					results[resultsRowIdx, index] = Data.Hidden;
					skipped ++;
					continue;
				}
				// Warm-up values are measured against the first real price; without closeValues
				// they stay blank.
				if (firstPrice == Data.Hidden)
					firstPrice = prices[pricesRowIdx, index];
				if (!closeValues)
					results[resultsRowIdx, index] = Data.Hidden;
				else if (percents)
					results[resultsRowIdx, index] = (prices[pricesRowIdx, index] - firstPrice)/firstPrice;
				else
					results[resultsRowIdx, index] = prices[pricesRowIdx, index] - firstPrice;
			}

			int prevIndex = 0;
			for (; index < period; index ++) {
				if (prices[pricesRowIdx, index] == Data.Hidden) {
					results[resultsRowIdx, index] = Data.Hidden;
					continue;
				}
				// prevIndex skips blanks, so each change is measured against a real earlier price.
				while (prevIndex < period && prices[pricesRowIdx, prevIndex] == Data.Hidden)
					prevIndex ++;
				// With percents a zero earlier price divides by zero and gives an infinite or NaN
				// result.
				if (percents)
					results[resultsRowIdx, index] = (prices[pricesRowIdx, index] - prices[pricesRowIdx, prevIndex])/prices[pricesRowIdx, prevIndex];
				else
					results[resultsRowIdx, index] = prices[pricesRowIdx, index] - prices[pricesRowIdx, prevIndex];
				// prevIndex and index both step once per real price, so they stay about periods
				// real prices apart.
				prevIndex ++;
			}
		}
	}
}
