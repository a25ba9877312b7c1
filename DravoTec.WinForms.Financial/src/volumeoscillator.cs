/*
 * Computes a volume oscillator as the difference between a short and a long simple moving average
 * of one volume series. CalculateVolume passes the current ShortPeriod and LongPeriod to the
 * static ComputeOscillator. Changing either property invalidates the study unless the value is the
 * same.
 */
namespace DravoTec.WinForms.Financial {
	using System.ComponentModel;
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	[ Study("volumeoscillator", AnalyticalStudy.VolumeOscillator, GoodSourceDataFlags.Volume) ]
	public class VolumeOscillator : VolumeStudy {
		internal const int DefaultShortPeriod = 5;
		internal const int DefaultLongPeriod = 10;
		int shortPeriod = DefaultShortPeriod;
		int longPeriod = DefaultLongPeriod;

		public VolumeOscillator() : base() {}
		public VolumeOscillator(int shortperiod, int longperiod) {
			shortPeriod = shortperiod;
			longPeriod = longperiod;
		}

		internal override void SerializeStudy(bool write, DravoTec.WinForms.Internal.IPersistBase s) {
			base.SerializeStudy(write, s);
			s.Serialize("ShortPeriod", ref shortPeriod, DefaultShortPeriod);
			s.Serialize("LongPeriod", ref longPeriod, DefaultLongPeriod);
		}

		internal override void CalculateVolume(IDataArrayEx data, int series, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			ComputeOscillator(data, series, result, resultSeries, count, showIncomplete, this.ShortPeriod, this.LongPeriod);
		}

		[ DefaultValue(DefaultShortPeriod) ]
		public int ShortPeriod {
			get { return shortPeriod; }
			set {
				if (shortPeriod == value)
					return;
				shortPeriod = value;
				Invalidate(true);
			}
		}

		[ DefaultValue(DefaultLongPeriod) ]
		public int LongPeriod {
			get { return longPeriod; }
			set {
				if (longPeriod == value)
					return;
				longPeriod = value;
				Invalidate(true);
			}
		}
		
		/// <summary>
		/// Each output point is the short SMA of the volume minus its long SMA. For example, a short
		/// average of 12 and a long average of 10 give 2.
		/// </summary>
		internal static void ComputeOscillator(IDataArrayEx data, int series, IDataArrayEx result, int resultSeries, int count, bool showIncomplete, int shortPeriod, int longPeriod) {
			if (data == null || !data.HasData) {
				for (int i = 0; i < count; i++)
					result[resultSeries, i] = 1.0E+108;
				return;
			}
			// A one-series scratch array of count points holds the short average, so the long
			// average can be written straight into the result series.
			IDataArrayEx shortAverage = CompactedFinancialData.CreateDataArray(result.Data, 1, count);
			SimpleMovingAverage.CalculateSimple(data, series, shortAverage, 0, count, showIncomplete, shortPeriod);
			// The subtraction below reads each long-average point before overwriting it at the
			// same index, so reusing the result series needs no extra copy.
			SimpleMovingAverage.CalculateSimple(data, series, result, resultSeries, count, showIncomplete, longPeriod);
			for (int i = 0; i < count; i++) {
				// A missing source point or a gap in either average leaves the output as the
				// marker.
				if (data[series, i] == 1.0E+108 || shortAverage[0, i] == 1.0E+108 || result[resultSeries, i] == 1.0E+108)
					result[resultSeries, i] = 1.0E+108;
				else
					result[resultSeries, i] = shortAverage[0, i] - result[resultSeries, i];
			}
			// The scratch array is cleared and dropped once the difference is taken.
			shortAverage.Clear();
			shortAverage = null;
		}
	}
}
