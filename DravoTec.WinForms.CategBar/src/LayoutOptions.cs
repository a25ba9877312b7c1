/*
 * Layout bit flags; LayoutMask (15) covers all four option bits.
 */
using System;

namespace DravoTec.WinForms.CategBar
{
	[Flags]
	internal enum LayoutOptions
	{
		Stretch = 1,
		Center = 2,
		Wrap = 4,
		Fit = 8,
		LayoutMask = 15,
	}
}
