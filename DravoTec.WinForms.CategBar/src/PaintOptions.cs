/*
 * Paint bit flags; OptionsMask (15) covers Text through Full, while Dirty and above lie outside
 * it.
 */
using System;

namespace DravoTec.WinForms.CategBar
{
	[Flags]
	internal enum PaintOptions
	{
		Text = 1,
		Icon = 2,
		Children = 4,
		Full = 8,
		OptionsMask = 15,
		Dirty = 16,
		Selected = 32,
		Highlight = 64,
	}
}
