using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Defines the exponential moving average study.
	/// This class encloses all related properties, events, methods and options.
	/// </summary>
	[Study("ema", AnalyticalStudy.ExponentialMovingAverage)]
	public class ExponentialMovingAverage: SimpleMovingAverage
	{
		public ExponentialMovingAverage()
			: base()
		{
			// Unlike the base class, the default period here is 10, and it matches DefaultPeriods
			// so an unchanged value is not serialized.
			periods = 10;
		}

		public ExponentialMovingAverage( int periods )
			: base( periods )
		{
		}
  
		internal override int DefaultPeriods
		{
			get { return 10; }
		}
		
		/// <summary>
		/// Imports the data.
		/// </summary>
		/// <remarks>
		/// This method performs the exponential moving average of the source data. 
		/// </remarks>
		/// <param name="dataArray"></param>
		/// <param name="ind1">The first index of the source data array.</param>
		/// <param name="resultDataArray">The result data array.</param>
		/// <param name="ind2">The first index of the result data array.</param>
		/// <param name="count">The number of items to process.</param>
		/// <param name="showIncomplete">Indicates whether results of incomplete periods are shown.</param>
		/// <param name="periods">The number of periods used to calculate a result.</param>
		internal override void CalculateWithPeriods( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods )
		{
			CalculateSimple( dataArray, ind1, resultDataArray, ind2, count, showIncomplete, periods );
		}

		internal new static void CalculateSimple( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods )
		{
			double C;
			int i;

			// calculates "Exponentially Weighted Moving Average" (EMA)
			if( dataArray == null || !dataArray.HasData || periods <= 0 )
			{
				for( i = 0; i < count; i++ )
					resultDataArray[ind2, i] = Data.Hidden;
				return;
			}

			// The smoothing weight is passed as a percentage; a period of 9 gives 200 / 10 = 20,
			// which becomes 0.2 below.
			C = 200.0 / ( periods + 1 );
			CalculateSimpleScaled( dataArray, ind1, resultDataArray, ind2, count, showIncomplete, periods, C );
		}

		internal new static void CalculateSimpleScaled( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods, double DoublePrecision )
		{
			int i = 0, n, j;
			double a, c;

			// Here the last argument is a smoothing percentage rather than a decimal scale, and a
			// non-positive one marks every result as missing.
			if( dataArray == null || !dataArray.HasData || DoublePrecision <= 0.0 )
			{
				for( j = 0; j < count; j++ )
					resultDataArray[ind2, j] = Data.Hidden;
				return;
			}

			a = DoublePrecision / 100.0;
			c = 1.0 - a;
			n = 0;

			// copies the source data up to its first valid value
			for( j = 0; j < count; j++ )
			{
				// Leading missing values are copied through unchanged; the first valid value seeds
				// the average, and i keeps its index.
				resultDataArray[ind2, j] = dataArray[ind1, j];
				if( dataArray[ind1, j] != Data.Hidden )
				{
					i = j++;
					n++;
					break;
				}
			}

			for( ; j < count; j++ )
			{
				if( dataArray[ind1, j] == Data.Hidden )
				{
					resultDataArray[ind2, j] = dataArray[ind1, j];
					continue;
				}
				// Each new result blends the current value with the last valid result at index i,
				// stepping over gaps between them.
				resultDataArray[ind2, j] = dataArray[ind1, j] * a + c * resultDataArray[ind2, i];
				// When incomplete results are hidden, the previous result is cleared only after it
				// has fed the new one, so the chain of values stays intact.
				if( !showIncomplete && n < periods )
					resultDataArray[ind2, i] = Data.Hidden;
				n++;
				i = j;
			}

			// Covers the final result, which the loop never clears because it is never used as a
			// previous value.
			if( !showIncomplete && n < periods )
				resultDataArray[ind2, i] = Data.Hidden;
		}
	}
}
