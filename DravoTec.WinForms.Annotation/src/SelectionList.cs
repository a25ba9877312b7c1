/*
 * Holds the selected annotations and forwards each editing operation (move, resize, flip, rotate,
 * paint, attachment and attribute changes) to every member in turn, so the selection behaves as
 * one unit. Reading an attribute is the exception: it consults the first member only.
 */
namespace DravoTec.WinForms.Annotation
{
	using System.Drawing;
	using DravoTec.WinForms.Internal;
	using DravoTec.WinForms.Internal.Collections;

	public class SelectionList : AnnotationListBase
	{
		public SelectionList(Annotations annotations) : base(annotations)
		{}

		/// <summary>
		/// Only invalidates each member so it repaints; the members stay in the list.
		/// </summary>
		internal void DeselectAll()
		{
			foreach (AnnotationObject ao in this) {
				ao.Invalidate();
			}
		}

		/// <summary>
		/// Reads the attribute from the first member only, so the list must not be empty when this
		/// is called.
		/// </summary>
		internal object GetAttribute(StdAttr at, int index)
		{
			AnnotationObject ao = this[0];
			return ao.GetAttribute(at, index);
		}

		internal void SetAttribute(StdAttr at, int index, object val)
		{
			foreach (AnnotationObject ao in this) {
				ao.SetAttribute(at, index, val);
			}
		}

		internal void SetExternalUIObject(IUIObject val)
		{
			foreach (AnnotationObject ao in this) {
				ao.ExternalUIObject = val;
			}
		}

		/// <summary>
		/// Unions the bounds of visible members and returns Rectangle.Empty when none is visible;
		/// an empty first bound is replaced by the next one rather than unioned with it.
		/// </summary>
		internal Rectangle GetBounds()
		{
			Rectangle r, bounds = Rectangle.Empty;
			foreach (AnnotationObject ann in this) {
				if (!ann.Visible)
					continue;
				r = ann.Bounds;
				if (bounds.IsEmpty)
					bounds = r;
				else
					bounds = Rectangle.Union(bounds, r);
			}
			return bounds;
		}

		internal void Move(int x, int y, bool commitChanges, bool reAttach)
		{
			foreach (AnnotationObject ao in this) {
				ao.Move(x, y, commitChanges, reAttach);
			}
		}

		internal void Paint(IGraphicsEx gx)
		{
			foreach (AnnotationObject ao in this) {
				ao.Paint(gx);
			}
		}

		internal void DrawReversibleOutlines(IGraphicsEx gx)
		{
			// A SecurityException from any member ends the loop silently, leaving the remaining
			// outlines undrawn.
			try {
				foreach (AnnotationObject ao in this) {
					ao.DrawReversibleOutline(gx);
				}
			}
			catch (System.Security.SecurityException) {
			}
		}

		internal void FlipBounds(bool horizontal, int axis)
		{
			foreach (AnnotationObject ao in this) {
				ao.FlipBounds(horizontal, axis);
			}
		}

		internal void RotateBounds(bool clockWise, Point center)
		{
			foreach (AnnotationObject ao in this) {
				ao.RotateBounds(clockWise, center);
			}
		}

		internal void Resize(int x, int y, bool commitChanges, HitFlag flags)
		{
			foreach (AnnotationObject ao in this) {
				ao.Resize(x, y, commitChanges, flags);
			}
		}

		internal void SetAttachMode(AttachMode mode)
		{
			foreach (AnnotationObject ao in this) {
				ao.SetAttachment(mode, null);
			}
		}
	}
}
