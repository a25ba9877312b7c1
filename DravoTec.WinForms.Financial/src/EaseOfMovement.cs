/*
 * Computes the Ease of Movement study from high, low and volume data and shows it as two series: a
 * smoothed ease line and a moving-average signal line. The chart reaches CalculateVolume through
 * the VolumeHighLowStudy base, which supplies the bound volume series index. CalculateVolume looks
 * up the chart row of each sub-series and hands everything to the static ComputeEaseOfMovement.
 * That routine writes raw per-bar values into the signal row as scratch, smooths them into the
 * ease row, then averages the ease row back into the signal row. Periods and SignalPeriods are
 * persisted by SerializeStudy, and changing either one calls Invalidate.
 */
using System.ComponentModel;

using DravoTec.WinForms;
using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;


namespace DravoTec.WinForms.Financial
{
    #region EaseOfMovement
    /// <summary>
    /// The Study attribute registers the study key and flags low, high and volume as the source
    /// data it uses.
    /// </summary>
    [Study("easeofmovement", AnalyticalStudy.EaseOfMovement,
        GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Volume)]
    public class EaseOfMovement : VolumeHighLowStudy
    {
        /// <summary>
        /// Sub indicators.
        /// </summary>
        public enum SubIndicator
        {
            /// <summary>
            /// Ease of movement.
            /// </summary>
            EaseOM = 0,
            /// <summary>
            /// Moving average.
            /// </summary>
            MovingAverage = 1
        }

        internal const int DefaultPeriods = 14;
        internal const int DefaultSignalPeriods = 9;

        /// <summary>
        /// Smoothing value passed to the scaled moving average that turns raw values into the ease
        /// line; no property exposes it and it is not serialized.
        /// </summary>
        internal const int DefaultSmoothing = 3;

        int periods = DefaultPeriods;
        int signalPeriods = DefaultSignalPeriods;

        public EaseOfMovement() { }

        /// <summary>
        /// Stores both periods directly, without the equality check and Invalidate call that the
        /// property setters make.
        /// </summary>
        public EaseOfMovement(int periods, int signalperiods)
        {
            this.periods = periods;
            this.signalPeriods = signalperiods;
        }

        internal override void SerializeStudy(bool store, IPersistBase storage)
        {
            // serialize base
            base.SerializeStudy(store, storage);

            // One call serves both saving and loading, depending on store, through the ref field;
            // each value's default is passed alongside it.
            storage.Serialize("Periods", ref periods, DefaultPeriods);
            storage.Serialize("SignalPeriods", ref signalPeriods, DefaultSignalPeriods);
        }

        internal override StudySeriesCollection CreateSeriesCollection()
        {
            // Two series, indexed by the SubIndicator values 0 and 1; the two line styles let the
            // ease line and the signal line be told apart.
            StudySeries[] retValue = this.CreateSeries(2);

            retValue[(int)SubIndicator.EaseOM].Attributes.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid;
            retValue[(int)SubIndicator.MovingAverage].Attributes.Line.Style = System.Drawing.Drawing2D.DashStyle.DashDotDot;

            return new StudySeriesCollection(retValue);
        }

        protected override void CustomizeStudyYAxis(AxisY axis)
        {
            base.CustomizeStudyYAxis(axis);

            axis.LabelsFormat.Decimals = 3;
        }
        /// <summary>
        /// Fills in the default series titles.
        /// </summary>
        internal override void SetSeriesTitle()
        {
            // Only titles the user has not set (Text still null) are filled in; the resource key
            // ends in the SubIndicator number, 0 or 1.
            if (Series[(int)SubIndicator.EaseOM].Text == null)
            {
                Series[(int)SubIndicator.EaseOM].InternalText =
                    Resources.GetString(StudyNameLink + StudyLegendRes + "0");
            }
            if (Series[(int)SubIndicator.MovingAverage].Text == null)
            {
                Series[(int)SubIndicator.MovingAverage].InternalText =
                    Resources.GetString(StudyNameLink + StudyLegendRes + "1");
            }
        }

        internal override void CalculateVolume(IDataArrayEx high_low, int volume_index, int high_index, int low_index,
            IDataArrayEx dest, int mode, int count, bool incremental)
        {
            // mode is not used here: each sub-series is written into its own dest row, found by
            // asking the chart for that series' index.
            int easeIndex = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.EaseOM));
            int averageIndex = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.MovingAverage));
            ComputeEaseOfMovement(high_low, volume_index, high_index, low_index, dest,
                easeIndex, averageIndex, count, incremental,
                this.Periods, this.SignalPeriods);
        }

        #region User Interface

        /// <summary>
        /// Specifies the periods to use for the ease of movement.
        /// </summary>
		[DefaultValue(DefaultPeriods)]
        public int Periods
        {
            get { return periods; }
            set
            {
                // Setting the same value returns early, so no needless recalculation is requested.
                if (periods == value)
                    return;

                periods = value;
                Invalidate(true);
            }
        }

        /// <summary>
        /// Specifies the periods to use for the 'signal' value.
        /// </summary>
		[DefaultValue(DefaultSignalPeriods)]
        public int SignalPeriods
        {
            get { return signalPeriods; }
            set
            {
                if (signalPeriods == value)
                    return;

                signalPeriods = value;
                Invalidate(true);
            }
        }

        #endregion

        #region EaseOfMovement
        internal static void ComputeEaseOfMovement(IDataArrayEx source, int volume_index, int highIndex, int lowIndex,
            IDataArrayEx dest, int easeIndex, int averageIndex, int count,
            bool incremental, int periods, int signalperiods)
        {
            // With no source data, both output rows are filled with Data.Hidden for every point.
            if (source==null || !source.HasData)
            {
                for (int i=0; i<count; i++)
                    dest[easeIndex, i] = dest[averageIndex, i] = Data.Hidden;
                return;
            }

            // Previous valid high and low; Data.Hidden in dHigh means no valid bar has been seen
            // yet.
            double dHigh = Data.Hidden, dLow = Data.Hidden;
            double value;

            for (int i=0; i<count; i++) 
            {
                // A bar with a missing high, low or volume, or with zero volume (which would
                // divide by zero), leaves the previous high and low untouched, so the next valid
                // bar is compared with the last valid one.
                if (source[lowIndex,i]==Data.Hidden || source[highIndex,i]==Data.Hidden ||
                    source[volume_index,i]==Data.Hidden || source[volume_index,i]==0)
			    {
                    dest[averageIndex, i] = Data.Hidden;
                    continue;
			    }

                // The first valid bar only seeds the previous high and low and gets no value of
                // its own.
                if (dHigh == Data.Hidden)
                {
                    dHigh = source[highIndex, i];
                    dLow = source[lowIndex, i];
                    dest[averageIndex, i] = Data.Hidden;
                    continue;
                }

                // Midpoint move times the bar range, scaled by 10000 and divided by volume. For
                // example, high 12 and low 10 after high 11 and low 9, with volume 5000, gives (11
                // − 10) × 2 × 10000 / 5000 = 4.
                value = (source[highIndex, i] + source[lowIndex, i]) / 2 - (dHigh + dLow) / 2;
                value = value * (source[highIndex, i] - source[lowIndex, i]) * 10000 / source[volume_index, i];
                // The raw value goes into the signal row, which serves as scratch until the final
                // average overwrites it.
                dest[averageIndex, i] = value;
                dHigh = source[highIndex, i];
                dLow = source[lowIndex, i];
            }

            // The order matters. The raw row is first smoothed over periods into the ease row. The
            // ease row is then averaged over signalperiods back into the signal row, replacing the
            // raw values.
            SimpleMovingAverage.CalculateSimpleScaled(dest, averageIndex, dest, easeIndex, count, incremental,
                periods, DefaultSmoothing);
            SimpleMovingAverage.CalculateSimple(dest, easeIndex, dest, averageIndex, count, incremental,
                signalperiods);
        }
        #endregion
    }
    #endregion

}
