using System;
using System.ComponentModel;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;


namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Defines the simple moving average study.
	/// This class encloses all related properties, events, methods and options.
	/// </summary>
	[Study("sma", AnalyticalStudy.SimpleMovingAverage)]
	public class SimpleMovingAverage: PricesStudy
	{
		/// <summary>
		/// Sets the default number of periods used to calculate a result.
		/// </summary>
		internal const int DefaultPeriodCount = 30;

		/// <summary>
		/// Specifies the number of periods used to calculate a result.
		/// </summary>
		internal int periods;

		/// <summary>
		/// Initializes a new instance of the <see cref="SimpleMovingAverage"/> class using the default period.
		/// </summary>
		public SimpleMovingAverage()
			: base()
		{
			periods = DefaultPeriodCount;
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="SimpleMovingAverage"/> class using a specified period. 
		/// </summary>
		/// <param name="periods">
		/// The period to calculate the average over.
		/// </param>
		public SimpleMovingAverage( int periods )
			: base()
		{
			this.periods = periods;
		}
  
		/// <summary>
		/// Serializes this object
		/// </summary>
		/// <param name="storing">true to store, false to load</param>
		/// <param name="serializer"></param>
		internal override void SerializeStudy( bool storing, DravoTec.WinForms.Internal.IPersistBase serializer )
		{
			base.SerializeStudy( storing, serializer );
			// A value equal to DefaultPeriods is treated as the default, so derived classes with
			// their own defaults round-trip through the same key.
			serializer.Serialize("Periods", ref periods, DefaultPeriods);
		}

  		/// <summary>
		/// Gets the default number of periods used to calculate the simple moving average.
		/// </summary>
		internal virtual int DefaultPeriods
		{
			get { return DefaultPeriodCount; }
		}

		/// <summary>
		/// Imports the data. It is one of initialize methods of study, which calculates 
		/// and fills input and result data arrays with necessary data or performs other 
		/// initialization actions.
		/// </summary>
		/// <remarks>
		/// This method performs the simple moving average of the source data. 
		/// </remarks>
		/// <param name="dataArray"></param>
		/// <param name="ind1">The first index of the source data array.</param>
		/// <param name="resultDataArray">The result data array.</param>
		/// <param name="ind2">The first index of the result data array.</param>
		/// <param name="count">The number of items to process.</param>
		/// <param name="timeless">Indicates whether timeless mode is in use or not.</param>
		internal override void CalculateValues( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool timeless )
        {
            this.CalculateWithPeriods( dataArray, ind1, resultDataArray, ind2, count, ShowIncompleteResult, Periods );
		}

		internal virtual void CalculateWithPeriods( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods)
		{
			CalculateSimple( dataArray, ind1, resultDataArray, ind2, count, showIncomplete, periods );
		}

		internal static void CalculateSimple( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods)
		{
            // A precision of zero gives a scale factor of 10^0 = 1, so the plain average is left
            // unscaled.
            CalculateSimpleScaled( dataArray, ind1, resultDataArray, ind2, count, showIncomplete, periods, 0 );
		}

        internal static void CalculateSimpleScaled(IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods, double DoublePrecision )
        {
            int j, n = 0;
            double sum = 0.0;
            // Every written average is multiplied by q, so a precision of 2 scales the result by
            // 100.
            double q = Math.Pow( 10, DoublePrecision );

            // With no data or a non-positive period, every result slot is marked Data.Hidden and nothing
            // is averaged.
            if( dataArray == null || !dataArray.HasData || periods <= 0 )
            {
                for( j = 0; j < count; ++j )
                {
                    resultDataArray[ind2, j] = Data.Hidden;
                }
                return;
            }

            // Accumulates the first values of the dataset until a whole period is available.
            for( j = 0; j < periods - 1 + n && j < count; ++j )
            {
                // Missing values (Data.Hidden) do not count toward the period: each one raises n, which
                // extends the warm-up loop by one slot.
                if( dataArray[ind1, j] == Data.Hidden )
                {
                    ++n;
                    resultDataArray[ind2, j] = Data.Hidden;
                    continue;
                }
                sum += dataArray[ind1, j];
                if( showIncomplete )
                    resultDataArray[ind2, j] = sum / ( j + 1 - n ) * q;
                else
                    resultDataArray[ind2, j] = Data.Hidden;
            }

            // Calculates the sum of the consecutive elements of a dataset.
            n = 0;
            for( ; j < count; ++j )
            {
                // n is reused as the index of the oldest value still in the running sum, moving
                // past missing values so the subtraction below drops a real value.
                while( n < count && dataArray[ind1, n] == Data.Hidden )
                    ++n;
                if( dataArray[ind1, j] == Data.Hidden )
                {
                    resultDataArray[ind2, j] = Data.Hidden;
                    continue;
                }
                sum += dataArray[ind1, j];
                // From here the sum always holds exactly periods valid values, so it is divided by
                // periods rather than by the count seen.
                resultDataArray[ind2, j] = sum / periods * q;
                sum -= dataArray[ind1, n++];
            }
        }

		/// <summary>
		/// Gets or sets the number of periods used to calculate a result.
		/// </summary>
		public int Periods
		{
			get { return periods; }
			set
			{
				if (periods == value)
				{
					return;
				}
				periods = value;
				// Invalidate runs only on a real change, since equal values return early.
				this.Invalidate(true);
            }
        }

        [EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public bool ShouldSerializePeriods()
        {
            // Periods is written only when it differs from the class's own default, so each
            // subclass compares against its own value.
            return Periods != DefaultPeriods;
        }
    }

  
    /// <summary>
    /// Defines the simple moving average 10 study.
    /// </summary>
    [Study("sma10", AnalyticalStudy.SimpleMovingAverage10)]
	public class SimpleMovingAverage10: SimpleMovingAverage
	{
		internal const int PeriodCount10 = 10;
  
		public SimpleMovingAverage10()
			: base()
		{
			// The field is overwritten after the base constructor has set 30, so the 10-period
			// default wins.
			periods = PeriodCount10;
		}

		internal override int DefaultPeriods
		{
			get { return PeriodCount10; }
		}
	}
  
	/// <summary>
	/// Defines the simple moving average 50 study.
	/// </summary>
	[Study("sma50", AnalyticalStudy.SimpleMovingAverage50)]
	public class SimpleMovingAverage50: SimpleMovingAverage
	{
		internal const int PeriodCount50 = 50;
  
		public SimpleMovingAverage50()
			: base()
		{
			periods = PeriodCount50;
		}
  
		internal override int DefaultPeriods
		{
			get { return PeriodCount50; }
		}
	}
  
	/// <summary>
	/// Defines the simple moving average 200 study.
	/// </summary>
	[Study("sma200", AnalyticalStudy.SimpleMovingAverage200)]
	public class SimpleMovingAverage200: SimpleMovingAverage
	{
		internal const int PeriodCount200 = 200;

		public SimpleMovingAverage200()
			: base()
		{
			periods = PeriodCount200;
		}

		internal override int DefaultPeriods
		{
			get { return PeriodCount200; }
		}
	}
}
