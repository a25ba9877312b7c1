/*
 * Bit flags for content parts; each member holds one distinct bit.
 */
using System;

namespace DravoTec.WinForms.CategBar
{
	[Flags]
	internal enum ContentFlags
	{
		Header = 1,
		Footer = 2,
		Border = 4,
		Shadow = 8,
		Margin = 16,
		Padding = 32,
		Frame = 64,
		Overlay = 128,
		Glow = 256,
	}
}
