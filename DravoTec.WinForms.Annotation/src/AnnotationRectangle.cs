using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// Represents a rectangle annotation object.
	/// </summary>
	public sealed class AnnotationRectangle : AnnotationObject {
		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			Rectangle rect = NormalizeRectangle(r);
			gx.FillRectangle(FillBrush, rect);
			gx.DrawRectangle(OutlinePen, rect);
		}
	}
}
