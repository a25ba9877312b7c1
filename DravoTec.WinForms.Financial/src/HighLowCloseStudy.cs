/*
 * Base class for studies that need a close series besides high and low. It adds bound close data
 * to the validity check and routes the high–low calculation to CalculateClose, passing the bound
 * close series index.
 */
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
    #region HighLowCloseStudy

    /// <summary>
    /// Exposes properties common to studies which uses high, low and close series as source.
    /// </summary>
    public abstract class HighLowCloseStudy : HighLowStudy
    {
        internal abstract void CalculateClose(IDataArrayEx high_low, int high_low_high_index, int high_low_low_index,
            int close_index, IDataArrayEx dest, int mode, int count, bool incremental);

        internal override bool HasValidDataBinding() 
        { 
            if (!base.HasValidDataBinding())
                return false;
            if (!Chart.OwnerChart.DataBindingSettings.HasCloseSeriesData)
                return false;
            return true;
        }

        internal override void CalculateHighLowSeries(IDataArrayEx source, int highIndex, int lowIndex, 
            IDataArrayEx dest, int mode, int count, bool incremental)
        {
            // The close index comes from the owner chart's binding settings, so subclasses only
            // implement CalculateClose.
            CalculateClose(source, highIndex, lowIndex, Chart.OwnerChart.DataBindingSettings.CloseSeries, dest, mode, count, incremental);
        }
    }

    #endregion
}
