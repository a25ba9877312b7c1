/*
 * Binds one series to the chart's configured volume series and draws it as bars in its own pane,
 * with a Y axis that includes zero and a scale unit of 1000. Before the study is attached the
 * index is -1, which the base reset treats as unbound.
 */
namespace DravoTec.WinForms.Financial {
	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;

	/// <summary>
	///		Represents the static volume study.
	/// </summary>
	[DravoTec.WinForms.Financial.Internal.Study("volume", AnalyticalStudy.Volume, DravoTec.WinForms.Financial.Internal.GoodSourceDataFlags.Volume)]
	public class Volume : StaticStudy {
		/// <exclude/>
		public Volume() : base(false) {
		}

		/// <exclude/>
		internal override StudySeriesCollection CreateSeriesCollection() {
			StudySeriesCollection retValue;
			IContainerX container = null;
			bool ValidateBackup = false;

			if (seriesIndexes == null)
				seriesIndexes = new int[1];
			if (IsAttached) {
				seriesIndexes[0] = Chart.OwnerChart.DataBindingSettings.VolumeSeries;
				container = Chart.OwnerChart.Container;
				// Gallery validation is switched off while the series is built and set to bars. It
				// is turned back on afterwards only if it had been on.
				ValidateBackup = container.ValidateSeriesGallery;
				container.ValidateSeriesGallery = false;
			} else
				seriesIndexes[0] = -1;
			retValue = base.CreateSeriesCollection();
			SeriesAttributes VolumeSeriesAttributes = retValue[0];
			VolumeSeriesAttributes.Gallery = Gallery.Bar;
			VolumeSeriesAttributes.Volume = 99;
			if (ValidateBackup)
				container.ValidateSeriesGallery = ValidateBackup;
			return retValue;
		}

		/// <exclude/>
		internal override void SetSeriesTitle() {
			if (Series[0].Text == null)
				Series[0].InternalText = EmptySeriesData();
		}

		/// <exclude/>
		internal override bool HasValidDataBinding() {
			return Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData;
		}

		/// <exclude/>
		internal override void ResetSeriesData() {
			// The index is read again on every reset, so a later change to the volume binding is
			// picked up.
			seriesIndexes[0] = Chart.OwnerChart.DataBindingSettings.VolumeSeries;
			base.ResetSeriesData();
		}

		/// <exclude/>
		protected override void CustomizeStudyYAxis(AxisY axis) {
			base.CustomizeStudyYAxis(axis);

			axis.ForceZero = true;
			axis.ScaleUnit = 1000;
		}
	}
}
