/*
 * Computes the accumulation/distribution line as a running total that, at each point, adds the
 * volume weighted by where the close sits between the low and the high. The instance override only
 * forwards to the static routine, which the Chaikin oscillator also calls on a scratch array. A
 * point with any hidden input is hidden and leaves the total unchanged, so the total carries
 * across gaps.
 */
#region Using directives

using System.Drawing.Design;

using DravoTec.WinForms.Financial;
using DravoTec.WinForms.Financial.Internal;

#endregion

#region Imports

#endregion

namespace DravoTec.WinForms.Financial
{
	[Study("adi", AnalyticalStudy.AccumulationDistribution, GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Close | GoodSourceDataFlags.Volume)]
	public class AccumulationDistribution : HighLowCloseVolumeStudy
	{
		public AccumulationDistribution()
		{
		}

		internal override void CalculateWithVolume(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow, 
			int lowRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete)
		{
			CalculateAccumulationDistribution(prices,
				highRow, lowRow, closeRow,
				volumeRow,
				yValues, outRow, count, showIncomplete);
		}

		#region Members

		internal static void CalculateAccumulationDistribution(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow, 
			int lowRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete)
		{
			int currentXValueIndex;
			// The total starts at zero at the first complete point.
			double lastIndicatorValuesObtained = 0.0;
			// With no price data, every output point is hidden and nothing is accumulated.
			if (prices == null || !prices.HasData)
			{
				for (currentXValueIndex = 0; currentXValueIndex < count; ++currentXValueIndex)
				{
					yValues[outRow, currentXValueIndex] = Data.Hidden;
				}
				return;
			}
			for (currentXValueIndex = 0; currentXValueIndex < count; ++currentXValueIndex)
			{
				// Each point starts from the previous obtained total.
				yValues[outRow, currentXValueIndex] = lastIndicatorValuesObtained;
				// A hidden input hides this point but leaves lastIndicatorValuesObtained as it is,
				// so the next usable point continues from the total before the gap.
				if (
					prices[highRow, currentXValueIndex] == Data.Hidden ||
					prices[lowRow, currentXValueIndex] == Data.Hidden ||
					prices[closeRow, currentXValueIndex] == Data.Hidden ||
					prices[volumeRow, currentXValueIndex] == Data.Hidden
					)
				{
					yValues[outRow, currentXValueIndex] = Data.Hidden;
					continue;
				}
				// Equal high and low would divide by zero, so the point just keeps the previous
				// total written above.
				if (prices[highRow, currentXValueIndex] == prices[lowRow, currentXValueIndex])
					continue;
			    // Worked example: high 10, low 6, close 9 and volume 100 give
			    // ((9-6)-(10-9))/(10-6)*100 = 2/4*100 = 50, which is added to the total.
			    yValues[outRow, currentXValueIndex] =
			        yValues[outRow, currentXValueIndex] +
			        (prices[closeRow, currentXValueIndex] -
			         prices[lowRow, currentXValueIndex] -
			         (prices[highRow, currentXValueIndex] -
			          prices[closeRow, currentXValueIndex]))/
			        (prices[highRow, currentXValueIndex] -
			         prices[lowRow, currentXValueIndex])*
			        prices[volumeRow, currentXValueIndex];
			    lastIndicatorValuesObtained = yValues[outRow, currentXValueIndex];
			}
		}

		#endregion
	}
}
