/*
 * Four sides as plain values 0 to 3, not combinable flags.
 */
namespace DravoTec.WinForms.CategBar
{
	internal enum Side
	{
		Left = 0,
		Top2 = 1,
		Right = 2,
		Bottom = 3,
	}
}
