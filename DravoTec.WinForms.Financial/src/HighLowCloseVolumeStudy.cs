/*
 * Serves as the base for studies that need volume as well as high, low and close. It reports a
 * valid binding only when the owning chart has volume series data and the base check also passes.
 * It routes the base CalculateClose call to CalculateWithVolume, adding the volume series from the
 * chart's binding settings as the volume row.
 */
#region Using directives

using DravoTec.WinForms.Financial;
using DravoTec.WinForms.Financial.Internal;

#endregion

#region Imports

#endregion

namespace DravoTec.WinForms.Financial
{
	public abstract class HighLowCloseVolumeStudy : HighLowCloseStudy
	{
		internal abstract void CalculateWithVolume(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow, 
			int lowRow, 
			int closeRow,
			int volumeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete);

		internal override bool HasValidDataBinding()
		{
			if (Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData && base.HasValidDataBinding())
				return true;
			return false;
		}

		internal override void CalculateClose(
			DravoTec.WinForms.Internal.IDataArrayEx prices,
			int highRow, 
			int lowRow, 
			int closeRow,
			DravoTec.WinForms.Internal.IDataArrayEx yValues,
			int outRow,
			int count,
			bool showIncomplete)
		{
			CalculateWithVolume(prices,
				highRow, lowRow, closeRow,
				Chart.OwnerChart.DataBindingSettings.VolumeSeries,
				yValues, outRow, count, 
				showIncomplete);
		}
	}
}
