using System;
using System.ComponentModel;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Defines the weighted moving average study.
	/// This class encloses all related properties, events, methods and options.
	/// </summary>
	[Study("wma", AnalyticalStudy.WeightedMovingAverage)]
	public class WeightedMovingAverage: SimpleMovingAverage
	{
		private int[] 	m_weights;
		private bool	m_isDefaultWeights;

		public WeightedMovingAverage()
			: base()
		{
			periods = 10;
			createWeights();
		}

		public WeightedMovingAverage( int periods )
			: base( periods )
		{
			if( periods <= 0 )
			{
				// A non-positive period would leave no weights to build.
				throw new System.Exception( "Invalid Arg" );
			}
			createWeights();
		}

		private void createWeights() 
		{ 
			// The default weights grow linearly, 1 to Periods, so the newest value in the window
			// weighs most; a period of 3 gives 1, 2, 3.
			m_weights = new int[base.Periods]; 
			for (int i = 0; i < base.Periods; ++i) 
				m_weights[i] = i + 1; 
			m_isDefaultWeights = true; 
		}

		public WeightedMovingAverage( int[] weights )
		{
			if (weights == null) 
				throw new System.Exception( "Invalid Arg" ); 
			if (weights.Length == 0) 
				throw new System.Exception( "Invalid Arg" ); 
			// The weights are cloned, so later changes to the caller's array do not alter the
			// study.
			m_weights = (int[])weights.Clone(); 
			m_isDefaultWeights = false; 
			// The period always follows the number of given weights.
			periods = m_weights.Length;
		}
  
		internal override int DefaultPeriods
		{
			get { return 10; }
		}

		internal override void SerializeStudy( bool storing, DravoTec.WinForms.Internal.IPersistBase archive )
		{
            base.SerializeStudy( storing, archive );
			// The weights are not stored, so default weights are rebuilt for a loaded period.
			if( !storing && m_isDefaultWeights && base.Periods > 0 )
				createWeights();
		}
  
		/// <summary>
		/// Imports the data
		/// </summary>
		/// <param name="dataArray"></param>
		/// <param name="ind1">The first index of the source data array.</param>
		/// <param name="resultDataArray">The result data array.</param>
		/// <param name="ind2">The first index of the result data array.</param>
		/// <param name="count">The number of items to process.</param>
		/// <param name="showIncomplete">Indicates whether results of incomplete periods are shown.</param>
		/// <param name="periods">The number of periods used to calculate a result.</param>
		internal override void CalculateWithPeriods( 
			IDataArrayEx dataArray, 
			int ind1, 
			IDataArrayEx resultDataArray, 
			int ind2, 
			int count, 
			bool showIncomplete, 
			int periods )
		{
			CalculateWeighted( dataArray, ind1, resultDataArray, ind2, count, showIncomplete, periods, m_weights );
		}

		/// <summary>
		/// Gets or sets the number of periods used to calculate a result.
		/// </summary>
		[DefaultValue(10)]
		new public int Periods
		{
			get 
			{ 
				return base.Periods;
			}
			set
			{
				base.Periods = m_isDefaultWeights ? value : Math.Min( value, m_weights.Length );
				// Only the generated linear weights are rebuilt, so a custom weight array keeps
				// its length even when Periods changes.
				if( m_isDefaultWeights && value > 0 )
				{
					createWeights();
				}
			}
		}

		internal static void CalculateWeighted( IDataArrayEx dataArray, int ind1, IDataArrayEx resultDataArray, int ind2, int count, bool showIncomplete, int periods, int[] weights )
		{
			int i, k, n;
			double sum = 0.0;

			// "Weighted moving average" algorithm.
			if( dataArray == null || !dataArray.HasData || periods <= 0 )
			{
				for( i = 0; i < count; i++ )
					resultDataArray[ind2, i] = Data.Hidden;
				return;
			}

			// the values before the first whole period are averaged simply
			n = 0;
			for( i = 0; i < periods - 1 + n && i < count; i++ )
			{
				// As with the simple average, missing values lengthen the warm-up so that it spans
				// periods - 1 valid values.
				if( dataArray[ind1, i] == Data.Hidden )
				{
					resultDataArray[ind2, i] = Data.Hidden;
					n++;
					continue;
				}
				sum += dataArray[ind1, i];
				if( showIncomplete )
					resultDataArray[ind2, i] = sum / ( i + 1 - n );
				else
					resultDataArray[ind2, i] = Data.Hidden;
			}

			sum = 0.0;
			// The weights of the first periods slots form the divisor; it is computed once,
			// because missing values are skipped, never left out.
			for( k = 0; k < periods; k++ )
				sum += weights[k];

			for( ; i < count; i++ )
			{
				if( dataArray[ind1, i] == Data.Hidden )
				{
					resultDataArray[ind2, i] = Data.Hidden;
					continue;
				}

				n = 0;
				resultDataArray[ind2, i] = 0.0;
				for( k = periods - 1; k >= 0; )
				{
					// Walks backwards from i, pairing weights[periods - 1] with the newest valid
					// value and skipping missing ones through n.
					int index = i - n - ( periods - k - 1 );
					if( dataArray[ind1, index] == Data.Hidden )
					{
						n++;
						continue;
					}
					resultDataArray[ind2, i] += dataArray[ind1, index] * weights[k];
					k--;
				}

				if( sum > 0.0 )
					resultDataArray[ind2, i] = resultDataArray[ind2, i] / sum;
				else
					resultDataArray[ind2, i] = Data.Hidden;
			}
		}
	}
}
