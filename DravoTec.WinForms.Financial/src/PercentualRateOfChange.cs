using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial {
	/// <summary>
	/// Add a Percentual Rate of Change (ROCP) study.
	/// </summary>
	/// <remarks>
	/// <para>
	/// Percentual Rate of Change (ROCP) is defined as the PERCENTAGE change
	/// a time valued series has changed in a given time period.
	/// </para>
	/// <para>
	/// The percentage for a given period is computed by taking the current series
	/// value and subtracting the previously known price, then dividing by the previously known series value.
	/// </para>
	/// </remarks>
	[Study("rocp", AnalyticalStudy.PercentualRateOfChange)]
	public class PercentualRateOfChange : RateOfChange {
		/// <summary>
		/// Create a new <see cref="PercentualRateOfChange">PercentualRateOfChange</see> instance.
		/// </summary>
		public PercentualRateOfChange() {
		}
		/// <summary>
		/// Create a new <see cref="PercentualRateOfChange">PercentualRateOfChange</see> instance
		/// using the specified periods.
		/// </summary>
		/// <param name="periods">Number of periods to consider for calculations.</param>
		public PercentualRateOfChange(int periods) : base(periods) {
		}

		/// <exclude/>
		protected override void CustomizeStudyYAxis(AxisY axis) {
			base.CustomizeStudyYAxis (axis);
			// Results come out as fractions, e.g. 0.05 for a 5% rise, and the axis formats them as
			// percentages.
			axis.LabelsFormat.Format = AxisFormat.Percentage;
		}

		internal override void CalculateValues(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues) {
			CalculateRateOfChange(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, Periods);
		}

		internal static void CalculateRateOfChange(IDataArrayEx prices, int pricesRowIdx, IDataArrayEx results,
			int resultsRowIdx, int period, bool closeValues, int periods) {
			// Same algorithm as RateOfChange, but each change is divided by the earlier price.
			RateOfChange.CalculateRateOfChangeCore(prices, pricesRowIdx, results, resultsRowIdx, period, closeValues, periods, true);
		}
	}
}
