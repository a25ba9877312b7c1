/*
 * Computes a price and volume trend. It is a running sum where each bar adds its volume weighted
 * by the fractional change in close since the previous valid bar.
 */
namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	[ Study("pricevoltrend", AnalyticalStudy.PriceAndVolumeTrend, GoodSourceDataFlags.Volume) ]
	public class PriceAndVolumeTrend : CloseVolumeStudy {
		public PriceAndVolumeTrend() : base() {}

		internal override void CalculateCloseSeries(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			CalculatePriceAndVolumeTrend(data, closeSeries, volumeSeries, result, resultSeries, count, showIncomplete);
		}

		internal static void CalculatePriceAndVolumeTrend(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			if (data == null || !data.HasData) {
				for (int i = 0; i < count; i++)
					result[resultSeries, i] = 1.0E+108;
				return;
			}
			// v stays at the 1.0E+108 marker until the first valid bar, which outputs a gap and
			// seeds p with its close and v with 0.
			double p = 1.0E+108;
			double v = 1.0E+108;
			for (int i = 0; i < count; i++) {
				if (data[closeSeries, i] == 1.0E+108 || data[volumeSeries, i] == 1.0E+108) {
					result[resultSeries, i] = 1.0E+108;
				}
				else if (v == 1.0E+108) {
					result[resultSeries, i] = 1.0E+108;
					p = data[closeSeries, i];
					v = 0.0;
				}
				else {
					if (p == 0.0)
						result[resultSeries, i] = 1.0E+108;
					else {
						// Example: p 50, close 55, volume 1000 and v 0 give (55 - 50) / 50 * 1000
						// + 0 = 100.
						result[resultSeries, i] = ((data[closeSeries, i] - p) / p * data[volumeSeries, i]) + v;
						p = data[closeSeries, i];
						v = result[resultSeries, i];
					}
				}
			}
		}
	}
}
