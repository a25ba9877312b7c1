using System;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// Used for notification from category bar to category and back
	/// </summary>
	[Flags]
	public enum CategoryFlags
	{
		/// <summary>
		/// A single-bit flag so more can be added without clashing.
		/// </summary>
		PaintIcon = 1,
	}
}
