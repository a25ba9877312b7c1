namespace DravoTec.WinForms.DataProviders
{
	/// <summary>
	/// How CrosstabDataProvider turns the row heading into the points of the chart: in Auto a date
	/// heading gives X values and any other heading labels; XValues and CompressedXValues always give
	/// X values (compressed numbers the points of each series on their own); DatesAsLabels keeps
	/// dates as labels.
	/// </summary>
	public enum RowHeadingSettings
	{
		Auto,
		XValues,
		CompressedXValues,
		DatesAsLabels,
	}
}
