#define timetrace
#define tracelevel3
using System.Text;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;
using System.ComponentModel;
using Design = DravoTec.WinForms.Design;
using Drawing2D = System.Drawing.Drawing2D;
using System.Drawing.Design;
using DravoTec.WinForms.Internal.Serialize;
using CWDict;
using Res = DravoTec.WinForms.ResourceDictionary;

namespace DravoTec.WinForms.Financial
{
	//
	//  MACD
	//
	/// <summary>
	/// Represents the Moving Average Convergence / Divergence (MACD) analytical indicator.
	/// </summary>
	[Study("macd", AnalyticalStudy.MACD)]
	public class MACD: NonPricesStudy
	{
		/// <summary>
		/// Subindicator types.
		/// </summary>
		public enum SubIndicator
		{
			/// <summary>
			/// Specifies the divergence subindicator.
			/// </summary>
			Divergence,

			/// <summary>
			/// Specifies the MACD subindicator.
			/// </summary>
			MACD,

			/// <summary>
			/// Specifies the signal subindicator.
			/// </summary>
			Signal
		};

		/// <summary>
		/// The long, short and signal periods default to 26, 12 and 9.
		/// </summary>
		internal const int DefaultLongPeriod = 26;
		internal const int DefaultShortPeriod = 12;
		internal const int DefaultSignalPeriod = 9;

		private const double InvalidValue = 1e108;

		private int longPeriod = DefaultLongPeriod;
		private int shortPeriod = DefaultShortPeriod;
		private int signalPeriod = DefaultSignalPeriod;

		/// <summary>
		/// Creates a new instance of the <see cref="MACD"/> class.
		/// </summary>
		public MACD()
		{
		}

		/// <summary>
		/// Creates a new instance of the <see cref="MACD"/> class with the specified long period, short period and signal period.
		/// </summary>
		public MACD(int longperiod, int shortperiod, int signalperiod):base()
		{
			this.longPeriod = longperiod;
			this.shortPeriod = shortperiod;
			this.signalPeriod = signalperiod;
		}

		internal override void SerializeStudy(bool writing, IPersistBase persistent_manager)
		{
			base.SerializeStudy(writing, persistent_manager);
			persistent_manager.Serialize("LongPeriod", ref longPeriod, DefaultLongPeriod);
			persistent_manager.Serialize("ShortPeriod", ref shortPeriod, DefaultShortPeriod);
			persistent_manager.Serialize("SignalPeriod", ref signalPeriod, DefaultSignalPeriod);
		}

		internal override StudySeriesCollection CreateSeriesCollection()
		{
			StudySeries[] seriesArr;

			seriesArr = CreateSeries(3);

			// The indexes follow the order of SubIndicator, in which Divergence is 0. The
			// divergence is drawn as an area and the two lines are told apart by their dash style.
			seriesArr[(int)SubIndicator.MACD].Attributes.Line.Style = Drawing2D.DashStyle.Solid;
			seriesArr[(int)SubIndicator.Signal].Attributes.Line.Style = Drawing2D.DashStyle.DashDotDot;
			seriesArr[(int)SubIndicator.Divergence].Attributes.Gallery = Gallery.Area;

			return new StudySeriesCollection(seriesArr);
		}

		internal override void SetSeriesTitle()
		{
			if (Series[(int)SubIndicator.MACD].Text == null)
				Series[(int)SubIndicator.MACD].InternalText = CWDict.Resources.GetString(StudyNameLink + Study.StudyLegendRes + "0");
			
			if (Series[(int)SubIndicator.Signal].Text == null)
				Series[(int)SubIndicator.Signal].InternalText = CWDict.Resources.GetString(StudyNameLink + Study.StudyLegendRes + "1");

			if (Series[(int)SubIndicator.Divergence].Text == null)
				Series[(int)SubIndicator.Divergence].InternalText = CWDict.Resources.GetString(StudyNameLink + Study.StudyLegendRes + "2");
		}

		internal override void CalculateValues(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues)
		{
			int macdDest, signalDest, divergenceDest;

			macdDest = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.MACD));
			signalDest = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.Signal));
			divergenceDest = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.Divergence));

			CalculateMacd(srcArray, srcSeries, destArray, macdDest, signalDest, divergenceDest, nnDataPoints, showIncompleteValues, LongPeriod, ShortPeriod, SignalPeriod);
		}

		/// <summary>
		/// Gets or sets the long moving average period used in the MACD calculation. This applies only to exponential moving average, the only moving average type allowed for MACD.
		/// </summary>
		[DefaultValue(DefaultLongPeriod)]
		public int LongPeriod
		{
			get { return longPeriod; }
			set
			{
				if(longPeriod == value) 
					return ;

				longPeriod = value;

				Invalidate(true);
			}
		}

		/// <summary>
		/// Gets or sets the short moving average period used in the MACD calculation. This applies only to exponential moving average, the only moving average type allowed for MACD.
		/// </summary>
		[DefaultValue(DefaultShortPeriod)]
		public int ShortPeriod
		{
			get	{ return this.shortPeriod; }
			set
			{
				if(this.shortPeriod == value) 
					return ;

				this.shortPeriod = value;

				Invalidate(true);
			}
		}

		/// <summary>
		/// Gets or sets the signal period used in the MACD calculation (the average used is exponential moving average because of limitations in MACD).
		/// </summary>
		[DefaultValue(DefaultSignalPeriod)]
		public int SignalPeriod
		{
			get	{ return this.signalPeriod; }
			set
			{
				if(this.signalPeriod == value) 
					return ;

				this.signalPeriod = value;

				Invalidate(true);
			}
		}

		/// <summary>
		/// The three output series have to be distinct, because the signal and divergence series
		/// hold the short and long averages until they are overwritten.
		/// </summary>
		internal static void CalculateMacd(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int macdDest, int signalDest, int divergenceDest, int nnDataPoints, bool showIncompleteValues, int longPeriod, int shortPeriod, int signalPeriod)
		{
			int i;

			if(srcArray == null || !srcArray.HasData)
			{
				for(i = 0; i < nnDataPoints; i++)
					destArray[macdDest, i] = destArray[signalDest, i] = destArray[divergenceDest, i] = InvalidValue;
				return;
			}

			// Short and long averages, kept temporarily in the signal and divergence series
			ExponentialMovingAverage.CalculateSimple(srcArray, srcSeries, destArray, signalDest, nnDataPoints, showIncompleteValues, shortPeriod);
			ExponentialMovingAverage.CalculateSimple(srcArray, srcSeries, destArray, divergenceDest, nnDataPoints, showIncompleteValues, longPeriod);

			// MACD is the short average minus the long average. For example, 10.5 - 10.2 = 0.3. A
			// missing source point or either missing average gives a missing value.
			for(i = 0; i < nnDataPoints; i++)
			{
				if(srcArray[srcSeries, i] == InvalidValue || destArray[signalDest, i] == InvalidValue || destArray[divergenceDest, i] == InvalidValue)
					destArray[macdDest, i] = InvalidValue;
				else
					destArray[macdDest, i] = destArray[signalDest, i] - destArray[divergenceDest, i];
			}

			// This has to run after the MACD loop, because it overwrites the short average that
			// was kept in signalDest.
			ExponentialMovingAverage.CalculateSimple(destArray, macdDest, destArray, signalDest, nnDataPoints, showIncompleteValues, signalPeriod);

			// The divergence, or histogram, is MACD minus signal and replaces the long average.
			// For example, 0.3 - 0.2 = 0.1.
			for(i = 0; i < nnDataPoints; i++)
			{
				if(srcArray[srcSeries, i] == InvalidValue || destArray[macdDest, i] == InvalidValue || destArray[signalDest, i] == InvalidValue)
					destArray[divergenceDest, i] = InvalidValue;
				else
					destArray[divergenceDest, i] = destArray[macdDest, i] - destArray[signalDest, i];
			}
		}




	}
}
