using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using DravoTec.WinForms.CategBar;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// A category client that shows a Windows Forms control (the property grid) in the category's
	/// area: the control is placed on the bar's host control while the category is active.
	/// </summary>
	internal class CategoryClientControlHost : ICategory
	{
		private Control control;
		private Category category;
		private ICategoryBarPainter painter;
		private Rectangle bounds;

		internal CategoryClientControlHost(Control control)
		{
			this.control = control;
			control.Visible = false;
		}

		Category ICategory.Category
		{
			get { return category; }
			set { category = value; }
		}

		ICategoryBarPainter ICategory.Painter
		{
			get { return painter; }
			set { painter = value; }
		}

		Font ICategory.Font
		{
			get { return control.Font; }
		}

		CategoryFlags ICategory.Flags
		{
			get { return 0; }
		}

		void ICategory.Activate(ICategoryBar catBar, CategoryStates state, bool user)
		{
			if ((state & CategoryStates.Active) == 0)
			{
				control.Visible = false;
				return;
			}
			Control host = catBar != null ? catBar.Control as Control : null;
			if (host != null && control.Parent != host)
				host.Controls.Add(control);
			control.Bounds = bounds;
			control.Visible = true;
		}

		Size ICategory.CalcMinSize(IGraphicsEx gx)
		{
			return control.MinimumSize;
		}

		void ICategory.Paint(IGraphicsEx gx, Rectangle r, ColorButton clrButton)
		{
		}

		Rectangle ICategory.Bounds
		{
			get { return bounds; }
			set { bounds = value; control.Bounds = value; }
		}

		void ICategory.UpdateSize()
		{
		}

		IEnumerator IEnumerable.GetEnumerator()
		{
			return new object[0].GetEnumerator();
		}
	}
}
