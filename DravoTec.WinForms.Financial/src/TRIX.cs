/*
 * Computes the TRIX indicator and its signal line into two chart series. CalculateValues finds the
 * chart indexes of the two study series and passes them to CalculateTrix. CalculateTrix applies
 * three exponential moving averages of Periods, takes a one-period rate of change, and smooths
 * that with a simple moving average of SignalPeriod. The two output series are the only scratch
 * space, so the steps must run in the order given. SignalPeriod is persisted with the base
 * settings and invalidates the study when it changes.
 */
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
	/// <summary>
	/// Represents the TRIX analytical indicator.
	/// </summary>
	[Study("trix", AnalyticalStudy.TRIX)]
	public class TRIX: PeriodsTechnicalStudy
	{
		internal const int DefaultSignalPeriod = 9;

		private const double InvalidValue = 1e108;

		/// <summary>
		/// Subindicator types.
		/// </summary>
		public enum SubIndicator
		{
			/// <summary>
			/// Specifies the TRIX subindicator.
			/// </summary>
			TRIX,

			/// <summary>
			/// Specifies the Moving Average subindicator.
			/// </summary>
			MovingAverage
		};

		private int signalPeriod = DefaultSignalPeriod;

		/// <summary>
		/// Creates a new instance of the <see cref="TRIX"/> class.
		/// </summary>
		public TRIX():base()
		{
		}

		/// <summary>
		/// Creates a new instance of the <see cref="TRIX"/> class with the specified period and signal period.
		/// </summary>
		public TRIX(int periods, int signalPeriod):base(periods)
		{
			this.signalPeriod = signalPeriod;
		}

		internal override void SerializeStudy(bool writing, IPersistBase persistent_manager)
		{
			base.SerializeStudy(writing, persistent_manager);
			persistent_manager.Serialize("SignalPeriod", ref signalPeriod, DefaultSignalPeriod);
		}

		internal override StudySeriesCollection CreateSeriesCollection()
		{
			StudySeries[] seriesArr;

			// Series order follows SubIndicator: index 0 is TRIX and index 1 is the moving
			// average, and the enum casts below rely on this.
			seriesArr = CreateSeries(2);

			seriesArr[(int)SubIndicator.TRIX].Attributes.Line.Style = Drawing2D.DashStyle.Solid;
			seriesArr[(int)SubIndicator.MovingAverage].Attributes.Line.Style = Drawing2D.DashStyle.DashDotDot;

			return new StudySeriesCollection(seriesArr);
		}

		internal override void SetSeriesTitle()
		{
			// A title is taken from resources only when Text is null; the key suffix matches the
			// SubIndicator index.
			if (Series[(int)SubIndicator.TRIX].Text == null)
				Series[(int)SubIndicator.TRIX].InternalText = CWDict.Resources.GetString(StudyNameLink + Study.StudyLegendRes + "0");
			
			if (Series[(int)SubIndicator.MovingAverage].Text == null)
				Series[(int)SubIndicator.MovingAverage].InternalText = CWDict.Resources.GetString(StudyNameLink + Study.StudyLegendRes + "1");
		}

		internal override void CalculateValues(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues)
		{
			int trixDest, maDest;

			trixDest = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.TRIX));
			maDest = Chart.IndexOfSeries(Series.GetSeries((int)SubIndicator.MovingAverage));
			CalculateTrix(srcArray, srcSeries, destArray, trixDest, maDest, nnDataPoints, showIncompleteValues, Periods, SignalPeriod);
		}

		internal static void CalculateTrix(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int trixDest, int maDest, int nnDataPoints, bool showIncompleteValues, int periods, int signalPeriod)
		{
			int i;

			// With no source data, both outputs are filled with the marker for every point.
			if(srcArray == null || !srcArray.HasData)
			{
				for(i = 0; i < nnDataPoints; i++)
					destArray[trixDest, i] = destArray[maDest, i] = InvalidValue;
				return;
			}

			// Triple exponential smoothing, alternating between the two output series as temporary storage
			ExponentialMovingAverage.CalculateSimple(srcArray, srcSeries, destArray, maDest, nnDataPoints, showIncompleteValues, periods);
			// Each smoothing reads the series the previous step wrote, so after the third pass
			// maDest holds the triple EMA.
			ExponentialMovingAverage.CalculateSimple(destArray, maDest, destArray, trixDest, nnDataPoints, showIncompleteValues, periods);
			ExponentialMovingAverage.CalculateSimple(destArray, trixDest, destArray, maDest, nnDataPoints, showIncompleteValues, periods);
			// Overwrites trixDest, which held only the second EMA, with the one-period rate of
			// change of the triple EMA; this is the final TRIX line.
			RateOfChange.CalculateRateOfChange(destArray, maDest, destArray, trixDest, nnDataPoints, showIncompleteValues, 1);
			// The signal line is a simple moving average of the TRIX line. It is written over the
			// triple EMA in maDest, which is no longer needed.
			SimpleMovingAverage.CalculateSimple(destArray, trixDest, destArray, maDest, nnDataPoints, showIncompleteValues, signalPeriod);
		}

		/// <summary>
		/// Gets or sets the signal period used in the TRIX calculation.
		/// </summary>
		[DefaultValue(DefaultSignalPeriod)]
		public int SignalPeriod
		{
			get	{ return this.signalPeriod; }
			set
			{
				// Setting the same value returns early and skips Invalidate.
				if(this.signalPeriod == value) 
					return ;

				this.signalPeriod = value;

				Invalidate(true);
			}
		}




	}
}
