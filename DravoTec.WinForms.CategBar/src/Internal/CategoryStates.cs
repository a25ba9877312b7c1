using System;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// The same values serve as actions and as answers to an ability query.
	/// </summary>
	[Flags]
	public enum CategoryStates
	{
		// Category made active. Don't do anything if already active.
		// If this state is returned in ability query, then the category
		// can be made active.
		Active   = 0x01,
		// Category added to a category bar or has changed its contents
		// (for example adding item to a group)
		Added    = 0x02,
		// Category replaced one of its member categories with another.
		// If this is returned in ability query, this category can be replaced
		// This is a query used for Drag & Drop support in category bar.
		Replaced = 0x04,
		// No Active bit: the category is deactivated.
		NotActive = 0,
	}
}
