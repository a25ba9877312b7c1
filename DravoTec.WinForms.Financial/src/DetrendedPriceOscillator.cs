using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a Detrended Price Oscillator study.
	/// </summary>
	/// <remarks>
	/// <para>Detrended Price Oscillator (DPO) is an indicator that attempt to reveal price cycles
	/// by removing the trend from price movement.</para>
	/// </remarks>
	[Study("detrended", AnalyticalStudy.DetrendedPriceOscillator)]
	public class DetrendedPriceOscillator : PeriodsTechnicalStudy {
		/// <summary>
		/// Create a new <see cref="DetrendedPriceOscillator">DetrendedPriceOscillator</see> instance.
		/// </summary>
		public DetrendedPriceOscillator() : base(ShortPeriods) {
		}

		/// <summary>
		/// Create a new <see cref="DetrendedPriceOscillator">DetrendedPriceOscillator</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public DetrendedPriceOscillator(int periods) : base(periods) {
		}

		internal override int DefaultPeriods {
			get { return ShortPeriods; }
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues) {
			CalculateDetrendedPriceOscillator(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, Periods);
		}

		/// <exclude/>
		internal static void CalculateDetrendedPriceOscillator(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periods) {
			if (prices == null || !prices.HasData) {
				for (int i = 0; i < period; i ++)
					results[resultsRowIdx, i] = Data.Hidden;
				return;
			}

			IDataArrayEx mov = CompactedFinancialData.CreateDataArray(results.Data, 1, period);
			SimpleMovingAverage.CalculateSimple(prices, pricesRowIdx, mov, 0, period, closeValues, periods);

			// The average is taken from half the period plus one points back, e.g. 10 periods give
			// a shift of 6.
			int shift = periods/2 + 1;
			int firstIndex = -1;
			int skipped = 0;

			// Only the first usable point, where price and average are both present, is needed as
			// the fallback for early values.
			for (int j = 0; j - skipped < shift && j < period; j ++) {
				if (prices[pricesRowIdx, j] == Data.Hidden || mov[0, j] == Data.Hidden) {
					skipped ++;
					continue;
				}
				if (firstIndex == -1)
					firstIndex = j;
			}

			int delayed = 0;
			for (int j = 0; j < period; j ++) {
				if (prices[pricesRowIdx, j] == Data.Hidden || mov[0, j] == Data.Hidden) {
					results[resultsRowIdx, j] = Data.Hidden;
					continue;
				}
				// delayed skips points whose price or average is blank, so it always points at a
				// usable average.
				while (delayed < period && (prices[pricesRowIdx, delayed] == Data.Hidden || mov[0, delayed] == Data.Hidden))
					delayed ++;
				// Once the current point is at least shift points past the delayed one, price
				// minus that earlier average is the result.
				if (j - delayed >= shift) {
					results[resultsRowIdx, j] = prices[pricesRowIdx, j] - mov[0, delayed];
					delayed ++;
				} else if (closeValues)
					results[resultsRowIdx, j] = prices[pricesRowIdx, j] - mov[0, firstIndex];
				else
					results[resultsRowIdx, j] = Data.Hidden;
			}

			mov.Clear();
			mov = null;
		}
	}
}
