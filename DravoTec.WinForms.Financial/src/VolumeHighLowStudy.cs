/*
 * Base class for studies that need a volume series besides high and low. HasValidDataBinding also
 * requires bound volume data. CalculateHighLowSeries forwards to CalculateVolume, adding the
 * volume series index from the owner chart's binding settings and keeping the high and low
 * indices.
 */
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    #region VolumeHighLowStudy

    /// <summary>
    /// Exposes properties common to studies which uses high or low and volume series as source.
    /// </summary>
    public abstract class VolumeHighLowStudy : HighLowStudy
    {
        internal  abstract void CalculateVolume(IDataArrayEx high_low, int volume_index, int high_index, int low_index,
            IDataArrayEx dest, int mode, int count, bool incremental);

        internal override bool HasValidDataBinding() 
        { 
            if (!base.HasValidDataBinding())
                return false;
            if (!Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData)
                return false;
            return true;
        }

        internal override void CalculateHighLowSeries(IDataArrayEx source, int highIndex, int lowIndex,
            IDataArrayEx dest, int mode, 
            int count,
            bool incremental)
        {
            // mode is passed on unchanged; a subclass may ignore it and pick its own output rows,
            // as EaseOfMovement does.
            CalculateVolume(source, Chart.OwnerChart.DataBindingSettings.VolumeSeries, highIndex, lowIndex, dest, mode, count, incremental);
        }
    }

    #endregion
}
