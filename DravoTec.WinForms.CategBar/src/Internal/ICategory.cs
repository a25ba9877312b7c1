using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// ICategory - The visible area required when the category is active.
	/// </summary>
	public interface ICategory : IEnumerable
	{
		/// <summary>
		/// Set and Get the Category attached to this category bar.
		/// The category object associates with the category bar visually,
		/// functionally and also by updating settings such as fonts and
		/// colors.
		/// </summary>
		Category Category
		{
			// The category attached to this bar entry.
			get;
			set;
		}
		/// <summary>
		/// The painter that should be used for the category.
		/// </summary>
		ICategoryBarPainter Painter
		{
			set; get;
		}
		/// <summary>
		/// The font to use when painting the category.
		/// </summary>
		Font Font
		{
			get;
		}
		/// <summary>
		/// The category's flags
		/// </summary>
		CategoryFlags Flags
		{
			// Read by the bar, e.g. PaintIcon asks it to paint the icon.
			get;
		}
		/// <summary>
		/// Activate the category.
		/// </summary>
		/// <param name="catBar">The category bar</param>
		/// <param name="state">What to do</param>
		/// <param name="user">If the user did this</param>
		void Activate(
			ICategoryBar catBar,
			CategoryStates state,
			bool user
			);

		/// <summary>
		/// Calculate the minimum client area needed to show all child elements.
		/// </summary>
		/// <param name="gx">The category bar's graphics object to use for measuring</param>
		/// <returns>The size of the bounding rectangle</returns>
		Size CalcMinSize(
			IGraphicsEx gx
			);

		/// <summary>
		/// Paint the borders of the category background
		/// </summary>
		/// <param name="gx">The category bar's graphics object to use for painting</param>
		/// <param name="r">The rectangle in which we are painting</param>
		void Paint(
			IGraphicsEx gx,
			Rectangle r,
			ColorButton clrButton
			);

		/// <summary>
		/// Bounding box of the category.
		/// </summary>
		Rectangle Bounds
		{
			// Settable so the bar can place the category during layout.
			get; set;
		}

		/// <summary>
		/// Update the settings related to the client size of the panel
		/// </summary>
		void UpdateSize();
	}
}
