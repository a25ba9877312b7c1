/*
 * Computes the Vertical Horizontal Filter, 28 periods by default, into one destination series. For
 * each valid point, CalculateVhf looks back over a window, takes the spread between the highest
 * and lowest values, and divides it by the sum of absolute changes between adjacent valid points.
 * Points equal to the 1e108 marker are skipped and extend the window.
 */
using System;
using DravoTec.WinForms.Internal;
using Design = DravoTec.WinForms.Design;
using DravoTec.WinForms.Financial.Internal;
using System.Drawing.Design;
using DravoTec.WinForms.Internal.Serialize;
using CWDict;
using Res = DravoTec.WinForms.ResourceDictionary;

namespace DravoTec.WinForms.Financial
{
	//
	//  Vertical Horizontal Filter
	//
	/// <summary>
	/// Represents the Vertical Horizontal Filter analytical indicator.
	/// </summary>
	[Study("vhf", AnalyticalStudy.VerticalHorizontalFilter)]
	public class VerticalHorizontalFilter: PeriodsTechnicalStudy
	{
		private const double InvalidValue = 1e108;

		/// <summary>
		/// Creates a new instance of the <see cref="VerticalHorizontalFilter"/> class.
		/// </summary>
		public VerticalHorizontalFilter():base(28)
		{
		}

		/// <summary>
		/// Creates a new instance of the <see cref="VerticalHorizontalFilter"/> class with the specified period.
		/// </summary>
		public VerticalHorizontalFilter(int periods):base(periods)
		{
		}

		internal override int DefaultPeriods
		{
			get { return 28; }
		}

		internal override void CalculateValues(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues)
		{
			CalculateVhf(srcArray, srcSeries, destArray, destSeries, nnDataPoints, showIncompleteValues, Periods);
		}

		internal static void CalculateVhf(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues, int periods)
		{
			int j, k, l, skipped;
			double changeSum, highest, lowest, currentClosingPrice;

			if(srcArray == null || !srcArray.HasData)
			{
				for(j = 0; j < nnDataPoints; j++)
					destArray[destSeries, j] = InvalidValue;
				return;
			}

			for(j = 0; j < nnDataPoints; j++)
			{
				if(srcArray[srcSeries, j] == InvalidValue)
				{
					destArray[destSeries, j] = InvalidValue;
					continue;
				}

				changeSum = 0.0;
				lowest = double.MaxValue;
				highest = double.MinValue;
				skipped = 0;

				// The scan runs from j back toward j - periods - skipped + 1 but stops before
				// index 0. For example, with periods 3 and values 10, 12, 11, 15, j = 3 visits 15,
				// 11 and 12, giving high 15, low 11 and changes 4 + 1 + 2 = 7.
				for(k = 0; k < periods + skipped && k < j; k++)
				{
					l = j - k;
					currentClosingPrice = srcArray[srcSeries, l];
					if(currentClosingPrice == InvalidValue)
					{
						skipped++;
						continue;
					}

					highest = System.Math.Max(highest, currentClosingPrice);
					lowest = System.Math.Min(lowest, currentClosingPrice);

					if(l - 1 >= 0 && srcArray[srcSeries, l - 1] != InvalidValue)
						changeSum += System.Math.Abs(currentClosingPrice - srcArray[srcSeries, l - 1]);
				}

				// A zero change sum gives the marker instead of a division by zero. A full window
				// gives 4 / 7 ≈ 0.571 in the example; a shorter window is written only when
				// showIncompleteValues is set.
				if(changeSum == 0.0)
					destArray[destSeries, j] = InvalidValue;
				else if(k == periods + skipped || showIncompleteValues)
					destArray[destSeries, j] = System.Math.Abs(highest - lowest) / changeSum;
				else
					destArray[destSeries, j] = InvalidValue;
			}
		}
	}



}
