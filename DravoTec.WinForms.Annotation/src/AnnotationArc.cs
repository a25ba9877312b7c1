/*
 * Draws an arc annotation as a quarter of an ellipse whose bounding box is twice the size of the
 * annotation rectangle, optionally filled as a pie slice.
 */
using DravoTec.WinForms;
using System.Drawing;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// Represents an arc annotation object. This class cannot be inherited.
	/// </summary>
	public sealed class AnnotationArc : AnnotationObject {
		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			int offsetX, offsetY;
			double startAngle = 90;
			if (AnnotationGeometry.HasNoArea(r))
				return;
			Rectangle arc = NormalizeRectangle(r);
			offsetX = arc.Width;
			offsetY = arc.Height;
			// The signs of r's width and height choose the quadrant. For example, with positive
			// sizes the doubled box is moved up by the height, so the ellipse centre lies on the
			// rectangle's right edge, and the 90° sweep from 90° ends at the box's left edge.
			arc.Width = 2 * offsetX;
			arc.Height = 2 * offsetY;
			if (r.Width < 0) {
				arc.X -= offsetX;
				if (r.Height < 0) {
					startAngle = 270;
				} else {
					arc.Y -= offsetY;
					startAngle = 0;
				}
			} else if (r.Height < 0) {
				startAngle = 180;
			} else {
				arc.Y -= offsetY;
			}
			if (FillColor != Color.Transparent)
				gx.FillPie(FillBrush, arc, startAngle, 90);
			gx.DrawArc(OutlinePen, arc.X, arc.Y, arc.Width, arc.Height, startAngle, 90);
		}
	}
}
