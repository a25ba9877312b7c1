/*
 * Computes the negative and positive volume indexes, each with a moving-average signal line. Both
 * classes share one static loop in NegativeVolumeIndex, whose final flag picks whether a fall or a
 * rise in volume lets the index move; PositiveVolumeIndex only passes false. Each study owns two
 * chart series, the index first and its average second. CalculateCloseSeries looks up both
 * positions itself instead of using the single result series it is given.
 */
namespace DravoTec.WinForms.Financial {
	using System.Drawing.Drawing2D;
	using System.ComponentModel;
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	[ Study("negativevolumeindex", AnalyticalStudy.NegativeVolumeIndex, GoodSourceDataFlags.Volume) ]
	public class NegativeVolumeIndex : CloseVolumeStudy {
        internal const int DefaultPeriods = 10;
        internal const double DefaultStartValue = 1000.0;
		/// <summary>
		/// Length of the simple moving average drawn as the second series; zero makes both outputs
		/// the missing-point marker for every bar.
		/// </summary>
		internal int periods = DefaultPeriods;
        internal double startValue = DefaultStartValue;  // initial value of index

		public NegativeVolumeIndex() : base() {}
        public NegativeVolumeIndex(double startvalue, int periods) {
            startValue = startvalue;
            this.periods = periods;
        }

        internal override void SerializeStudy(bool write, DravoTec.WinForms.Internal.IPersistBase s) {
            base.SerializeStudy(write, s);
            s.Serialize("StartValue", ref startValue, NegativeVolumeIndex.DefaultStartValue);
            s.Serialize("Periods", ref periods, DefaultPeriods);
        }

		internal override StudySeriesCollection CreateSeriesCollection() {
			// Series order matters: CalculateCloseSeries reads position 0 as the index and
			// position 1 as the average.
			StudySeries[] sa = this.CreateSeries(2);
			sa[0].Attributes.Line.Style = DashStyle.Solid;
			sa[1].Attributes.Line.Style = DashStyle.DashDotDot;
			return new StudySeriesCollection(sa);
		}

		internal override void SetSeriesTitle() {
            // Titles are filled from resources only when Text is null, so a legend text already
            // set is kept.
            if (this.Series[0].Text == null)
                this.Series[0].InternalText = Resources.GetString(StudyNameLink + Study.StudyLegendRes + "0");
            if (this.Series[1].Text == null)
                this.Series[1].InternalText = Resources.GetString(StudyNameLink + Study.StudyLegendRes + "1");
        }

		internal override void CalculateCloseSeries(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			int index = Chart.IndexOfSeries(Series.GetSeries(0));
			int average = Chart.IndexOfSeries(Series.GetSeries(1));
            CalculateNegativeVolumeIndex(data, closeSeries, volumeSeries, result, index, average, count, showIncomplete, startValue, periods);
        }

        [ DefaultValue(DefaultStartValue) ]
        public double StartValue {
            get { return startValue; }
            set {
                // Assigning the current value returns early, so it does not invalidate the study.
                if (startValue == value)
                    return;
                startValue = value;
                Invalidate(true);
            }
        }

        [ DefaultValue(DefaultPeriods) ]
		public int Periods {
			get { return periods; }
			set {
				if (periods == value)
					return;
				periods = value;
				Invalidate(true);
			}
		}
        
		internal static void CalculateNegativeVolumeIndex(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int indexSeries, int averageSeries, int count, 
			bool showIncomplete, double startValue, int periods, bool negative) {
			// 1.0E+108 serves as the missing-point marker here: inputs equal to it are skipped,
			// and outputs set to it are gaps.
			double nan = 1.0E+108;
            
            if (periods == 0) {
                for (int i = 0; i < count; i++)
                    result[indexSeries, i] = result[averageSeries, i] = nan;
                return;
            }
			
            double prev_v = nan, prev_close = nan, prev_value = nan;
            for (int i = 0; i < count; i++) {
                // A missing close or volume gives a gap in the index but leaves the previous
                // values untouched, so the next valid bar compares against the last valid one.
                if (data[volumeSeries, i] == nan || data[closeSeries, i] == nan) {
                    result[indexSeries, i] = nan;
                    continue;
                }
                
                // The first valid bar seeds the index with startValue, because there is no earlier
                // bar to compare against.
                if (prev_value == nan)
                    result[indexSeries, i] = startValue;
                else {
                    // With negative true the index moves on lower volume than the previous valid
                    // bar, with false on higher volume; otherwise the last value is repeated.
                    // Example: previous index 1000, previous close 50, and close 55 with
                    // qualifying volume give 1000 + (55 - 50) / 50 * 1000 = 1100.
                    bool changed = negative ? data[volumeSeries, i] < prev_v : data[volumeSeries, i] > prev_v;
                    if (!changed)
                        result[indexSeries, i] = prev_value;
                    else if (prev_close == 0) {
                        result[indexSeries, i] = nan;
                        continue;
                    }
                    else
                        result[indexSeries, i] = prev_value + (data[closeSeries, i] - prev_close) / prev_close * prev_value;
                }
                
                // These carry the last computed bar forward for the next comparison.
                prev_value = result[indexSeries, i];
                prev_close = data[closeSeries, i];
                prev_v = data[volumeSeries, i];
            }
            
            // Now calculate signal - simple moving average
            SimpleMovingAverage.CalculateSimple(result, indexSeries, result, averageSeries, count, showIncomplete, periods);
        }

		internal static void CalculateNegativeVolumeIndex(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int indexSeries, int averageSeries, int count, 
			bool showIncomplete, double startValue, int periods) {
				// The ten-argument form fixes the flag to true, the falling-volume variant.
				CalculateNegativeVolumeIndex (data, closeSeries, volumeSeries, result, indexSeries, averageSeries, count, showIncomplete, startValue, periods, true);
		}

		/// <summary>
		/// Member order matches the two series built in CreateSeriesCollection: index first,
		/// average second.
		/// </summary>
		public enum SubIndicator {
			VolumeIndex,
			MovingAverage
		}
	}

	[ Study("positivevolumeindex", AnalyticalStudy.PositiveVolumeIndex, GoodSourceDataFlags.Volume) ]
	public class PositiveVolumeIndex : NegativeVolumeIndex {
		public PositiveVolumeIndex() : base() {}
        public PositiveVolumeIndex(double startvalue, int periods) : base(startvalue, periods) {}
        
		/// <summary>
		/// Same null-text rule as the base class, with the resource keys formed from this
		/// instance's StudyNameLink.
		/// </summary>
		internal override void SetSeriesTitle() {
            if (this.Series[0].Text == null)
                this.Series[0].InternalText = Resources.GetString(StudyNameLink + Study.StudyLegendRes + "0");
            if (this.Series[1].Text == null)
                this.Series[1].InternalText = Resources.GetString(StudyNameLink + Study.StudyLegendRes + "1");
        }
        /// <summary>
        /// Same series lookup as the base class, but routed to the rising-volume calculation.
        /// </summary>
        internal override void CalculateCloseSeries(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
            int index = Chart.IndexOfSeries(Series.GetSeries(0));
			int average = Chart.IndexOfSeries(Series.GetSeries(1));
            CalculatePositiveVolumeIndex(data, closeSeries, volumeSeries, result, index, average, count, showIncomplete, startValue, periods);
		}

		/// <summary>
		/// Takes the rising-volume branch of the loop shared with the negative volume index.
		/// </summary>
		internal static void CalculatePositiveVolumeIndex(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int indexSeries, int averageSeries, int count, 
			bool showIncomplete, double startValue, int periods) {
				NegativeVolumeIndex.CalculateNegativeVolumeIndex (data, closeSeries, volumeSeries, result, indexSeries, averageSeries, count, showIncomplete, startValue, periods, false);
		}
	}
}
