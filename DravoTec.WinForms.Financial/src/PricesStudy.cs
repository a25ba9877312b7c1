/*
 * Makes a study draw on the chart's price axis, report itself as a price study, and reapply its
 * visibility once attached.
 */
using DravoTec.WinForms;

namespace DravoTec.WinForms.Financial
{
  public abstract class PricesStudy : Study
  {
      #region Class constructors
      protected PricesStudy()
      {
      }
      #endregion Class constructors

      #region Class methods

      protected override AxisY GetStudyAxis()
      {
        return Chart.PriceAxis;
      }

      #region IsPriceStudy
      public override bool IsPriceStudy { get { return true; } }
      #endregion IsPriceStudy

      internal override void Attach(Analytical designer)
      {
        base.Attach(designer);
        if (!Visible)
          return;
        if (!Chart.IsActive)
          return;
        // Going through the setter binds and shows the series, refreshes the legend and rescales
        // the chart.
        Visible = true;
      }

    #endregion Class methods
  }
}
