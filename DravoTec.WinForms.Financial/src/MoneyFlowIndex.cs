using System;
using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// MoneyFlowIndex Technical Analysis Study.
	/// </summary>
	[Study("mfi", AnalyticalStudy.MoneyFlowIndex, 
		GoodSourceDataFlags.Low | GoodSourceDataFlags.High | GoodSourceDataFlags.Close | GoodSourceDataFlags.Volume)]
	public class MoneyFlowIndex : HighLowCloseVolumeStudy
	{
		private const int DefaultPeriods = 10;
		private int _periods = DefaultPeriods;

		/// <summary>
		/// MoneyFlowIndex constructor.
		/// </summary>
		public MoneyFlowIndex()
		{}

		/// <summary>
		/// MoneyFlowIndex constructor.
		/// </summary>
		public MoneyFlowIndex(int periods):
			base()
		{
			_periods = periods;
		}

		/// <summary>
		///			Serialize the specific members.
		/// </summary>
		/// <param name="writing">
		///		Specifies if the object is writing(true) or reading (false).
		/// </param>
		/// <param name="iPersist">
		///		Specifies the stream interface.
		/// </param>
		internal override void SerializeStudy(bool writing, IPersistBase iPersist)
		{
			base.SerializeStudy(writing, iPersist); // do not ignore base.SerializeStudy !
			iPersist.Serialize("Period", ref _periods, DefaultPeriods);
		}

		/// <summary>
		///		Perform the MoneyFlowIndex Technical Analysis using the current period.
		/// </summary>
		internal override void CalculateWithVolume(IDataArrayEx data, int idxH, int idxL, int idxC, int idxV,
			IDataArrayEx results, int idxR, int count, bool allData)
		{
			CalculateMoneyFlow(data, idxH, idxL, idxC, idxV, results, idxR, count, allData, _periods);
		}

		/// <summary>
		///		Perform the MoneyFlowIndex Technical Analysis.
		/// </summary>
		/// <param name="data">DataArray containing the source values</param>
		/// <param name="idxH">Index of the high values</param>
		/// <param name="idxL">Index of the low values</param>
		/// <param name="idxC">Index of the close values</param>
		/// <param name="idxV">Index of the volume values</param>
		/// <param name="results">Destination results</param>
		/// <param name="idxR">Index of results for Study</param>
		/// <param name="count">Number of points</param>
		/// <param name="allData">All specified data or simply visible part of data</param>
		/// <param name="periods">Number of periods</param>
		internal static void CalculateMoneyFlow(IDataArrayEx data, int idxH, int idxL, int idxC, int idxV,
			IDataArrayEx results, int idxR, int count, bool allData, int periods)
		{
			int i;
			double sumPos, sumNeg;
			double TP;
			int skipped;
			int p;
			IDataArrayEx flows;

			// With no usable source data, including fewer series than the volume index needs,
			// every point gets the 1.0E+108 marker and nothing is computed.
			if ((data == null) || (!data.HasData) || (data.Data.Series <= idxV))
			{
				for (i=0; i<count; i++)
				{
					results[idxR, i]=1.0E+108;
				}
				return;
			}

			// Scratch array of three rows: row 0 holds typical price, row 1 positive money flow,
			// row 2 negative money flow.
			flows = CompactedFinancialData.CreateDataArray(results.Data, 3, count);
			// TP holds the previous bar's typical price; starting at the marker makes the first
			// valid bar produce no flow.
			TP = 1.0E+108;
			TypicalPrice.CalculateTypicalPrice(data, idxH, idxL, idxC, flows, 0, count);
			for (i=0; i<count; i++)
			{
				// A gap in any of high, low, close or volume marks both flows missing and leaves
				// TP at the last valid bar, so the next bar compares against it.
				if ((data[idxH, i]==1.0E+108) || (data[idxL, i]==1.0E+108) ||
					(data[idxC, i]==1.0E+108) || (data[idxV, i]==1.0E+108))
				{
					flows[1, i]=1.0E+108;
					flows[2, i]=1.0E+108;
					continue;
				}
				if (TP == 1.0E+108)
				{
					flows[1, i]=1.0E+108;
					flows[2, i]=1.0E+108;
				}
				else if (flows[0, i] > TP)
				{
					// Typical price above the previous one counts the whole typical price times
					// volume as positive flow, e.g. TP 10 -> 11 with volume 100 gives 1100
					// positive, 0 negative.
					flows[1, i]=flows[0, i]*data[idxV, i];
					flows[2, i]=0;
				}
				else if (flows[0, i] < TP)
				{
					flows[2, i]=flows[0, i]*data[idxV, i];
					flows[1, i]=0;
				}
				else
				{
					// An unchanged typical price contributes to neither side.
					flows[1, i]=0;
					flows[2, i]=0;
				}
				TP=flows[0, i];
			}

			sumPos=0; sumNeg=0;
			skipped=0;
			// Warm-up: fills the first periods-1 valid points, extending by one for each missing
			// point so the window holds periods-1 real flows before sliding.
			for (i=0; (i < periods + skipped - 1) && (i < count); i++)
			{
				if ((flows[1, i]==1.0E+108) || (flows[2, i]==1.0E+108))
				{
					results[idxR, i]=1.0E+108;
					skipped++;
					continue;
				}
				sumPos+=flows[1, i]; sumNeg+=flows[2, i];
				// During warm-up a value is written only when allData is set; sumNeg of zero has
				// no ratio and yields the marker.
				if (!allData || (sumNeg==0))
					results[idxR, i]=1.0E+108;
				else
				{
					// Ratio r = sumPos/sumNeg maps to 100 - 100/(1+r); e.g. sumPos 300, sumNeg 100
					// gives r 3 and 75.
					results[idxR, i]=sumPos/sumNeg;
					if (1+results[idxR, i]==0)
						results[idxR, i]=1.0E+108;
					else
						results[idxR, i]=100-100.0/(1+results[idxR, i]);
				}
			}

			p = 0;
			// Sliding window: add the current flow, compute, then subtract the oldest valid flow
			// at p so the next point again sums periods values.
			for (; i<count; i++)
			{
				if ((flows[1, i]==1.0E+108) || (flows[2, i]==1.0E+108))
				{
					results[idxR, i]=1.0E+108;
					continue;
				}
				// p skips missing points so only flows that were added are ever subtracted.
				while ((p < count) && ((flows[1, p]==1.0E+108) || (flows[2, p]==1.0E+108)))
					p++;
				sumPos+=flows[1, i]; sumNeg+=flows[2, i];
				if (sumNeg==0)
					results[idxR, i]=1.0E+108;
				else
				{
					results[idxR, i]=sumPos/sumNeg;
					if (1+results[idxR, i]==0)
						results[idxR, i]=1.0E+108;
					else
						results[idxR, i]=100-100.0/(1+results[idxR, i]);
				}
				sumPos-=flows[1, p]; sumNeg-=flows[2, p];
				p++;
			}
			flows.Clear();
		}

		/// <summary>
		/// Gets or sets the period of the MoneyFlowIndex study.
		/// </summary>
		[System.ComponentModel.DefaultValue(DefaultPeriods)]
		public int Periods
		{
			get
			{
				return _periods;
			}
			set
			{
				if (_periods==value)
					return;
				_periods=value;
				// Changing the period forces recalculation; setting the same value does nothing.
				Invalidate(true);
			}
		}
	}	// MoneyFlowIndex
}	// DravoTec.WinForms.Financial
