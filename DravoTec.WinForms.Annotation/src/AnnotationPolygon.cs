/*
 * Keeps a polygon annotation's vertices in a Point array that grows in steps of four, with
 * vertexCount marking how many slots are in use. While the polygon is being drawn, each HitTest
 * appends a vertex at the click, Resize drags the active vertex from its anchor, and a committing
 * Resize ends drawing by dropping the last vertex and trimming the array. Move, RotateBounds,
 * FlipBounds and TryScale change the vertices alongside the base bounds, and UpdateLogicalBounds
 * derives the bounding rectangle from them. Serialize persists the Closed flag and the vertex
 * array.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Windows.Forms;
using System.ComponentModel;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Docking;
using DravoTec.WinForms.DbFormats;
using ParentObj = DravoTec.WinForms.Annotation.AnnotationObject;

namespace DravoTec.WinForms.Annotation {
	/// <summary>
	/// AnnotationPolygon
	/// </summary>
	[Serializable]
	[ Editor(typeof(DravoTec.WinForms.Design.EditorAnnotationPolygon),typeof(System.Drawing.Design.UITypeEditor))]
	public sealed class AnnotationPolygon : AnnotationObject {
		/// <summary>
		/// Capacity is always rounded up to a multiple of this step; see SetVertex.
		/// </summary>
		const int AllocationStep = 4;
		/// <summary>
		/// Number of vertices in use, which can be less than vertices.Length while the array has
		/// spare slots.
		/// </summary>
		int vertexCount;
		/// <summary>
		/// Index of the vertex being dragged; -1 means none, and Resize then does nothing.
		/// </summary>
		int activeVertex;
		/// <summary>
		/// Position of the active vertex when the drag began; Resize adds its deltas to this, so dx
		/// and dy are totals since the drag started.
		/// </summary>
		Point anchorPoint;
		/// <summary>
		/// While set, IntPaint draws only the segment ending at the active vertex and DrawSelection
		/// draws no handles.
		/// </summary>
		bool drawing;
		int capacity;
		bool closed;
		[ Editor(typeof(DravoTec.WinForms.Design.EditorVertices),typeof(System.Drawing.Design.UITypeEditor))]
		Point[] vertices;
		/// <summary>
		/// Copy taken before a successful TryScale, so ResetBounds can restore the unscaled
		/// vertices.
		/// </summary>
		Point[] savedVertices;

		public AnnotationPolygon() : base() {
			this.activeVertex = -1;
			this.vertexCount = 0;
			this.vertices = null;
			this.capacity = 0;
			this.closed = true;
		}
		/// <summary>
		/// Create the instance of the polygon
		/// </summary>
		public AnnotationPolygon(Point[] points):this() {
			Vertices = points;
		}
		#region Internal methods

		/// <summary>
		/// The first vertex whose handle contains the point becomes active, with its position as
		/// the anchor for a later Resize.
		/// </summary>
		internal override HitFlag HitTestHandles(Point point) {
			int i;
			Rectangle R;

			if (!base.IsVisible || !base.IsHighlighted)
				return HitFlag.NoHit;
			if ((this.AllowFlags&AnnotationFlags.Selected) == AnnotationFlags.Selected) {
				for (i = 0; i < this.vertexCount; i++) {
					// Rectangle.Contains excludes the right and bottom edges, so a handle covers
					// X-2 to X+1 and Y-2 to Y+1.
					R = new Rectangle(this.vertices[i].X - 2, this.vertices[i].Y - 2, 4, 4);
					if (R.Contains(point)) {
						this.activeVertex = i;
						this.anchorPoint = this.vertices[i];
						return HitFlag.SizeVertex;
					}
				}
			}
			return HitFlag.NoHit;
		}

		internal override void DrawSelection(IGraphicsEx gx) {
			int i;
			Rectangle R;

			if (this.drawing)
				return;
			for (i = 0; i < this.vertexCount; i++) {
				R = new Rectangle(this.vertices[i].X - 2, this.vertices[i].Y - 2, 4, 4);
				gx.FillRectangle(Brushes.Black, R);
			}
		}
		
		internal override void Move(int dx, int dy, bool commitChanges, bool reAttach) {
			Rectangle obounds, nbounds;
			int odx, ody;
			int i;

			// Each vertex gains dx minus the offset LogicalBounds already has from SavedBounds;
			// e.g. dx 10 with the bounds already 6 to the right adds 4. The bounds are read before
			// base.Move changes them.
			if (this.vertices != null)
				for (i = 0; i < this.vertexCount; i++) {
					nbounds = this.LogicalBounds;
					obounds = this.SavedBounds;
					odx = nbounds.Left - obounds.Left;
					ody = nbounds.Top - obounds.Top;
					
					this.vertices[i].X += dx - odx;
					this.vertices[i].Y += dy - ody;
				}
			base.Move(dx, dy, commitChanges, reAttach);
		}
		
		internal override HitFlag HitTest(int x, int y) {
			this.anchorPoint.X = x;
			this.anchorPoint.Y = y;
			SetVertex(this.vertexCount, x, y);
			// A first click leaves one vertex, so a second copy is added at the same point; that
			// copy becomes active and is dragged to form the first segment.
			if (this.vertexCount == 1)
				SetVertex(this.vertexCount, x, y);

			this.activeVertex = this.vertexCount - 1;
			RecalcBounds();

			return HitFlag.Capture;
		}

		internal override void Resize(int dx, int dy, bool commitChanges, HitFlag flags, bool reAttach) {
			if (vertexCount == 0)
				drawing = true;
			if (this.activeVertex < 0)
				return;

			// Resetting to the anchor on every call makes the deltas absolute rather than
			// cumulative.
			vertices[activeVertex] = this.anchorPoint;

			if ((flags&HitFlag.SizeUp) == HitFlag.SizeUp)
				vertices[activeVertex].Y += dy;
			if ((flags&HitFlag.SizeDown) == HitFlag.SizeDown)
				vertices[activeVertex].Y += dy;
			if ((flags&HitFlag.SizeLeft) == HitFlag.SizeLeft)
				vertices[activeVertex].X += dx;
			if ((flags&HitFlag.SizeRight) == HitFlag.SizeRight)
				vertices[activeVertex].X += dx;

			if (!commitChanges)
				return;

			// Ending a drawing drops the last vertex and shrinks the array to its exact length,
			// e.g. 5 in use with capacity 8 becomes an array of 4. FillPolygon and DrawPolygon
			// take the whole array, so this keeps spare slots out of them.
			if (drawing) {
				Point[] newVertices;
				drawing = false;
				vertexCount--;
				capacity = vertexCount;
				newVertices = new Point[capacity];
				Array.Copy(vertices, 0, newVertices, 0, vertexCount);
				vertices = newVertices;
			}

			UpdateLogicalBounds();
			CommitBounds(reAttach);
		}	
	
		internal override void RotateBounds(bool clockWise, Point center) {
			int i;
			Point v;
			Rectangle r;
			
			// An empty center means the middle of LogicalBounds, rounded up: Left 0 and Right 9
			// give X 5.
			if (center.IsEmpty) {
				r = this.LogicalBounds;
				center.X = (r.Left + r.Right + 1) / 2;
				center.Y = (r.Top + r.Bottom + 1) / 2;
			}
			
			for (i = 0; i < this.vertexCount; i++) {
				v = this.vertices[i];
				// A quarter turn about the center. Clockwise with center (0,0), vertex (10,0)
				// becomes (0,10), which is clockwise on screen because Y grows downward.
				this.vertices[i].X = center.X + (clockWise ? -(v.Y - center.Y) : (v.Y - center.Y));
				this.vertices[i].Y = center.Y - (clockWise ? -(v.X - center.X) : (v.X - center.X));
			}
			RefreshBounds();
		}
		
		internal override void FlipBounds(bool vertical, int magnitude) {
			int i;
			Rectangle r;

			base.FlipBounds(vertical, magnitude);
			// As for the bounds, a non-negative magnitude is twice the mirror line, so a vertex
			// goes to magnitude minus its place. A negative one mirrors about the middle of the
			// bounds.
			if (magnitude < 0) {
				// E.g. Left 10 and Right 30 give 40, so a vertex at X 12 moves to X 28.
				r = this.LogicalBounds;
				magnitude = vertical ? r.Top + r.Bottom : r.Left + r.Right;
			}
			
			for (i = 0; i < this.vertexCount; i++) {
				if (vertical)
					this.vertices[i].Y = magnitude - this.vertices[i].Y;
				else
					this.vertices[i].X = magnitude - this.vertices[i].X;
			}
		}
		
		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r) {
			// Fewer than two vertices leave nothing to draw.
			if (this.vertexCount <= 1)
				return;

			if (this.drawing) {
				gx.DrawLine(this.OutlinePen, this.vertices[this.activeVertex - 1].X, this.vertices[this.activeVertex - 1].Y, this.vertices[this.activeVertex].X, this.vertices[this.activeVertex].Y);
				return;
			}

			// A closed shape needs at least three vertices; otherwise the vertices are joined as
			// an open line.
			if (this.closed && this.vertexCount > 2) {
				gx.FillPolygon(this.FillBrush, this.vertices);
				gx.DrawPolygon(this.OutlinePen, this.vertices);
				return;
			}

			for (int i = 0, n = this.vertexCount - 1; i < n; i++)
				gx.DrawLine(this.OutlinePen, this.vertices[i].X, this.vertices[i].Y, this.vertices[i + 1].X, this.vertices[i + 1].Y);
		}
        
		/// <summary>
		/// Draws XOR lines in screen coordinates, clipped to the window's client area, so drawing
		/// the same outline again erases it. The closing edge is left out while the polygon is
		/// still being drawn.
		/// </summary>
		internal override void DrawReversibleOutline(IGraphicsEx gx) {
			int last = this.vertexCount - 1;
			Control window = (Control)Container.Window;
			Rectangle clip = window.RectangleToScreen(window.ClientRectangle);
			Color backColor = window.BackColor;
			Point from, to;

			for (int i = 0; i < last; i++) {
				from = window.PointToScreen(this.vertices[i]);
				to = window.PointToScreen(this.vertices[i + 1]);
				if (AnnotationGeometry.ClipLine(ref from, ref to, ref clip))
					ControlPaint.DrawReversibleLine(from, to, backColor);
			}

			if (this.closed && this.vertexCount > 2 && !this.drawing) {
				from = window.PointToScreen(this.vertices[last]);
				to = window.PointToScreen(this.vertices[0]);
				if (AnnotationGeometry.ClipLine(ref from, ref to, ref clip))
					ControlPaint.DrawReversibleLine(from, to, backColor);
			}
		}

		internal override bool TryScale(Point baseBounds, Point scale) {
			Rectangle obounds = this.LogicalBounds;
			// The old bounds are captured first, so an attached polygon that base.TryScale only
			// moved can be shifted by the same amount.
			bool scaled = base.TryScale(baseBounds, scale);
			
			if (this.vertices != null) {
				if (scaled) {
					this.savedVertices = new Point[this.vertices.Length];
					this.vertices.CopyTo(this.savedVertices, 0);
					
					for (int i = 0; i < this.vertexCount; i++) {
						// Integer division truncates: X 100 with baseBounds.X 3 and scale.X 4
						// gives 75.
						this.vertices[i].X = this.vertices[i].X * baseBounds.X / scale.X;
						this.vertices[i].Y = this.vertices[i].Y * baseBounds.Y / scale.Y;
					}
				} else if (this.AttachModeValue != AttachMode.None) {
					for (int i = 0; i < this.vertexCount; i++) {
						this.vertices[i].X = this.vertices[i].X - obounds.X + this.LogicalBounds.X;
						this.vertices[i].Y = this.vertices[i].Y - obounds.Y + this.LogicalBounds.Y;
					}
				}
			}

			return scaled;
		}
			
		internal override void ResetBounds() {
			// After a scale, the saved vertices come back; otherwise the polygon is moved so its
			// display rectangle returns to InitialBounds.
			if (null != this.savedVertices) {
				base.ResetBounds();
				this.vertices = this.savedVertices;
			} else {
				Rectangle initial = this.InitialBounds;
				Rectangle display = this.DisplayRect;
				Move(initial.X - display.X, initial.Y - display.Y, true, false);
			}
			this.savedVertices = null;
		}

		internal void SetVertex(int npt, int x, int y) {
			Point[] newVertices = null;
			int oldCapacity;

			// Writing at or past the end extends the count to npt + 1. For example, npt 4 with
			// capacity 4 gives a count of 5 and a capacity of (5+3)/4*4 = 8, keeping the old
			// contents. Skipped slots keep what the array held, which is zero in new storage.
			if (npt >= this.vertexCount) {
				this.vertexCount = npt + 1;
				if (this.vertexCount > this.capacity) {
					oldCapacity = this.capacity;
					this.capacity = (this.vertexCount + AllocationStep - 1) / AllocationStep * AllocationStep;
					if (this.vertices == null) {
						this.vertices = new Point[this.capacity];
					} else {
						newVertices = new Point[this.capacity];
						Array.Copy(this.vertices, 0, newVertices, 0, oldCapacity);
						this.vertices = newVertices;
					}
				}
			}
			if (this.vertices != null) {
				this.vertices[npt].X = x;
				this.vertices[npt].Y = y;
			}
		}

		#endregion
		#region Private methods
		
		/// <summary>
		/// Reads vertices[0] unguarded, so at least one vertex must exist. FromLTRB makes the width
		/// maxx - minx.
		/// </summary>
		void UpdateLogicalBounds() {
			int minx, maxx, miny, maxy;
			minx = maxx = this.vertices[0].X;
			miny = maxy = this.vertices[0].Y;
			for (int i = 1; i < this.vertexCount; i++) {
				minx = Math.Min(minx, this.vertices[i].X);
				maxx = Math.Max(maxx, this.vertices[i].X);
				miny = Math.Min(miny, this.vertices[i].Y);
				maxy = Math.Max(maxy, this.vertices[i].Y);
			}
			this.LogicalBounds = Rectangle.FromLTRB(minx, miny, maxx, maxy);
		}
		#endregion
		#region Public properties and methods
		
		public int NumVertex {
			get {
				return this.vertexCount;
			}
		}

		[ Browsable(false)]
		public ICollection Vertices {
			get {
				// Returns the internal array itself, which can hold spare slots past NumVertex.
				return this.vertices;
			}
			set {
				// Copies the collection into an array of exact length, so count and capacity are
				// equal.
				this.vertices = new Point[value.Count];
				value.CopyTo(this.vertices, 0);
				this.capacity = this.vertexCount = this.vertices.Length;
				RecalcBounds();
			}
		}
		
		public void RecalcBounds() {
			this.UpdateLogicalBounds();
			RefreshBounds();
		}
		
		[ Category("Formatting"), DefaultValue(true)]
		public bool Closed {
			get {
				return this.closed;
			}
			set {
				this.closed = value;
			}
		}

		#endregion
		#region Serialization
		
		protected override void Serialize(bool saving, IPersistBase pers) {
			pers.Serialize("Closed", ref this.closed, true);
			// On load the array is replaced with an empty one before reading, and the loaded
			// length sets both count and capacity.
			if (!saving)
				this.vertices = new Point[0];
			this.vertices = (Point[])pers.Serialize("Vertices", this.vertices, null, ObjFlags.IgnoreSize);
			if (!saving)
				this.vertexCount = this.capacity = this.vertices.Length;
			base.Serialize(saving, pers);
		}
		#endregion
	}
}
