using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Defines the triangular moving average study.
	/// </summary>
	[Study("tma", AnalyticalStudy.TriangularMovingAverage)]
	public class TriangularMovingAverage: SimpleMovingAverage
	{
		public TriangularMovingAverage()
			: base()
		{
			periods = 10;
		}

		public TriangularMovingAverage( int periods )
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
		/// This method performs the triangular moving average of the source data. 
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

		internal new static void CalculateSimple( 
			IDataArrayEx dataArray, 
			int ind1, 
			IDataArrayEx resultDataArray, 
			int ind2, 
			int count, 
			bool showIncomplete, 
			int periods )
		{
			int i;
			bool evenPeriods;
			IDataArrayEx firstAverage;

			// calculates
			if( dataArray == null || !dataArray.HasData || periods <= 0 )
			{
				for( i = 0; i < count; i++ )
					resultDataArray[ind2, i] = Data.Hidden;
				return;
			}

			// The period is split into two simple averages; 10 gives passes of 5 and 6, and 9
			// gives 5 and 5.
			i = periods / 2;
			evenPeriods = ( periods % 2 == 0 );
			if( !evenPeriods )
				i++;

			// the simple moving average of the source data is being performed
			firstAverage = CompactedFinancialData.CreateDataArray( resultDataArray.Data, 1, count );
			SimpleMovingAverage.CalculateSimple( dataArray, ind1, firstAverage, 0, count, showIncomplete, i );

			if( evenPeriods )
				i++;

			// in improving phase the simple moving average of result data is being performed
			SimpleMovingAverage.CalculateSimple( firstAverage, 0, resultDataArray, ind2, count, showIncomplete, i );
			// The temporary array is cleared once the second pass has read it.
			firstAverage.Clear();
		}
	}
}
