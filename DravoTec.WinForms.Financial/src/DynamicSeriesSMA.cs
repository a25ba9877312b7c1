using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// A simple moving average that is computed over several series and whose results are shown as
	/// legend items.
	/// </summary>
	public abstract class DynamicSeriesSMA : SimpleMovingAverage
	{
		public DynamicSeriesSMA()
			: base()
		{
		}

		public DynamicSeriesSMA( int periods )
			: base( periods )
		{
		}

		internal override bool IsMultiSeries()
		{
			return true;
		}

		/// <summary>
		/// This method returns the series index by its definition index.
		/// </summary>
		/// <param name="index"></param>
		/// <returns></returns>
		internal override int MapSeriesIndex(int index)
		{
			// Every definition index maps to the first series, whatever index is passed in.
			return Series[0].SeriesIndex;
		}

		internal override bool ShowsLegendItems()
		{
			return true;
		}

		internal override bool IsSeriesIndexVisible(int index)
		{
			// The series at index 0 is always hidden, while every other index is shown.
			return !(index == 0);
		}

	}
}
