using System.Drawing;
using System.Drawing.Drawing2D;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// Represents a circle (an ellipse inside its bounds) annotation object.
	/// </summary>
	public sealed class AnnotationCircle : AnnotationObject {
		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			Rectangle rect = NormalizeRectangle(r);
			if (AnnotationGeometry.HasNoArea(rect))
				return;
			using (GraphicsPath path = new GraphicsPath()) {
				path.AddEllipse(rect);
				gx.FillPath(FillBrush, path);
				gx.DrawPath(OutlinePen, path);
			}
		}
	}
}
