namespace DravoTec.WinForms.CategBar
{

	/// <summary>
	/// Determines what visual style the category bar will display in.
	/// </summary>
	public enum CategoryBarStyle
	{
		/// <summary>
		/// Default style; the other members carry their own descriptions.
		/// </summary>
		Standard,
		/// <summary>
		/// This style is designed to give the look of similar UI interfaces in
		/// the Windows XP operating system.
		/// </summary>
		WinXP,
		/// <summary>
		/// This style increases the depth of the category bar to make it appear
		/// rounded. Which creates a 3D out front appearance.
		/// </summary>
		Round,
	}
}
