namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Specifies event of a category bar.
	/// </summary>
	public enum CategoryEvent
	{
		/// <summary>
		/// The kind of notification passed to SendClick.
		/// </summary>
		CategoryChanged,
		SelectionChanged,
		Check,
		ContextMenu,
		CategoryResized,
		CategoryScrolled,
		CalcMinSize,
		CheckedChanged = Check,
		ItemSelected = SelectionChanged,
	}
}
