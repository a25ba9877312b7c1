/*
 * Base for studies computed from high and low prices. UpdateValues checks the high/low binding,
 * then NeedRecalc, and only then runs the subclass's CalculateHighLowSeries. That call reads the
 * renderer's financial values and writes into the chart's Y data at the position of this study's
 * first series.
 */
namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	public abstract class HighLowStudy : NonFreeTechStudy {

		internal abstract void CalculateHighLowSeries(IDataArrayEx data, int highSeries, int lowSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete);

		/// <summary>
		/// Unlike the close/volume check, this one does not consult the base binding check.
		/// </summary>
		internal override bool HasValidDataBinding() {
			if (!Chart.OwnerChart.DataBindingSettings.HasHighSeriesData
				|| !Chart.OwnerChart.DataBindingSettings.HasLowSeriesData)
				return false;
			return true;
		}
		internal override bool UpdateValues() {
			if (!this.HasValidDataBinding())
				return false;
			if (!NeedRecalc)
				return false;
			CompactedFinancialData data = Chart.OwnerChart.Renderer;
			IFinancialSeries financialSeries = data;
			int seriesIndex = Chart.IndexOfSeries(Series.GetSeries(0));
			CalculateHighLowSeries ((IDataArrayEx)financialSeries.Values, Chart.OwnerChart.DataBindingSettings.HighSeries, Chart.OwnerChart.DataBindingSettings.LowSeries, 
				(IDataArrayEx)((IData)data.ChartData).Y, seriesIndex, financialSeries.ValueCount, ShowIncompleteResult);
			return true;
		}
	}
}
