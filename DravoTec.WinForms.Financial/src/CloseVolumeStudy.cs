/*
 * Specializes volume studies to ones that also need the close price. The binding check demands
 * both close and volume data before deferring to the base check, and the volume hook is forwarded
 * to CalculateCloseSeries with the bound close series index added.
 */
namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms.Financial.Internal;
	using DravoTec.WinForms.Internal;

	public abstract class CloseVolumeStudy : VolumeStudy {

		internal abstract void CalculateCloseSeries(IDataArrayEx data, int closeSeries, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete);

		internal override bool HasValidDataBinding() {
			if (!Chart.OwnerChart.DataBindingSettings.HasCloseSeriesData
				|| !Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData)
				return false;
			return base.HasValidDataBinding();
		}
		internal override void CalculateVolume(IDataArrayEx data, int volumeSeries, IDataArrayEx result, int resultSeries, int count, bool showIncomplete) {
			this.CalculateCloseSeries(data, Chart.OwnerChart.DataBindingSettings.CloseSeries, volumeSeries, result, resultSeries, count, showIncomplete);
		}
	}
}
