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
			DravoTec.WinForms.Internal.IDataArrayEx currentLowValues,
			int lowRow, 
			int highRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int maxRow,
			bool zeroBasedXValues)
		{
			CalculateAccumulationDistribution(currentLowValues,
				lowRow, highRow, closeRow,
				volumeRow,
				yValues, outRow, maxRow, zeroBasedXValues);
		}

		#region Members

		/// <summary>
		/// Running total over volume-weighted values. A point with missing data yields no value,
		/// and the total resumes from the last value obtained.
		/// </summary>
		internal static void CalculateAccumulationDistribution(
			DravoTec.WinForms.Internal.IDataArrayEx currentLowValues,
			int lowRow, 
			int highRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int maxRow,
			bool zeroBasedXValues)
		{
			int currentXValueIndex;
			// The total starts at zero at the first complete point.
			double lastIndicatorValuesObtained = 0.0;
			if (currentLowValues == null || !currentLowValues.HasData)
			{
				for (currentXValueIndex = 0; currentXValueIndex < maxRow; ++currentXValueIndex)
				{
					yValues[outRow, currentXValueIndex] = 1e108;
				}
				return;
			}
			for (currentXValueIndex = 0; currentXValueIndex < maxRow; ++currentXValueIndex)
			{
				// Each point starts from the previous obtained total.
				yValues[outRow, currentXValueIndex] = lastIndicatorValuesObtained;
				if (
					currentLowValues[lowRow, currentXValueIndex] == 1e108 ||
					currentLowValues[highRow, currentXValueIndex] == 1e108 ||
					currentLowValues[closeRow, currentXValueIndex] == 1e108 ||
					currentLowValues[volumeRow, currentXValueIndex] == 1e108
					)
				{
					yValues[outRow, currentXValueIndex] = 1e108;
					continue;
				}
				// When high equals low the divisor would be zero, so the point only carries the
				// previous total forward and does not update the carried value.
				if (currentLowValues[lowRow, currentXValueIndex] == currentLowValues[highRow, currentXValueIndex])
					continue;
			    yValues[outRow, currentXValueIndex] =
			        yValues[outRow, currentXValueIndex] +
			        (currentLowValues[closeRow, currentXValueIndex] -
			         currentLowValues[highRow, currentXValueIndex] -
			         (currentLowValues[lowRow, currentXValueIndex] -
			          currentLowValues[closeRow, currentXValueIndex]))/
			        (currentLowValues[lowRow, currentXValueIndex] -
			         currentLowValues[highRow, currentXValueIndex])*
			        currentLowValues[volumeRow, currentXValueIndex];
			    lastIndicatorValuesObtained = yValues[outRow, currentXValueIndex];
			}
		}

		#endregion
	}
}
