/*
 * Computes on-balance volume, a running total that gains the bar's volume when the close rises
 * above the previous valid close, loses it when the close falls, and holds when the close is
 * unchanged. Missing closes or volumes produce gaps without disturbing the running state.
 */
namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	[ Study("onbalancevolume", AnalyticalStudy.OnBalanceVolume, GoodSourceDataFlags.Volume) ]
	public class OnBalanceVolume : CloseVolumeStudy {
		public OnBalanceVolume() : base() {}

		internal override void CalculateCloseSeries(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			CalculateOnBalanceVolume(data, closeSeries, volumeSeries, result, resultSeries, count, showIncomplete);
		}

		protected override void CustomizeStudyYAxis(AxisY axis) {
			base.CustomizeStudyYAxis (axis);
			// Set after the base customization, so it takes precedence over any value the base
			// assigned.
			axis.ScaleUnit = 1000.0;
		}

		internal static void CalculateOnBalanceVolume(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			if (data == null || !data.HasData) {
				for (int i = 0; i < count; i++)
					result[resultSeries, i] = 1.0E+108;
				return;
			}
			double p = 1.0E+108;
			double v = 1.0E+108;
			for (int i = 0; i < count; i++) {
				if (data[closeSeries, i] == 1.0E+108 || data[volumeSeries, i] == 1.0E+108) {
					result[resultSeries, i] = 1.0E+108;
					continue;
				}
				// The first valid bar is a gap that seeds the previous close and a running total
				// of zero.
				if (v == 1.0E+108) {
					result[resultSeries, i] = 1.0E+108;
					p = data[closeSeries, i];
					v = 0.0;
					continue;
				}
				// Example: total 500, previous close 10, close 11 and volume 200 give 500 + 200 =
				// 700.
				result[resultSeries, i] = v;
				if (data[closeSeries, i] > p)
					result[resultSeries, i] = result[resultSeries, i] + data[volumeSeries, i];
				else if (data[closeSeries, i] < p)
					result[resultSeries, i] = result[resultSeries, i] - data[volumeSeries, i];
				if (result[resultSeries, i] != 1.0E+108) {
					v = result[resultSeries, i];
					p = data[closeSeries, i];
				}
			}
		}
	}
}
