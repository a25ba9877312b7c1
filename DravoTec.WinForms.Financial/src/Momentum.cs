/*
 * Turns a price row into momentum values: each visible price is divided by the visible price a set
 * number of visible points earlier, then multiplied by 100. CalculateValues passes the instance's
 * Periods to the static CalculateMomentum, which writes Data.Hidden for blank inputs, the warm-up
 * span and zero bases.
 */
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a Momentum study.
	/// </summary>
	[Study("momentum", AnalyticalStudy.Momentum)]
	public class Momentum : PeriodsTechnicalStudy {
		/// <summary>
		/// Create a new <see cref="Momentum">Momentum</see> instance.
		/// </summary>
		public Momentum() {
		}

		/// <summary>
		/// Create a new <see cref="Momentum">Momentum</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public Momentum(int periods) : base(periods) {
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues) {
			CalculateMomentum(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, Periods);
		}

		/// <exclude/>
		internal static void CalculateMomentum(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periods) {
			// With no input every result slot is blanked, so the row never keeps stale values.
			if (prices == null || prices.HasData == false) {
				for (int i = 0; i < period; i ++)
					results[resultsRowIdx, i] = Data.Hidden;
				return;
			}
			int prevIndex = 0, skipped = 0;
			// Leading blanks move prevIndex onto the first visible price and widen the warm-up
			// through skipped.
			while (prevIndex < period && prices[pricesRowIdx, prevIndex] == Data.Hidden) {
				results[resultsRowIdx, prevIndex] = Data.Hidden;
				skipped ++;
				prevIndex ++;
			}
			int firstIndex = prevIndex;
			// Results stay hidden until periods visible prices have passed, and each blank inside
			// extends the span by one. Example: periods 2 and prices H,10,11,12 give hidden at 0
			// to 2, then 12/10*100 = 120 at 3.
			for (; firstIndex < periods + skipped && firstIndex < period; firstIndex ++) {
				if (prices[pricesRowIdx, firstIndex] == Data.Hidden)
					skipped ++;
				results[resultsRowIdx, firstIndex] = Data.Hidden;
			}
			for (; firstIndex < period; firstIndex ++) {
				if (prices[pricesRowIdx, firstIndex] == Data.Hidden) {
					results[resultsRowIdx, firstIndex] = Data.Hidden;
					continue;
				}
				// A zero base would divide by zero, so that point is hidden.
				if (prices[pricesRowIdx, prevIndex] == 0)
					results[resultsRowIdx, firstIndex] = Data.Hidden;
				else
					results[resultsRowIdx, firstIndex] = (prices[pricesRowIdx, firstIndex] / prices[pricesRowIdx, prevIndex]) * 100;
				// prevIndex only advances after a visible point, which keeps it periods visible
				// points behind.
				prevIndex ++;
				while (prevIndex < period && prices[pricesRowIdx, prevIndex] == Data.Hidden)
					prevIndex ++;
			}
		}
	}
}
