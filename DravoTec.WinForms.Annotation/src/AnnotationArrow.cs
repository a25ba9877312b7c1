/*
 * Draws an arrow annotation as a straight line from the top-left to the bottom-right of its
 * rectangle, with an optional arrow cap at each end. Caps are stored wrapped in
 * SerializableArrowCap so Serialize can save them. The public properties expose the bare
 * AdjustableArrowCap, and null removes a cap. Hit testing, selection handles and the reversible
 * outline all use the same two LogicalBounds corners, and Bounds grows to leave room for the
 * heads.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using DravoTec.WinForms;
using System.Drawing;
using System.ComponentModel;
using System.Drawing.Design;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// Represents arrow annotation object.
	/// </summary>
	public sealed class AnnotationArrow : AnnotationObject {
		SerializableArrowCap	startCap;
		SerializableArrowCap	endCap;

		/// <summary>
		/// Initializes an AnnotationArrow object.
		/// </summary>
		public AnnotationArrow() {
			startCap = null;
			// A new arrow has a head only at its end point.
			endCap = new SerializableArrowCap(new System.Drawing.Drawing2D.AdjustableArrowCap(5.0F, 5.0F,  true));
		}
		
		/// <summary>
		/// Gets or sets the start arrow cap of the annotation arrow.
		/// </summary>
		public System.Drawing.Drawing2D.AdjustableArrowCap StartCap {
			get { return startCap == null ? null : startCap.arrowCap; }
			set {
				if (value == null)
					this.startCap = null;
				else 
					this.startCap = new SerializableArrowCap(value);
			}
		}

		/// <summary>
		/// Gets or sets the end arrow cap of the annotation arrow.
		/// </summary>
		public System.Drawing.Drawing2D.AdjustableArrowCap EndCap {
			get { return endCap == null ? null : endCap.arrowCap; }
			set {
				if (value == null)
					this.endCap = null;
				else 
					this.endCap = new SerializableArrowCap(value);
			}
		}

		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			// The caps are set on the outline pen, which each paint and hit test creates anew, so
			// a cap set to null draws no head.
			if (endCap != null)
				OutlinePen.CustomEndCap = endCap.arrowCap;
			if (startCap != null)
				OutlinePen.CustomStartCap = startCap.arrowCap;
			gx.DrawLine(OutlinePen, r.Left, r.Top, r.Right, r.Bottom);
		}

		/// <summary>
		/// Draws an inverting line in screen coordinates, clipped to the control's client area; if
		/// ClipLine reports no visible part, nothing is drawn.
		/// </summary>
		internal override void DrawReversibleOutline(IGraphicsEx gx) {
			Control ctrl = (Control) Container.Window;
			Color color = ctrl.BackColor;
			Rectangle area = ctrl.RectangleToScreen(ctrl.ClientRectangle);
			Rectangle bounds = this.LogicalBounds;
			Point start = ctrl.PointToScreen(new Point(bounds.Left, bounds.Top));
			Point end = ctrl.PointToScreen(new Point(bounds.Right, bounds.Bottom));
			if (!AnnotationGeometry.ClipLine(ref start, ref end, ref area))
				return;
			ControlPaint.DrawReversibleLine(start, end, color);
		}

		/// <summary>
		/// Handles are squares 2 * HandleRadius wide centred on the start and end points. The start
		/// is tested first, so where the two overlap the start wins. Only a visible, highlighted
		/// object that allows resizing reports a handle.
		/// </summary>
		internal override HitFlag HitTestHandles(Point p) {
			Rectangle r;
			Rectangle bounds;
			if (!IsVisible || !IsHighlighted)
				return HitFlag.NoHit;
			if ((AllowFlags & AnnotationFlags.Resize) != AnnotationFlags.Resize)
				return HitFlag.NoHit;
			r = Rectangle.Empty;
			bounds = LogicalBounds;
			r.Y = bounds.Top - HandleRadius;
			r.X = bounds.Left - HandleRadius;
			r.Width = 2 * HandleRadius;
			r.Height = 2 * HandleRadius;
			if (r.Contains(p))
				return HitFlag.HitStartArrow;
			r.Y = bounds.Bottom - HandleRadius;
			r.X = bounds.Right - HandleRadius;
			r.Width = 2 * HandleRadius;
			r.Height = 2 * HandleRadius;
			if (r.Contains(p))
				return HitFlag.HitEndArrow;
			return HitFlag.NoHit;
		}
		/// <summary>
		/// Fills the same two squares that HitTestHandles tests, so what the user sees matches what
		/// can be grabbed.
		/// </summary>
		internal override void DrawSelection(IGraphicsEx gx) {
			Rectangle r;
			Rectangle bounds;
			r = Rectangle.Empty;
			bounds = LogicalBounds;
			r.Y = bounds.Top - HandleRadius;
			r.X = bounds.Left - HandleRadius;
			r.Width = 2 * HandleRadius;
			r.Height = 2 * HandleRadius;
			gx.FillRectangle(Brushes.Black, r);
			r.Y = bounds.Bottom - HandleRadius;
			r.X = bounds.Right - HandleRadius;
			r.Width = 2 * HandleRadius;
			r.Height = 2 * HandleRadius;
			gx.FillRectangle(Brushes.Black, r);
		}

		/// <summary>
		/// Inflate adds the cap size on every side; for example, the default 5 by 5 end cap turns a
		/// 100 by 50 rectangle into 110 by 60.
		/// </summary>
		internal override Rectangle Bounds {
			get {
				Rectangle r = base.Bounds;
				if (startCap != null) {
					r.Inflate((int) startCap.arrowCap.Width, (int) startCap.arrowCap.Height);
				}
				if (endCap != null) {
					r.Inflate((int) endCap.arrowCap.Width, (int) endCap.arrowCap.Height);
				}
				return r;
			}
		}
		
		/// <summary>
		/// Each cap is written or read under its own key with a null default, so a missing cap is
		/// kept as null.
		/// </summary>
		protected override void Serialize(bool saving, IPersistBase pers) {
			base.Serialize(saving, pers);
			startCap = (SerializableArrowCap) pers.Serialize("StartCap", startCap, null, ObjFlags.SENSITIVE);
			endCap = (SerializableArrowCap) pers.Serialize("EndCap", endCap, null, ObjFlags.SENSITIVE);
		}
	}
}
