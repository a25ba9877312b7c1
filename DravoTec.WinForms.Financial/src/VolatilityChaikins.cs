/*
 * Computes Chaikin's volatility from high and low series. The bar range is averaged by an
 * exponential moving average over Periods, and each output is the percent change of that average
 * against an earlier average value. CalculateHighLowSeries forwards Periods and ShiftDays to the
 * static ComputeVolatilityChaikins. SerializeStudy persists both values, and their setters reject
 * zero.
 */
using System;
using System.ComponentModel;

using DravoTec.WinForms;
using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    #region VolatilityChaikins
    [ Study( "volatilitychaikins", AnalyticalStudy.VolatilityChaikins, 
		GoodSourceDataFlags.Low | GoodSourceDataFlags.High ) ]
    public class VolatilityChaikins : HighLowStudy
    {
        internal const int DefaultPeriods	= 10;
        internal const int DefaultShiftDays	= 10;

        internal int periods	= DefaultPeriods;
        internal int shiftDays	= DefaultShiftDays;

        public VolatilityChaikins()
	        {}

        public VolatilityChaikins(int periods, int shiftdays)
        {
		    this.periods	= periods;
		    this.shiftDays	= shiftdays;
	    }

	    internal override void SerializeStudy(bool store, IPersistBase storage) 
	    {
		    // serialize base
		    base.SerializeStudy(store, storage);

		    storage.Serialize("Periods", ref periods, DefaultPeriods );
		    storage.Serialize("ShiftDays", ref shiftDays, DefaultShiftDays ); 
	    }

        internal override void CalculateHighLowSeries(IDataArrayEx high_low, int high_low_high_index, int high_low_low_index,
            IDataArrayEx dest, int mode,
            int count,
            bool incremental)
        {
            ComputeVolatilityChaikins(high_low, high_low_high_index, high_low_low_index,
                dest, mode,
                count,
                incremental, Periods, ShiftDays);
        }
        
        #region User Interface

        /// <summary>
        /// Specifies the periods to use for the moving average.
        /// </summary>
        [DefaultValue(DefaultPeriods)]
        public int Periods
        {
            get { return periods; }
            set
            {
                if (periods == value)
                    return;
                // Zero is refused with an exception before the field changes; other values are not
                // range-checked here.
                if (value == 0)
                    throw new Exception("invalid value");

                periods = value;
                Invalidate(true);
            }
        }

        /// <summary>
        /// Specifies the number of days between the compared values.
        /// </summary>
        [DefaultValue(DefaultShiftDays)]
        public int ShiftDays
        {
            get { return shiftDays; }
            set
            {
                if (shiftDays == value)
                    return;
                if (value == 0)
                    throw new Exception("invalid value");

                shiftDays = value;
                Invalidate(true);
            }
        }

        #endregion

        #region Indicator
        internal static void ComputeVolatilityChaikins( IDataArrayEx high_low, 
			int high_low_high_index, int high_low_low_index, 
			IDataArrayEx dest, int mode, 
            int count, 
			bool incremental, int periods, int shiftDays )
        {
            if (high_low==null || !high_low.HasData) 
            {
                for (int i = 0; i < count; ++i)
                    dest[mode, i] = Data.Hidden;
                return ;
            }

            // One-row scratch array on dest's data that holds the exponential average of the
            // range.
            IDataArrayEx ema = CompactedFinancialData.CreateDataArray(dest.Data, 1, count);

            for( int i = 0; i < count; ++i )
            {
                if( high_low[high_low_low_index, i] == Data.Hidden || high_low[high_low_high_index, i] == Data.Hidden )
                {
                    dest[mode, i] = Data.Hidden;
                    continue;
                }
                // The output row holds the raw range only until the percent values replace it.
                dest[mode, i] = high_low[high_low_high_index, i] - high_low[high_low_low_index, i];
            }

		    ExponentialMovingAverage.CalculateSimple( dest, mode, ema, 0, 
			    count, incremental, periods );

            // pastValueIx is the index of the earlier average each point is compared with; -1
            // means no valid average has been found yet.
            int pastValueIx = -1;
            int skipped = 0;
            int ix = 0;

            // Warm-up loop over the first shiftDays − 1 entries, extended by one for each hidden
            // average. The first valid average becomes the anchor. Later warm-up points get a
            // value only when incremental, measured against that anchor.
            for( ; ix < shiftDays + skipped - 1 && ix < count; ++ix )
            {
                if( ema[0, ix] == Data.Hidden )
                {
                    dest[mode, ix] = Data.Hidden;
                    skipped++;
                }
                else if( pastValueIx == -1 )
                {
                    pastValueIx = ix;
                    dest[mode, ix] = Data.Hidden;
                }
                else if( ema[0, pastValueIx] == 0 || !incremental )
                    dest[mode, ix] = Data.Hidden;
                else
                    dest[mode, ix] = ( ema[0, ix] - ema[0, pastValueIx] ) / ema[0, pastValueIx] * 100;
            }

            // If no valid average appeared during warm-up, comparisons start at the first index
            // after it.
            if( pastValueIx == -1 )
                pastValueIx = ix;

            for( ; ix < count; ++ix )
            {
                if( ema[0, ix] == Data.Hidden )
                {
                    dest[mode, ix] = Data.Hidden;
                    continue;
                }

                // Hidden averages are skipped so the comparison point lands on a valid value.
                while( pastValueIx < count && ema[0, pastValueIx] == Data.Hidden )
                    pastValueIx++;

                // A zero earlier average would divide by zero, so the point is hidden. For
                // example, 2.2 against 2.0 gives (2.2 − 2.0) / 2.0 × 100 = 10.
                if( ema[0, pastValueIx] == 0 )
                    dest[mode, ix] = Data.Hidden;
                else
                    dest[mode, ix] = ( ema[0, ix] - ema[0, pastValueIx] ) / ema[0, pastValueIx] * 100;
                // The anchor moves one step per output, keeping the gap fixed. With shiftDays 10
                // and all values valid, index 9 compares with index 0, index 10 with index 1, and
                // so on.
                pastValueIx++;
            }

            ema.Clear();
        }
        #endregion
    }
    #endregion
}
