/*
 * Item state bit flags that can be OR'ed together.
 */
using System;

namespace DravoTec.WinForms.CategBar
{
	[Flags]
	internal enum ItemState
	{
		None = 0,
		Hot = 1,
		Focused = 2,
		Disabled = 4,
		Hidden = 8,
		/// <summary>
		/// The named combinations are unions of single bits, such as HotFocused = Hot | Focused = 1
		/// + 2 = 3.
		/// </summary>
		HotFocused = 3,
		DisabledHidden = 12,
		HotDisabled = 5,
		FocusedHidden = 10,
	}
}
