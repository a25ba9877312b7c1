/*
 * Base classes for studies that need chart data other than a plain price source. NonFreeTechStudy
 * forwards DataSeries through a private property. VolumeStudy recalculates only when the chart is
 * bound to volume data: it reads from the owner chart's renderer and writes into the chart data's
 * Y array through an abstract CalculateVolume that each subclass supplies.
 */
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;
using Design = DravoTec.WinForms.Design;
using Drawing2D = System.Drawing.Drawing2D;
using System.Drawing.Design;
using DravoTec.WinForms.Internal.Serialize;
using CWDict;
using Res = DravoTec.WinForms.ResourceDictionary;


namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// The base class for all nonfree technical studies.
	/// </summary>
	public abstract class NonFreeTechStudy: NonPricesStudy
	{
		private new SourceData DataSeries	
		{
			get { return base.DataSeries; }
			set { base.DataSeries = value; }
		}
	}

	//
	// Volume Study
	//

	/// <summary>
	/// The base class for all Volume studies.
	/// </summary>
	public abstract class VolumeStudy: NonFreeTechStudy
	{
		/// <summary>
		/// Returns true only when the owner chart's binding settings report volume series data;
		/// UpdateValues checks this before anything else.
		/// </summary>
		internal override bool HasValidDataBinding()
		{
			if (!Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData)
				return false;
			else
				return true;
		}

		internal override bool UpdateValues()
		{
			if (!HasValidDataBinding())
				return false;

			if (NeedRecalc)
			{
				int dest;
				CompactedFinancialData src;
				IFinancialSeries series;

				// The renderer is both the compacted data, whose ChartData holds the destination Y
				// array, and the financial series that supplies source values and the point count.
				src = Chart.OwnerChart.Renderer;
				series = src;
				dest = Chart.IndexOfSeries(Series.GetSeries(0));

				CalculateVolume((IDataArrayEx)series.Values, Chart.OwnerChart.DataBindingSettings.VolumeSeries, (IDataArrayEx)((IData)src.ChartData).Y, dest, series.ValueCount, ShowIncompleteResult);
				return true;
			}

			// Returns false when no recalculation was needed.
			return false;
		}

		internal abstract void CalculateVolume(IDataArrayEx srcArray, int srcSeries, IDataArrayEx destArray, int destSeries, int nnDataPoints, bool showIncompleteValues);
	}
}
