/*
 * Computes the Mass Index from high and low series. The bar range is smoothed twice by a 9-period
 * exponential average, and each output is the sum of the single-over-double ratio across the last
 * Periods valid points. CalculateHighLowSeries passes the Periods property to the static
 * ComputeMassIndex, and SerializeStudy persists Periods.
 */
using System.ComponentModel;
using System.Windows.Forms;

using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    #region MassIndex

    [Study("mass", AnalyticalStudy.MassIndex, 
		GoodSourceDataFlags.Low | GoodSourceDataFlags.High)]
    public class MassIndex : HighLowStudy
    {
        private const int DefaultPeriods = 25;
        int periods = DefaultPeriods;

	    public MassIndex() {}

        /// <summary>
        /// Stores periods directly, without calling Invalidate and without a range check.
        /// </summary>
        public MassIndex(int periods)
        {
            this.periods = periods;
        }

        internal override void SerializeStudy(bool store, IPersistBase storage)
        {
            // serialize base
            base.SerializeStudy(store, storage);

            storage.Serialize("Periods", ref periods, DefaultPeriods);
        }

        internal override void CalculateHighLowSeries(IDataArrayEx source, int highIndex, int lowIndex,
            IDataArrayEx dest, int mode, int count, bool incremental)
        {
            ComputeMassIndex(source, highIndex, lowIndex, dest, mode, count, incremental, Periods);
        }

        #region User Interface

        /// <summary>
        /// Specifies the periods to use for the mass index.
        /// </summary>
		[DefaultValue(DefaultPeriods)]
        public int Periods
        {
            get { return periods; }
            set
            {
                if (periods == value)
                    return;

                periods = value;
                Invalidate(true);
            }
        }

        #endregion

        #region MassIndex
        internal static void ComputeMassIndex(IDataArrayEx source, int highIndex, int lowIndex,
            IDataArrayEx dest, int mode,
            int count,
            bool incremental, int periods)
        {
            // With no source data every output point is marked missing with Data.Hidden, the empty-value
            // marker used throughout.
            if (source==null || !source.HasData) 
            {
                for (int i=0; i<count; i++)
                    dest[mode,i] = Data.Hidden;
                return ;
            }

            // Two-row scratch array built on dest's data: row 0 holds the single-smoothed range
            // and row 1 the double-smoothed range.
            IDataArrayEx s = CompactedFinancialData.CreateDataArray(dest.Data, 2, count);

            for(int i=0; i<count; i++) 
            {
                if (source[lowIndex,i]==Data.Hidden || source[highIndex,i]==Data.Hidden)
                {
                    dest[mode,i] = Data.Hidden;
                    continue;
                }

                // The output row holds the raw range only temporarily; the ratio sums below
                // replace it.
                dest[mode,i] = source[highIndex,i] - source[lowIndex,i];
            }

            // The 9-period length of both averages is fixed and does not depend on Periods.
            ExponentialMovingAverage.CalculateSimple( dest, mode,
			    s, 0, count, incremental, 9 );
            ExponentialMovingAverage.CalculateSimple( s, 0, s, 1, count, incremental, 9 );

            for(int i=0; i<count; i++) 
            {
                if (s[0,i]==Data.Hidden || s[1,i]==Data.Hidden)
                {
                    dest[mode,i] = Data.Hidden;
                    continue;
                }

                double sum = 0;
                int skipped = 0;
                int j;
                // The window reaches back past skipped points, but never past index 0. With
                // periods 25 and two hidden or zero-denominator points inside it, j runs over 27
                // entries to collect 25 ratios.
                for (j=0; j<periods+skipped && j<=i; j++)
                {
                    if (s[0,i-j]==Data.Hidden || s[1,i-j]==Data.Hidden || s[1,i-j]==0)
                    {
                        skipped++;
                        continue;
                    }
                    sum += s[0,i-j] / s[1,i-j];
                }

                // A full window is reached only when j hits periods+skipped; otherwise the start of
                // the data ran out and the point stays missing unless incremental.
                if (j==periods+skipped || incremental)
                    dest[mode,i] = sum;
                else
                    dest[mode,i] = Data.Hidden;
            }

            // Clears the scratch rows once the sums are written.
            s.Clear();
        }
        #endregion
    }

    #endregion
}
