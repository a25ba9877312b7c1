/*
 * Computes three high-low-close indicator series into one output field of a study array: average
 * true range, Williams %R and commodity channel index. Each class's CalculateClose passes its
 * inherited Periods value to a static Compute method. WilliamsR and CommodityChannelIndex get
 * Periods, its serialization and the UnknownValue marker from AverageTrueRange. Bars with missing
 * fields are marked with UnknownValue, and a null or empty source sets every output row to it. The
 * ATR and CCI computations build scratch arrays, average them with
 * SimpleMovingAverage.CalculateSimple, and clear them afterwards.
 */
using System;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// The average true range study.
	/// </summary>
	[Study("atr", AnalyticalStudy.AverageTrueRange, GoodSourceDataFlags.Low |GoodSourceDataFlags.High | GoodSourceDataFlags.Close)]
	public class AverageTrueRange : HighLowCloseStudy
	{
		private const int DefaultPeriod=14;
		/// <summary>
		/// Marks a missing input or an undefined output; every check against it uses exact
		/// equality.
		/// </summary>
		internal const double UnknownValue=1e108;
		
		int _periods=DefaultPeriod;
		
		
		/// <summary>
		/// The constructor.
		/// </summary>
		public AverageTrueRange() : base()
		{
		}
		/// <summary>
		/// Initializes a new instance of the <see cref="DravoTec.WinForms.Financial.AverageTrueRange"/> class.
		/// </summary>
		/// <param name="periods">The periods.</param>
		public AverageTrueRange(int periods) : this()
		{
			_periods=periods;
		}
		internal override void SerializeStudy(bool bSaving, IPersistBase persist)
		{
			base.SerializeStudy (bSaving, persist);
			// The default passed here is DefaultPeriod, the same value as the DefaultValue
			// attribute on Periods.
			persist.Serialize("Periods",ref _periods,DefaultPeriod);
		}
		internal override void CalculateClose(IDataArrayEx hlc,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force)
		{
			ComputeAverageTrueRange(hlc,fieldHigh,fieldLow,fieldClose,study,fieldOut,count,force,Periods);
		}
		/// <summary>
		/// Specifies the amount of periods studied. 
		/// </summary>
		[System.ComponentModel.DefaultValue(DefaultPeriod)]
		public int Periods {
			get {return _periods;}
			set 
			{
				// Setting the current value returns early, so Invalidate(true) runs only on a real
				// change.
				if (_periods==value)
					return;
				_periods=value;
				Invalidate(true);
			}
		}
		internal static void ComputeAverageTrueRange(IDataArrayEx hlc,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force,int periods)
		{
			// With no source, every output row from 0 to count-1 becomes UnknownValue.
			if (hlc==null)
			{
				for (int i=0;i<count;i++)
					study[fieldOut,i] =UnknownValue;
				return;
			}
			if (!hlc.HasData)
			{
				for (int i=0;i<count;i++)
					study[fieldOut,i] =UnknownValue;
				return;
			}


			// Starting unknown means the first valid bar's true range is just high minus low.
			double prevClose =UnknownValue;
			// A one-row scratch array of count entries holds the true range of each bar.
			IDataArrayEx tmp=CompactedFinancialData.CreateDataArray(study.Data,1,count);
			
			for (int i=0;i<count;i++)
			{
				// A bar with any missing field gets UnknownValue and leaves prevClose untouched,
				// so the next valid bar compares against the last valid close.
				if (hlc[fieldHigh,i]==UnknownValue||hlc[fieldLow,i]==UnknownValue||hlc[fieldClose,i]==UnknownValue)
				{
					tmp[0,i]=UnknownValue;
					continue;
				}

				double tr=Math.Abs(hlc[fieldHigh,i]-hlc[fieldLow,i]);
				if (prevClose!=UnknownValue)
				{
					// With high 10, low 8 and previous close 12, the true range is max(2, 2, 4) =
					// 4.
					tr=Math.Max(tr,Math.Abs(prevClose-hlc[fieldHigh,i]));
					tr=Math.Max(tr,Math.Abs(prevClose-hlc[fieldLow,i]));
				}

				tmp[0,i]=tr;
				prevClose=hlc[fieldClose,i];
			}

			// Row 0 of the scratch array is averaged over periods into fieldOut, with force passed
			// through unchanged.
			SimpleMovingAverage.CalculateSimple(tmp,0,study,fieldOut,count,force,periods);
			tmp.Clear();
			tmp=null;
		}


	}
	
	/// <summary>
	/// The WilliamsR oscillator study.
	/// </summary>
	[Study("williamsr", AnalyticalStudy.WilliamsR, GoodSourceDataFlags.Low |GoodSourceDataFlags.High | GoodSourceDataFlags.Close)]
	public class WilliamsR : AverageTrueRange
	{
		
		
		/// <summary>
		/// The constructor.
		/// </summary>
		public WilliamsR() : base()
		{
		}
		/// <summary>
		/// Initializes a new instance of the <see cref="DravoTec.WinForms.Financial.WilliamsR"/> class.
		/// </summary>
		/// <param name="periods">The periods.</param>
		public WilliamsR(int periods) : base(periods)
		{
		}
		/// <summary>
		/// Customizes the study Y axis.
		/// </summary>
		/// <param name="axis">The axis.</param>
		protected override void CustomizeStudyYAxis(AxisY axis)
		{
			base.CustomizeStudyYAxis (axis);
			// %R always lies between -100 and 0, so the axis is fixed to that span.
			axis.Min=-100;
			axis.Max=0;
		}
		

		internal override void CalculateClose(IDataArrayEx source,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force)
		{
			ComputeWilliamsR(source,fieldHigh,fieldLow,fieldClose,study,fieldOut,count,force,Periods);
		}



		internal static void ComputeWilliamsR(IDataArrayEx source,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force,int periods)
		{
			double min,max;
			int uk,i,j;

			if (source==null || !source.HasData)
			{
				for (i=0;i<count;i++)
					study[fieldOut,i]=UnknownValue;
				return;
			}

			// uk counts missing bars during warm-up, and each one extends the warm-up loop by a
			// bar; with periods 14 and two missing bars, warm-up covers indices 0 to 14.
			uk=0;
			for (i=0;i<periods-1+uk && i<count;i++)
			{
				if (source[fieldLow,i]==UnknownValue||source[fieldHigh,i]==UnknownValue||source[fieldClose,i]==UnknownValue)
				{
					study[fieldOut,i]=UnknownValue;
					uk++;
					continue;
				}
				min=source[fieldLow,i];
				max=source[fieldHigh,i];
				for (j=0;j<=i;j++)
				{
					if (source[fieldLow,i-j]==UnknownValue||source[fieldHigh,i-j]==UnknownValue)
						continue;
					min=Math.Min(min,source[fieldLow,i-j]);
					max=Math.Max(max,source[fieldHigh,i-j]);
				}
				// Warm-up rows get a value only when force is set and the range is not flat. With
				// max 20, min 10 and close 12, the result is (20-12)/10*-100 = -80.
				if (max==min || !force)
					study[fieldOut,i]=UnknownValue;
				else
					study[fieldOut,i]=(max-source[fieldClose,i])/(max-min)*-100;
			}

			for (;i<count;i++)
			{
				if (source[fieldLow,i]==UnknownValue||source[fieldHigh,i]==UnknownValue||source[fieldClose,i]==UnknownValue)
				{
					study[fieldOut,i]=UnknownValue;
					continue;
				}
				min=source[fieldLow,i];
				max=source[fieldHigh,i];
				uk=0;
				// The look-back widens by one for each bar missing its high or low, so the window
				// spans periods usable bars.
				for (j=0;j<periods+uk;j++)
				{
					if (source[fieldLow,i-j]==UnknownValue||source[fieldHigh,i-j]==UnknownValue)
					{
						uk++;
						continue;
					}
					min=Math.Min(min,source[fieldLow,i-j]);
					max=Math.Max(max,source[fieldHigh,i-j]);
				}
				// A flat range would divide by zero, so the row is set to UnknownValue instead.
				if (max==min)
					study[fieldOut,i]=UnknownValue;
				else
					study[fieldOut,i]=(max-source[fieldClose,i])/(max-min)*-100;
			}
		}



	}
	
	/// <summary>
	/// The CCI oscillator study.
	/// </summary>
	[Study("cci", AnalyticalStudy.CommodityChannelIndex, GoodSourceDataFlags.Low |GoodSourceDataFlags.High | GoodSourceDataFlags.Close)]
	public class CommodityChannelIndex : WilliamsR
	{
		
		
		/// <summary>
		/// The constructor.
		/// </summary>
		public CommodityChannelIndex() : base()
		{
		}
		/// <summary>
		/// Initializes a new instance of the <see cref="DravoTec.WinForms.Financial.CommodityChannelIndex"/> class.
		/// </summary>
		/// <param name="periods">The periods.</param>
		public CommodityChannelIndex(int periods) : base(periods)
		{
		}

		/// <summary>
		/// Customizes the study Y axis.
		/// </summary>
		/// <param name="axis">The axis.</param>
		protected override void CustomizeStudyYAxis(AxisY axis)
		{
			base.CustomizeStudyYAxis (axis);
			axis.Min=-200;
			// The axis is fixed to -200..200 for the index.
			axis.Max=200;
		}


		

		internal override void CalculateClose(IDataArrayEx source,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force)
		{
			ComputeCommodityChannelIndex(source,fieldHigh,fieldLow,fieldClose,study,fieldOut,count,force,Periods);
		}


		internal static void ComputeCommodityChannelIndex(IDataArrayEx source,int fieldHigh, int fieldLow,int fieldClose,IDataArrayEx study,int fieldOut, int count,bool force,int periods)
		{
			double sum;
			int uk,i,j;
			
			if (source==null || !source.HasData)
			{
				for (i=0;i<count;i++)
					study[fieldOut,i]=UnknownValue;
				return;
			}
			
			// Row 0 holds the typical price and row 1 its moving average over periods.
			IDataArrayEx sma=CompactedFinancialData.CreateDataArray(study.Data,2,count);

			TypicalPrice.CalculateTypicalPrice(source,fieldHigh,fieldLow,fieldClose,sma,0,count);
			SimpleMovingAverage.CalculateSimple(sma,0,sma,1,count,force,periods);

			// Mean deviation of the typical price from its moving average
			uk=0;
			// This warm-up follows the same rule as in ComputeWilliamsR: each missing bar extends
			// it by one.
			for (i=0;i<periods-1+uk && i<count;i++)
			{
				if (sma[0,i]==UnknownValue||sma[1,i]==UnknownValue)
				{
					study[fieldOut,i]=UnknownValue;
					uk++;
					continue;
				}
				sum=0;
				for (j=0;j<=i;j++)
					sum+=Math.Abs(sma[0,i-j]-sma[1,i]);
				// With force set, the sum is divided by i+1-uk, which is the bars seen so far less
				// the missing ones counted.
				if (force)
					study[fieldOut,i]=sum/(i+1-uk);
				else
					study[fieldOut,i]=UnknownValue;
			}

			for (;i<count;i++)
			{
				if (sma[0,i]==UnknownValue||sma[1,i]==UnknownValue)
				{
					study[fieldOut,i]=UnknownValue;
					continue;
				}
				uk=0;
				sum=0;
				// Bars with no average are skipped and the window grows to compensate, yet the sum
				// is still divided by periods.
				for (j=0;j<periods+uk;j++)
				{
					if (sma[1,i-j]==UnknownValue)
					{
						uk++;
						continue;
					}
					sum+=Math.Abs(sma[0,i-j]-sma[1,i]);
				}
				study[fieldOut,i]=sum/periods;
			}

			// This runs only after the mean deviations are computed, because those loops need the
			// raw typical prices; row 0 then becomes price minus average.
			for (i=0;i<count;i++)
			{
				if (sma[1,i]!=UnknownValue && sma[0,i]!=UnknownValue)
					sma[0,i]=sma[0,i]-sma[1,i];
			}

			// The index is deviation / (0.015 × mean deviation): a deviation of 3 with a mean
			// deviation of 2 gives 3/0.03 = 100. A zero mean deviation leaves the row at 0.
			for (i=0;i<count;i++)
			{
				if (sma[0,i]==UnknownValue||study[fieldOut,i]==UnknownValue)
					study[fieldOut,i]=UnknownValue;
				else if (study[fieldOut,i]!=0)
					study[fieldOut,i]=sma[0,i]/(study[fieldOut,i]*0.015);
			}

			sma.Clear();
			sma=null;
		}

	}
}
