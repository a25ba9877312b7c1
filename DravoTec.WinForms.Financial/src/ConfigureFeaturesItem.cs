using System.Drawing;
using DravoTec.WinForms.CategBar;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// The header row of the drawing features list; selecting it opens the drawing features menu
	/// at the row.
	/// </summary>
	internal class ConfigureFeaturesItem : CategoryItem
	{
		private DockableBar bar;

		internal ConfigureFeaturesItem(DockableBar bar)
		{
			this.bar = bar;
		}

		internal void SetHeader(bool header)
		{
			if (header)
				StateFlags |= Flags.Selector;
			else
				StateFlags &= ~Flags.Selector;
		}

		/// <summary>
		/// The row's last painted position, in the coordinates of the control that hosts the bar.
		/// </summary>
		internal Point GetMenuLocation()
		{
			return new Point(bar.PaintRectangle.Left, Location.Y);
		}
	}
}
