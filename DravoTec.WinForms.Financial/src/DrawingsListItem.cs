using DravoTec.WinForms.CategBar;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// A row of the drawing features list in the analytical category bar; its check box shows and
	/// hides the drawing.
	/// </summary>
	internal class DrawingsListItem : CategoryItem
	{
		private DrawingFeature drawingFeature;

		internal DrawingsListItem(DrawingFeature drawingFeature)
		{
			this.drawingFeature = drawingFeature;
			Text = drawingFeature.Name;
			CheckBox = true;
			Checked = drawingFeature.Visible;
		}

		internal DrawingFeature GetDrawingFeature()
		{
			return drawingFeature;
		}
	}
}
