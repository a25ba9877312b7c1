/*
 * A base for price studies that hides the inherited DataSeries by redeclaring it private,
 * forwarding to the base.
 */
using DravoTec.WinForms.Financial.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	public abstract class PriceCalculation : PricesStudy
	{
		#region BindingSettings
		private new SourceData DataSeries
		{
			get { return base.DataSeries; }
			set { base.DataSeries = value; }
		}
		#endregion
	}
}
