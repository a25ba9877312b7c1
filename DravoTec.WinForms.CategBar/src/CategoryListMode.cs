namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// How the items of a category list are laid out.
	/// </summary>
	public enum CategoryListMode
	{
		/// <summary>
		/// Values index the modeFlags table in CategoryPaint, so keep them 0 and 1.
		/// </summary>
		ListView = 0,
		IconView = 1,
		CategorySelected = ListView,
	}
}
