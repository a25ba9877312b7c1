/*
 * Computes the Chaikin oscillator as the short-period exponential moving average of the
 * accumulation/distribution line minus its long-period average. The calculation builds the A/D
 * line in row 0 of a two-row scratch array and writes the short average straight into the output
 * row. It writes the long average into scratch row 1, then subtracts row 1 from the output in
 * place. The two periods are persisted with their defaults, and setting either to a new value
 * calls Invalidate(true).
 */
#region Using directives

using System.ComponentModel;
using System.Drawing.Design;

using DravoTec.WinForms.Financial;
using DravoTec.WinForms.Financial.Internal;

#endregion

#region Imports

#endregion

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// Chaikin Oscillator is computed by subtracting 
	/// the long-period EMA of the ADL line from the short-period EMA of the ADL line.
	/// </summary>
	[Study("chaikin", AnalyticalStudy.ChaikinOscillator, GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Close | GoodSourceDataFlags.Volume)]
	public class ChaikinOscillator : HighLowCloseVolumeStudy
	{
		internal const int DefaultShortPeriod = 3;
		internal const int DefaultLongPeriod = 10;

		private int shortPeriod = DefaultShortPeriod;
		private int longPeriod = DefaultLongPeriod;

		public ChaikinOscillator()
		{
		}
		/// <summary>
		/// Stores both periods as given; the parameterless constructor keeps the defaults of 3 and
		/// 10.
		/// </summary>
		public ChaikinOscillator(int shortperiod, int longperiod)
		{
			this.shortPeriod = shortperiod;
			this.longPeriod = longperiod;
		}


		/// <summary>
		/// The base settings are handled first, then each period is read or written under its own
		/// name with its default constant passed alongside.
		/// </summary>
		internal override void SerializeStudy(
			bool serializing,
			DravoTec.WinForms.Internal.IPersistBase persistBase)
		{
			base.SerializeStudy (serializing, persistBase);

			persistBase.Serialize("ShortPeriod", ref shortPeriod, DefaultShortPeriod);
			persistBase.Serialize("LongPeriod", ref longPeriod, DefaultLongPeriod);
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
			CalculateChaikinOscillator(prices,
				highRow, lowRow, closeRow,
				volumeRow,
				yValues, outRow, count, showIncomplete,
				shortPeriod, longPeriod);
		}
		
		[DefaultValue(ChaikinOscillator.DefaultShortPeriod)]
		public int ShortPeriod
		{
			get
			{
				return shortPeriod;
			}
			set
			{
				// Setting the same value returns early, so Invalidate(true) runs only on a real
				// change.
				if (shortPeriod == value)
					return;

				shortPeriod = value;

				Invalidate(true);
			}
		}

		[DefaultValue(ChaikinOscillator.DefaultLongPeriod)]
		public int LongPeriod
		{
			get
			{
				return longPeriod;
			}
			set
			{
				if (longPeriod == value)
					return;

				longPeriod = value;

				Invalidate(true);
			}
		}

		#region Members

		internal static void CalculateChaikinOscillator(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow, 
			int lowRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete,
			int shortPeriod, int longPeriod)
		{
			int i;
			DravoTec.WinForms.Internal.IDataArrayEx tempYValues;
			if (prices == null || !prices.HasData)
			{
				for (i = 0; i < count; i++)
					yValues[outRow, i] = Data.Hidden;
				return;
			}
			// Row 0 will hold the A/D line and row 1 the long average, each spanning count points.
			tempYValues = CompactedFinancialData.CreateDataArray(yValues.Data, 2, count);
			AccumulationDistribution.CalculateAccumulationDistribution(prices,
				highRow, lowRow, closeRow, volumeRow,
				tempYValues, 0, count, showIncomplete);
			// The short average goes directly into the output row, which the loop below turns into
			// the difference, so no third scratch row is needed.
			ExponentialMovingAverage.CalculateSimple(tempYValues, 0, yValues, outRow, count, showIncomplete, shortPeriod);
			// Row 0 of the scratch array is the source, and row 1 of the same array receives the
			// long average.
			ExponentialMovingAverage.CalculateSimple(tempYValues, 0, tempYValues, 1, count, showIncomplete, longPeriod);
			for (i = 0; i < count; i++)
			{
				// If either EMA has no value at a point, the result has no value there. For
				// example, 5.0 - 3.0 gives 2.0, while 5.0 - Data.Hidden gives Data.Hidden.
				if (yValues[outRow, i] == Data.Hidden || tempYValues[1, i] == Data.Hidden)
					yValues[outRow, i] = Data.Hidden;
				else
					yValues[outRow, i] = yValues[outRow, i] - tempYValues[1, i];
			}
			// The scratch array is cleared and released once every difference has been written.
			tempYValues.Clear();
			tempYValues = null;
		}

		#endregion
	}
}
