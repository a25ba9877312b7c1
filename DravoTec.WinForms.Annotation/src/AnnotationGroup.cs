using System.Collections;
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// Several annotation objects joined into one (AnnotationList.GroupSelection): the group is
	/// selected, moved, resized, flipped and rotated as one object and paints its members in their
	/// order. Its bounds are the union of the members' bounds.
	/// </summary>
	public class AnnotationGroup : AnnotationObject {
		// An AnnotationList (not an ArrayList), so a persister finds the members' types in this assembly.
		private AnnotationList items = new AnnotationList();

		/// <summary>
		/// The members of the group.
		/// </summary>
		public IEnumerable Items {
			get {
				return items;
			}
		}

		internal void AddObject(AnnotationObject obj) {
			obj.SetSelected(false);
			items.Add(obj);
		}

		internal void RecalcBounds() {
			Rectangle bounds = Rectangle.Empty;
			foreach (AnnotationObject obj in items)
				bounds = bounds.IsEmpty ? obj.DisplayRect : Rectangle.Union(bounds, obj.DisplayRect);
			LogicalBounds = bounds;
			RefreshBounds();
		}

		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			foreach (AnnotationObject obj in items)
				obj.Paint(gx);
		}

		internal override HitFlag HitTest(Point pt) {
			if (!IsVisible)
				return HitFlag.NoHit;
			foreach (AnnotationObject obj in items) {
				if (obj.HitTest(pt) > HitFlag.NoHit) {
					// The same flags a single object answers: select, move and modify as allowed.
					HitFlag flags = HitFlag.Select;
					if (AllowMove)
						flags |= HitFlag.Drag;
					if (AllowModify)
						flags |= HitFlag.Modify;
					return flags;
				}
			}
			return HitFlag.NoHit;
		}

		internal override bool CanResize() {
			return true;
		}

		internal override void SetOwner(Annotations owner) {
			base.SetOwner(owner);
			items.Annotations = owner;
			foreach (AnnotationObject obj in items)
				obj.SetOwner(owner);
		}

		internal override void Move(int x, int y, bool commitChanges, bool reAttach) {
			base.Move(x, y, commitChanges, reAttach);
			foreach (AnnotationObject obj in items)
				obj.Move(x, y, commitChanges, reAttach);
		}

		internal override void Resize(int x, int y, bool commitChanges, HitFlag flags, bool reAttach) {
			// The members keep their place and size relative to the group.
			Rectangle from = SavedBounds;
			base.Resize(x, y, commitChanges, flags, reAttach);
			Rectangle to = LogicalBounds;
			if (from.Width == 0 || from.Height == 0)
				return;
			foreach (AnnotationObject obj in items) {
				Rectangle r = obj.Rectangle;
				Rectangle scaled = Rectangle.FromLTRB(
					to.X + (r.Left - from.X) * to.Width / from.Width,
					to.Y + (r.Top - from.Y) * to.Height / from.Height,
					to.X + (r.Right - from.X) * to.Width / from.Width,
					to.Y + (r.Bottom - from.Y) * to.Height / from.Height);
				obj.SetBounds(scaled, commitChanges);
			}
		}

		internal override void FlipBounds(bool horizontal, int axis) {
			// The members are mirrored about the middle of the group.
			Rectangle r = DisplayRect;
			if (axis == -1)
				axis = horizontal ? r.Top + r.Bottom : r.Left + r.Right;
			foreach (AnnotationObject obj in items)
				obj.FlipBounds(horizontal, axis);
			RecalcBounds();
		}

		internal override void RotateBounds(bool clockWise, Point o) {
			Rectangle r = DisplayRect;
			if (o.IsEmpty)
				o = new Point((r.Left + r.Right + 1) / 2, (r.Top + r.Bottom + 1) / 2);
			foreach (AnnotationObject obj in items)
				obj.RotateBounds(clockWise, o);
			RecalcBounds();
		}

		internal override void SetAttribute(StdAttr attr, int index, object value) {
			base.SetAttribute(attr, index, value);
			foreach (AnnotationObject obj in items)
				obj.SetAttribute(attr, index, value);
		}

		protected override void Serialize(bool saving, IPersistBase pers) {
			base.Serialize(saving, pers);
			items = (AnnotationList)pers.Serialize("Items", items, null, ObjFlags.Collection | ObjFlags.ItemType | ObjFlags.External);
		}

		protected override void Dispose(bool disposing) {
			base.Dispose(disposing);
			foreach (AnnotationObject obj in items)
				obj.Dispose();
		}
	}
}
