/*
 * Keeps the shared geometry, styling, attachment and hit-testing state of an annotation and leaves
 * only the drawing of the shape to subclasses, through IntPaint. Edits write LogicalBounds, always
 * starting from SavedBounds. Only CommitBounds copies LogicalBounds into SavedBounds and
 * DisplayRect, so a drag can preview new bounds before it commits them, and ResetBounds can
 * restore them. When the annotation is attached, a commit turns its pixel bounds into logical
 * values in AttachValues through the container's SolveAttach, and TryScale turns those values back
 * into pixels. Paint and HitTest both create the temporary FillBrush and OutlinePen fields, call
 * IntPaint, and dispose the two fields again.
 */
namespace DravoTec.WinForms.Annotation {
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;
	using System.Drawing.Drawing2D;

	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;

	/// <summary>
	/// Base class for the objects drawn over a chart.
	/// </summary>
	public abstract class AnnotationObject : MarshalByRefObject, IPersistable, IDisposable, IUIObject {
		/// <summary>
		/// Half the side of each square selection handle, in pixels, so each handle is 6 by 6
		/// pixels and centred on a corner or an edge midpoint.
		/// </summary>
		protected const int HandleRadius = 3;

		/// <summary>
		/// Working bounds that are edited in place. Width or height can be negative after a flip, a
		/// rotation or an elastic attachment, and these bounds differ from SavedBounds while a move
		/// or resize is not yet committed.
		/// </summary>
		internal Rectangle LogicalBounds;
		/// <summary>
		/// Committed bounds normalized to a non-negative width and height. The public Left, Top,
		/// Width and Height properties read from it.
		/// </summary>
		internal Rectangle DisplayRect;
		/// <summary>
		/// Last committed LogicalBounds. Every Move and Resize offsets from it, and IntPaint
		/// receives it.
		/// </summary>
		internal Rectangle SavedBounds;
		/// <summary>
		/// Copy of LogicalBounds taken at the start of each TryScale, which ResetBounds restores.
		/// </summary>
		internal Rectangle InitialBounds;
		internal bool IsHighlighted;
		internal bool IsVisible;
		internal Annotations OwnerCollection;
		internal IContainerX Container;
		internal object TagValue;
		internal Link LinkObject;
		internal AnnotationFlags AllowFlags;
		internal Color FillColor;
		internal Line BorderLine;
		/// <summary>
		/// HatchStyle stored as an int, or -1 for a plain fill without hatching.
		/// </summary>
		internal int HatchPattern;
		internal bool PaintFirst;
		internal bool IsPlotAreaOnly;
		internal AnchorStyles AnchorValue;
		/// <summary>
		/// Set only during Paint and HitTest so that IntPaint can use it, and null again once they
		/// finish.
		/// </summary>
		internal Brush FillBrush;
		internal Pen OutlinePen;
		/// <summary>
		/// Logical attach coordinates: two values (x, y) in point mode, four values (left, top,
		/// right, bottom) in elastic mode, null when detached.
		/// </summary>
		internal double[] AttachValues;
		internal AttachMode AttachModeValue;
		internal StringAlignment HorizontalAlign;
		internal StringAlignment VerticalAlign;
		private IUIObject uiObject;
		/// <summary>
		/// Taken from the owner during Paint and returned by GetString.
		/// </summary>
		private string currentIndexText;
		/// <summary>
		/// True while Paint draws the pending outline, so DrawReversibleOutline does not refresh
		/// the window from inside its own paint.
		/// </summary>
		private bool painting;

		/// <summary>
		/// Draws the shape inside r with FillBrush and OutlinePen. hitTest is true when the target
		/// is HitTest's one-pixel bitmap.
		/// </summary>
		protected abstract void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r);

		protected AnnotationObject() {
			IsHighlighted = false;
			AttachValues = null;
			AllowFlags = AnnotationFlags.Move | AnnotationFlags.Modify;
			FillColor = Color.Transparent;
			BorderLine = new Line(DravoTec.WinForms.Internal.ElementColor.Outline);
			BorderLine.Color = Color.Black;
			AttachModeValue = AttachMode.None;
			IsVisible = true;
			HatchPattern = -1;
			AnchorValue = AnchorStyles.Left | AnchorStyles.Top;
			VerticalAlign =
			HorizontalAlign = StringAlignment.Center;
		}
		
		/// <summary>
		/// Commits rc at once so that SavedBounds and DisplayRect match it. Container is still null
		/// here, so no attach values are computed.
		/// </summary>
		protected AnnotationObject(Rectangle rc) : this() {
			LogicalBounds = rc;
			RefreshBounds();
		}

		public virtual Line Border {
			get {
				return BorderLine;
			}
			set {
				BorderLine = value;
			}
		}

		public virtual Color Color {
			get {
				return FillColor;
			}
			set {
				FillColor = value;
			}
		}
		
		public Rectangle ObjectBounds {
			get {
				return LogicalBounds;
			}
			set {
				LogicalBounds = value;
				// Commits with re-attachment, so an attached annotation takes new attach values
				// from these pixel bounds.
				RefreshBounds();
			}
		}
		
		internal Size Size {
			get {
				// DisplayRect is normalized, so both values are non-negative.
				return new Size(DisplayRect.Right - DisplayRect.Left, DisplayRect.Bottom - DisplayRect.Top);
			}
		}		
		
		internal Point Position {
			get {
				return new Point(DisplayRect.Left, DisplayRect.Top);
			}
		}		

		public bool PaintBefore {
			get {
				return PaintFirst;
			}
			set {
				PaintFirst = value;
			}
		}

		/// <summary>
		/// Gets or sets the X position.
		/// </summary>
		/// <value>The X position in pixels.</value>
		public int Left {
			get {
				return DisplayRect.Left;
			}
			set {
				// Moves by the difference from the committed left edge and commits without
				// re-attaching. For example, Left 10 set to 25 offsets SavedBounds by 15.
				Move(value - DisplayRect.Left, 0, true, false);
			}
		}
		
		/// <summary>
		/// Gets or sets the Y position.
		/// </summary>
		/// <value>The Y position in pixels.</value>
		public int Top {
			get {
				return DisplayRect.Top;
			}
			set {
				Move(0, value - DisplayRect.Top, true, false);
			}
		}
		
		/// <summary>
		/// Gets or sets the width.
		/// </summary>
		/// <value>The width in pixels.</value>
		public int Width {
			get {
				return DisplayRect.Width;
			}
			set {
				// Only the right edge moves, by the change in width, and the bounds are committed
				// without re-attaching.
				Resize(value - DisplayRect.Width, 0, true, HitFlag.SizeRight, false);
			}
		}
		
		/// <summary>
		/// Gets or sets the height.
		/// </summary>
		/// <value>The height in pixels.</value>
		public int Height {
			get {
				return DisplayRect.Height;
			}
			set {
				Resize(0, value - DisplayRect.Height, true, HitFlag.SizeDown, false);
			}
		}
		
		public object Tag {
			get {
				return TagValue;
			}
			set {
				TagValue = value;
			}
		}

		public bool AllowMove {
			get {
				return (AllowFlags & AnnotationFlags.Move) == AnnotationFlags.Move;
			}
			set {
				AllowFlags = AnnotationGeometry.SetFlags(AllowFlags, AnnotationFlags.Move, value);
			}
		}

		public bool AllowModify {
			get {
				return (AllowFlags & AnnotationFlags.Modify) == AnnotationFlags.Modify;
			}
			set {
				AllowFlags = AnnotationGeometry.SetFlags(AllowFlags, AnnotationFlags.Modify, value);
			}
		}

		public virtual HatchStyle Pattern {
			get {
				// With no hatch this returns the -1 sentinel cast to HatchStyle.
				return (HatchStyle)HatchPattern;
			}
			set {
				HatchPattern = (int)value;
			}
		}
		
		public virtual bool Visible {
			get {
				return IsVisible;
			}
			set {
				IsVisible = value;
			}
		}
		
		public void Rotate(bool clockWise) {
			// Point(0, 0) counts as empty, so RotateBounds turns the rectangle about its own
			// centre.
			RotateBounds(clockWise, new Point(0, 0));
		}
		
		public void Flip(bool horizontal) {
			// An axis of -1 flips in place by swapping the two edges.
			FlipBounds(horizontal, -1);
		}
		
		public virtual Link Link {
			get {
				// The link is created only when first read. Paint and GetValue test the field, so
				// once this getter has run, each Paint also sets gx.CurrentObject.
				if (null == LinkObject) {
					LinkObject = new Link();
					LinkObject.Init(this, Container as ILinkHost);
				}
				return LinkObject;
			}		
		}
		
		public bool PlotAreaOnly {
			get {
				return IsPlotAreaOnly;
			}
			set {
				IsPlotAreaOnly = value;
			}
		}
		
		public AnchorStyles Anchor {
			get {
				return AnchorValue;
			}
			set {
				AnchorValue = value;
				// Changing the anchor always drops any attachment.
				Detach();
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public virtual IUIObject ExternalUIObject {
			get {
				return uiObject;
			}
			set {
				uiObject = value;
			}
		}
		
		public void Detach() {
			// Mode None makes SetAttachment clear AttachValues and commit without re-attaching.
			SetAttachment(AttachMode.None, null);
		}

		public void Attach(StringAlignment horizontalAlignment, double dx, StringAlignment verticalAlignment, double dy) {
			HorizontalAlign = horizontalAlignment;
			VerticalAlign = verticalAlignment;
			// The caller's logical values become AttachValues as given. The array is not null, so
			// the commit does not recompute them from pixels.
			SetAttachment(AttachMode.Point, new double[] {dx, dy});
		}
		
		public void Attach(double dx, double dy) {
			VerticalAlign =
			HorizontalAlign = StringAlignment.Center;
			SetAttachment(AttachMode.Point, new double[] {dx, dy});
		}
		
		public void Attach(double dxLeft, double dyTop, double dxRight, double dyBottom) {
			// Each corner follows its own logical point, so the box stretches as the chart scales.
			SetAttachment(AttachMode.Elastic, new double[] {dxLeft, dyTop, dxRight, dyBottom});
		}
		
		public void Refresh() {
			// Equal start and end points make TryScale report no change. It only recomputes the
			// pixel bounds from AttachValues, and it does so only when no edit is pending.
			if (AttachModeValue != AttachMode.None && Container != null)
				TryScale(new Point(0, 0), new Point(0, 0));
			Invalidate();
		}

		protected virtual AttachMode ObjectAttachMode {
			get {
				return AttachModeValue;
			}
		}

		protected virtual double[] GetObjectAttachInfo() {
			return AttachValues;
		}

		/// <summary>
		/// Stores the current bounds, re-calculating the
		/// attach position of attached annotations first.
		/// </summary>
		internal void RefreshBounds() {
			CommitBounds(true);
		}

		/// <summary>
		/// Stores the current bounds, re-calculating the
		/// attach position of attached annotations first
		/// when requested.
		/// </summary>
		protected virtual void CommitBounds(bool reAttach) {
			// When reAttach is true, the current pixel bounds replace AttachValues. When it is
			// false, the existing logical values are kept, which avoids rounding drift on repeated
			// refreshes. The nested checks also keep UpdateAttachedBounds from running without a
			// container.
			if (null != Container)
				if (AttachModeValue != AttachMode.None)
					if (reAttach)
						UpdateAttachedBounds();
			
			// UpdateAttachedBounds does not change LogicalBounds, but it can reset AttachModeValue
			// to None if solving fails.
			SavedBounds = LogicalBounds;
			DisplayRect = NormalizeRectangle(LogicalBounds);			
		}
		
		/// <summary>
		/// Cares about negative width and height,
		/// which can occur because the annotations
		/// can be attached on the opposite edges
		/// of the screen.
		/// </summary>
		internal Rectangle NormalizeRectangle(Rectangle rc) {
			// Shifts the origin by the negative extent so that the same pixels are covered. For
			// example, X 50 with Width -20 becomes X 30 with Width 20.
			if (rc.Width < 0) {
				int w = rc.Width;
				rc.Width = -w;
				rc.X += w;
			}
			
			if (rc.Height < 0) {
				int h = rc.Height;
				rc.Height = -h;
				rc.Y += h;
			}
			return rc;
		}
		
		internal Brush CreateFillBrush() {
			if (HatchPattern == -1) {
				// A transparent fill becomes a brush of Color.Empty, whose alpha is zero, so
				// nothing is drawn.
				if (FillColor == Color.Transparent)
					return new SolidBrush(Color.Empty);
				else
					return new SolidBrush(FillColor);
			} else {
				// A hatched fill uses the border colour for the hatch lines and the fill colour
				// for the background.
				return new HatchBrush((HatchStyle)HatchPattern, BorderLine.Color, FillColor);
			}
		}

		internal Pen CreateBorderPen() {
			// A transparent border skips Line.CreatePen. Any other border gets inset alignment, so
			// the stroke stays inside the rectangle.
			if (BorderLine.Color == Color.Transparent)
				return new Pen(Color.Transparent);
			Pen pen = BorderLine.CreatePen(Color.Empty);
			pen.Alignment = PenAlignment.Inset;
			return pen;
		}
		
		internal void SetAttachment(AttachMode attMode, double[] attachLogicalPosition) {
			bool reAttach = false;
			
			// Mode None always discards the values. A mode without values gets a zeroed array of
			// the right length, and reAttach fills it from the current pixel bounds. Values
			// supplied by the caller are stored unchanged.
			if (AttachMode.None == attMode) {
				attachLogicalPosition = null;
			} else if (attachLogicalPosition == null) {
				if (attMode == AttachMode.Point)
					attachLogicalPosition = new double[2];
				else if (attMode == AttachMode.Elastic)
					attachLogicalPosition = new double[4];
				reAttach = true;
			}

			AttachValues = attachLogicalPosition;
			AttachModeValue = attMode;

			CommitBounds(reAttach);
		}
		
		/// <summary>
		/// Resolves attach point of annotation
		/// </summary>
		internal void UpdateAttachedBounds() {
			// Converts a pixel anchor into logical values with PositionToPoint, which writes into
			// AttachValues. The anchor is taken from the alignments; for example, Center with X 10
			// and Right 30 gives x 20.
			int x = 0, y = 0;

			switch(AttachModeValue) {
				case AttachMode.None: return;
				case AttachMode.Point:
					switch(HorizontalAlign) {
						case StringAlignment.Near:   x = LogicalBounds.X; break;
						case StringAlignment.Center: x = (LogicalBounds.X + LogicalBounds.Right) / 2; break;
						case StringAlignment.Far:    x = LogicalBounds.Right; break;
					}

					switch(VerticalAlign) {
						case StringAlignment.Near:   y = LogicalBounds.Y; break;
						case StringAlignment.Center: y = (LogicalBounds.Y + LogicalBounds.Bottom) / 2; break;
						case StringAlignment.Far:    y = LogicalBounds.Bottom; break;
					}
					
					// If the container cannot solve the point, the annotation silently becomes
					// detached.
					if (!Container.SolveAttach(AttachOperation.PositionToPoint, ref x, ref y,
						ref AttachValues[0], ref AttachValues[1]))
						AttachModeValue = AttachMode.None;
					break;
				case AttachMode.Elastic:
					// The top-left corner fills values 0 and 1. If it fails, the method returns
					// before the bottom-right corner, values 2 and 3, is tried.
					x = LogicalBounds.Left;
					y = LogicalBounds.Top;
					if (!Container.SolveAttach(AttachOperation.PositionToPoint, ref x, ref y,
						ref AttachValues[0], ref AttachValues[1])) {
						AttachModeValue = AttachMode.None;
						return;
					}
					x = LogicalBounds.Right;
					y = LogicalBounds.Bottom;
					if (!Container.SolveAttach(AttachOperation.PositionToPoint, ref x, ref y,
						ref AttachValues[2], ref AttachValues[3]))
						AttachModeValue = AttachMode.None;
					break;
			}
		}

		/// <summary>
		/// Resolves decoration position of annotation
		/// </summary>
		internal Rectangle ComputeAttachedBounds(Rectangle dc) {
			// Reverse of UpdateAttachedBounds: logical values are turned into pixels with
			// PointToPosition. dc is only changed after every solve has succeeded, so any failure
			// returns dc unchanged.
			int x = 0, y = 0;
			int x2 = 0, y2 = 0;
			
			switch(AttachModeValue) {
				case AttachMode.None: return dc;
				case AttachMode.Point:
					if (!Container.SolveAttach(AttachOperation.PointToPosition, ref x, ref y,
						ref AttachValues[0], ref AttachValues[1]))
						break;

					switch(HorizontalAlign) {
						case StringAlignment.Near:   dc.X = x; break;
						// Centres the box on the solved point. For example, x 100 and width 40
						// give X 80.
						case StringAlignment.Center: dc.X = x - dc.Width/2; break;
						case StringAlignment.Far:    dc.X = x - dc.Width; break;
					}

					switch(VerticalAlign) {
						case StringAlignment.Near:   dc.Y = y; break;
						case StringAlignment.Center: dc.Y = y - dc.Height/2; break;
						case StringAlignment.Far:    dc.Y = y - dc.Height; break;
					}
					break;
				case AttachMode.Elastic:
					if (!Container.SolveAttach(AttachOperation.PointToPosition, ref x, ref y,
						ref AttachValues[0], ref AttachValues[1]))
						break;
					if (!Container.SolveAttach(AttachOperation.PointToPosition, ref x2, ref y2,
						ref AttachValues[2], ref AttachValues[3]))
						break;
					dc.X = x;
					dc.Y = y;
					// If the second point lies left of or above the first, the size is negative,
					// and NormalizeRectangle handles that on commit.
					dc.Width = x2 - x;
					dc.Height = y2 - y;
					break;
			}
			
			return dc;
		}
		
		internal void SwapValues(ref int a, ref int b) {
			int swap = a;
			a = b;
			b = swap;
		}				

		internal void DrawHandles(IGraphicsEx g, Rectangle r) {
			DrawHandles(g, r, HandleRadius);
		}

		internal void DrawHandles(IGraphicsEx g, Rectangle r, int w2) {
			// Splits each side into two steps so that odd sizes still reach the far edge. For
			// example, width 7 gives steps of 3 and 4.
			int w2div2 = r.Width / 2, w2rest = w2div2 + r.Width % 2;
			int h2div2 = r.Height / 2, h2rest = h2div2 + r.Height % 2;
			
			r.Y = r.Top - w2;
			r.X = r.Left - w2;
			r.Width = w2 * 2;
			r.Height = w2 * 2;				
			
			{
				// Eight handles are drawn clockwise from the top-left corner: top-middle,
				// top-right, right-middle, bottom-right, bottom-middle, bottom-left, then
				// left-middle.
				g.FillRectangle(Brushes.Black, r); r.Offset(w2div2, 0);
				g.FillRectangle(Brushes.Black, r); r.Offset(w2rest, 0);
				g.FillRectangle(Brushes.Black, r); r.Offset(0, h2div2);
				g.FillRectangle(Brushes.Black, r); r.Offset(0, h2rest);
				g.FillRectangle(Brushes.Black, r); r.Offset(-w2rest, 0);
				g.FillRectangle(Brushes.Black, r); r.Offset(-w2div2, 0);
				g.FillRectangle(Brushes.Black, r); r.Offset(0, -h2rest);
				g.FillRectangle(Brushes.Black, r);
			}
		}

		/// <summary>
		/// For border parts and Attach it returns null; only the whole Border Line object is
		/// exposed. The base class ignores index.
		/// </summary>
		internal virtual object GetAttribute(StdAttr attr, int index) {
			switch (attr) {
				case StdAttr.Color: return FillColor;
				case StdAttr.Border: return BorderLine;
				case StdAttr.BorderColor:
				case StdAttr.BorderWidth:
				case StdAttr.BorderStyle:
				case StdAttr.Attach:
					return null;
				case StdAttr.Enable: return AllowFlags;
				case StdAttr.Link: return LinkObject;
				case StdAttr.Visible: return IsVisible;
				case StdAttr.Pattern: return HatchPattern;
			}
			return null;
		}

		/// <summary>
		/// value is cast directly, so a value of the wrong type throws InvalidCastException. Border
		/// parts change the current Line object in place.
		/// </summary>
		internal virtual void SetAttribute(StdAttr attr, int index, object value) {
			switch (attr) {
				case StdAttr.Color: FillColor = (Color)value; break;
				case StdAttr.Border: BorderLine = (Line)value; break;
				case StdAttr.BorderColor: BorderLine.Color = (Color)value; break;
				case StdAttr.BorderWidth: BorderLine.Width = (int)value; break;
				case StdAttr.BorderStyle: BorderLine.Style = (DashStyle)value; break;
				case StdAttr.Attach: break;
				case StdAttr.Enable: AllowFlags = (AnnotationFlags)value; break;
				case StdAttr.Link: LinkObject = (Link)value; break;
				case StdAttr.Visible: IsVisible = (bool)value; break;
				case StdAttr.Pattern: HatchPattern = (int)value; break;
			}
		}

		internal virtual HitFlag HitTest(Point pt) {
			// Bounds includes the handle margin when selected, so this cheap rectangle test runs
			// before any drawing.
			Rectangle rc = Bounds;
			if (!IsVisible)
				return HitFlag.NoHit;
			if (!rc.Contains(pt))
				return HitFlag.NoHit;

			// Paint the object into a single pixel and check whether it was touched
			Bitmap bmp = new Bitmap(1, 1);
			bmp.SetPixel(0, 0, Color.White);
			Graphics graphics = Graphics.FromImage(bmp);
			// The shift puts pt on pixel (0, 0), so only the part of the shape covering pt is
			// drawn into the bitmap.
			graphics.TranslateTransform(-pt.X, -pt.Y);
			IGraphicsEx gx = new GraphicsEx(graphics);

			int penWidth;
			// A filled shape is hit anywhere inside it. A transparent shape is hit only near its
			// outline, which is drawn at least 5 pixels wide so that thin lines are easier to
			// pick.
			if (FillColor != Color.Transparent) {
				penWidth = BorderLine.Width;
				FillBrush = new SolidBrush(Color.Black);
			} else {
				penWidth = Math.Max(BorderLine.Width, 5);
				FillBrush = new SolidBrush(Color.Transparent);
			}
			OutlinePen = new Pen(Color.Black, penWidth);
			IntPaint(gx, true, SavedBounds);
			Color pixel = bmp.GetPixel(0, 0);
			// The pixel starts white, so any pixel the drawing changed counts as a hit.
			bool hit = (pixel.R != 255) || (pixel.G != 255) || (pixel.B != 255);

			FillBrush.Dispose();
			FillBrush = null;
			OutlinePen.Dispose();
			OutlinePen = null;
			bmp.Dispose();
			gx.Dispose();

			if (!hit)
				return HitFlag.NoHit;

			// A hit always selects; Drag is added when moving is allowed, and Modify when
			// modifying is allowed.
			HitFlag flags = HitFlag.Select;
			if ((AllowFlags & AnnotationFlags.Move) == AnnotationFlags.Move)
				flags |= HitFlag.Drag;
			if ((AllowFlags & AnnotationFlags.Modify) == AnnotationFlags.Modify)
				flags |= HitFlag.Modify;
			return flags;
		}

		internal virtual HitFlag HitTestHandles(Point pt) {
			// Handles are tested only on a highlighted, movable object.
			if (!IsVisible || !IsHighlighted)
				return HitFlag.NoHit;
			if ((AllowFlags & AnnotationFlags.Move) != AnnotationFlags.Move)
				return HitFlag.NoHit;

			Rectangle r = Rectangle.Empty;
			// The half sizes are signed, so the handles follow the corners of mirrored bounds.
			// Handles are tested in the same clockwise order that DrawHandles draws them, starting
			// at the corner at LogicalBounds' Left and Top.
			int halfWidth = (LogicalBounds.Right - LogicalBounds.Left) / 2;
			int halfHeight = (LogicalBounds.Bottom - LogicalBounds.Top) / 2;
			int cornerA = 4, cornerB = 5;

			// Mirrored rectangles swap the diagonal of their corners
			if (((halfWidth < 0) && (halfHeight > 0)) || ((halfWidth > 0) && (halfHeight < 0)))
				SwapValues(ref cornerA, ref cornerB);

			r.Y = LogicalBounds.Top - HandleRadius;
			r.X = LogicalBounds.Left - HandleRadius;
			r.Width = 2 * HandleRadius;
			r.Height = 2 * HandleRadius;

			if (r.Contains(pt))
				return (HitFlag)(1344 | cornerA);
			r.Offset(halfWidth, 0);
			if (r.Contains(pt))
				return (HitFlag)323;
			r.Offset(halfWidth, 0);
			if (r.Contains(pt))
				return (HitFlag)(2368 | cornerB);
			r.Offset(0, halfHeight);
			if (r.Contains(pt))
				return (HitFlag)2114;
			r.Offset(0, halfHeight);
			if (r.Contains(pt))
				return (HitFlag)(2624 | cornerA);
			r.Offset(-halfWidth, 0);
			if (r.Contains(pt))
				return (HitFlag)579;
			r.Offset(-halfWidth, 0);
			if (r.Contains(pt))
				return (HitFlag)(1600 | cornerB);
			r.Offset(0, -halfHeight);
			if (r.Contains(pt))
				return (HitFlag)1090;
			return HitFlag.NoHit;
		}

		internal virtual void Paint(IGraphicsEx gx) {
			if (!IsVisible)
				return;

			object previousObject = null;
			bool objectSet = false;

			// The drawing object is replaced only when a link, an external UI object or owner
			// event handlers exist, and the previous one is restored at the end. When no link or
			// UI object is set, OwnerCollection is read here, so it must be non-null.
			if ((LinkObject != null) || (uiObject != null) || OwnerCollection.HasEvent) {
				currentIndexText = OwnerCollection.GetCurrentIndexText();
				previousObject = gx.CurrentObject;
				gx.CurrentObject = (uiObject != null) ? uiObject : this;
				objectSet = true;
			}

			// The brush and pen are created fresh for each paint and disposed right after
			// IntPaint, so the fields are null between paints.
			FillBrush = CreateFillBrush();
			OutlinePen = CreateBorderPen();
			IntPaint(gx, false, SavedBounds);
			FillBrush.Dispose();
			FillBrush = null;
			OutlinePen.Dispose();
			OutlinePen = null;

			// While an edit is uncommitted, the outline of the pending bounds is drawn over the
			// committed shape.
			if (!LogicalBounds.Equals(SavedBounds)) {
				painting = true;
				DrawReversibleOutline(gx);
				painting = false;
			}

			if (objectSet)
				gx.CurrentObject = previousObject;
		}

		internal virtual void DrawReversibleOutline(IGraphicsEx g) {
			if (!IsVisible)
				return;

			// The outline is clipped to the client area, and nothing is drawn when no part of it
			// is visible.
			Rectangle rc = NormalizeRectangle(LogicalBounds);
			Control window = (Control)Container.Window;
			Color backColor = window.BackColor;
			Rectangle clientRect = new Rectangle(0, 0, window.Bounds.Width, window.Bounds.Height);
			Rectangle visibleRect = Rectangle.Intersect(rc, clientRect);

			if (AnnotationGeometry.HasNoArea(visibleRect))
				return;

			// On Windows 6 and later, the window is repainted, unless this is its paint, and a
			// plain rectangle is drawn in place of the XOR screen lines.
			if (Environment.OSVersion.Version.Major >= 6) {
				if (!painting)
					window.Refresh();
				g.DrawRectangle(Pens.Black, rc);
				return;
			}

			// The reversible lines are in screen coordinates. An edge is drawn only when it lies
			// inside the client area, and drawing the same lines again erases them.
			visibleRect = window.RectangleToScreen(visibleRect);
			if (rc.X >= clientRect.X)
				ControlPaint.DrawReversibleLine(new Point(visibleRect.X, visibleRect.Top), new Point(visibleRect.X, visibleRect.Bottom), backColor);
			if (rc.Right <= clientRect.Right)
				ControlPaint.DrawReversibleLine(new Point(visibleRect.Right, visibleRect.Top), new Point(visibleRect.Right, visibleRect.Bottom), backColor);
			if (rc.Y >= clientRect.Y)
				ControlPaint.DrawReversibleLine(new Point(visibleRect.Left, visibleRect.Y), new Point(visibleRect.Right, visibleRect.Y), backColor);
			if (rc.Bottom <= clientRect.Bottom)
				ControlPaint.DrawReversibleLine(new Point(visibleRect.Left, visibleRect.Bottom), new Point(visibleRect.Right, visibleRect.Bottom), backColor);
		}

		internal virtual void DrawSelection(IGraphicsEx g) {
			DrawHandles(g, DisplayRect);
		}

		internal virtual void OnSelectedChanged(bool selected) {
		}

		internal virtual bool IsSelected() {
			return IsHighlighted;
		}

		internal virtual void SetSelected(bool selected) {
			// Invalidates with the larger selected Bounds before deselecting and after selecting,
			// so the handle area is repainted in both directions.
			if (selected == IsHighlighted)
				return;
			if (IsHighlighted)
				Invalidate();
			IsHighlighted = selected;
			if (selected)
				Invalidate();
		}

		internal virtual bool CanResize() {
			return false;
		}

		/// <summary>
		/// Moves Rectangle
		/// </summary>
		/// <param name="x">Horizontal offset from the saved bounds</param>
		/// <param name="y">Vertical offset from the saved bounds</param>
		/// <param name="commitChanges">Whether the new bounds are stored</param>
		internal void Move(int x, int y, bool commitChanges) {
			Move(x, y, commitChanges, true);
		}
		
		/// <summary>
		/// Moves Rectangle
		/// </summary>
		/// <param name="x">Horizontal offset from the saved bounds</param>
		/// <param name="y">Vertical offset from the saved bounds</param>
		/// <param name="commitChanges">Whether the new bounds are stored</param>
		/// <param name="reAttach">Whether the attach position is re-calculated</param>
		internal virtual void Move(int x, int y, bool commitChanges, bool reAttach) {
			// Offsets always start from SavedBounds, so drag offsets do not add up. For example,
			// Move(5, 0, false) followed by Move(8, 0, false) leaves X at the saved value plus 8.
			LogicalBounds = SavedBounds;
			LogicalBounds.Offset(x, y);
			if (commitChanges)
				CommitBounds(reAttach);
		}

		/// <summary>
		/// Resizes Rectangle
		/// </summary>
		/// <param name="x">Increment of Width</param>
		/// <param name="y">Increment of Height</param>
		/// <param name="commitChanges">Whether the new bounds are stored</param>
		/// <param name="flags">Area in which the resizing was started</param>
		internal void Resize(int x, int y, bool commitChanges, HitFlag flags) {
			Resize(x, y, commitChanges, flags, true);
		}
		
		/// <summary>
		/// Resizes Rectangle
		/// </summary>
		/// <param name="x">Increment of Width</param>
		/// <param name="y">Increment of Height</param>
		/// <param name="commitChanges">Whether the new bounds are stored</param>
		/// <param name="flags">Area in which the resizing was started</param>
		/// <param name="reAttach">Whether the attach position is re-calculated</param>
		internal virtual void Resize(int x, int y, bool commitChanges, HitFlag flags, bool reAttach) {
			LogicalBounds = SavedBounds;
			// SizeUp moves the top edge and keeps the bottom edge fixed. For example, Y 10 and
			// Height 50 with y 5 give Y 15 and Height 45. SizeLeft works the same way on the
			// horizontal axis.
			if ((flags & HitFlag.SizeUp) == HitFlag.SizeUp) {
				LogicalBounds.Y += y;
				LogicalBounds.Height -= y;
			}
			if ((flags & HitFlag.SizeDown) == HitFlag.SizeDown) {
				LogicalBounds.Height += y;
			}
			
			if ((flags & HitFlag.SizeLeft) == HitFlag.SizeLeft) {
				LogicalBounds.X += x;
				LogicalBounds.Width -= x;
			}
			if ((flags & HitFlag.SizeRight) == HitFlag.SizeRight) {
				LogicalBounds.Width += x;
			}

			if (commitChanges)
				CommitBounds(reAttach);
		}
		
		/// <summary>
		/// Flips Rectangle
		/// </summary>
		/// <param name="horizontal">Whether to flip around a horizontal axis</param>
		/// <param name="axis">Position of the axis, -1 flips in place</param>
		internal virtual void FlipBounds(bool horizontal, int axis) {
			// Flipping in place gives a negative extent; for example, Left 10 and Right 30 become
			// X 30 with Width -20. Mirroring about an axis keeps the sign; for example, axis 100
			// gives Left 70 and Right 90.
			Rectangle rc = LogicalBounds;
			if (horizontal) {
				if (axis == -1)
					LogicalBounds = Rectangle.FromLTRB(rc.Left, rc.Bottom, rc.Right, rc.Top);
				else
					LogicalBounds = Rectangle.FromLTRB(rc.Left, axis - rc.Bottom, rc.Right, axis - rc.Top);
			} else {
				if (axis == -1)
					LogicalBounds = Rectangle.FromLTRB(rc.Right, rc.Top, rc.Left, rc.Bottom);
				else
					LogicalBounds = Rectangle.FromLTRB(axis - rc.Right, rc.Top, axis - rc.Left, rc.Bottom);
			}
			RefreshBounds();
		}

		/// <summary>
		/// Rotates Rectangle
		/// </summary>
		/// <param name="clockWise">Direction of rotation</param>
		/// <param name="o">Center of rotation, empty means the center of the rectangle</param>
		internal virtual void RotateBounds(bool clockWise, Point o) {
			// A centre of exactly (0, 0) counts as empty and is replaced by the rectangle's
			// centre, rounded up. For example, Left 0 and Right 9 give 5.
			if (o.IsEmpty) {
				o.X = (LogicalBounds.Left + LogicalBounds.Right + 1) / 2;
				o.Y = (LogicalBounds.Top + LogicalBounds.Bottom + 1) / 2;
			}
			// Rotates about the origin. For example, relative edges L -10, T -5, R 10, B 5 turned
			// clockwise become L 5, T -10, R -5, B 10, which is width -10 and height 20.
			LogicalBounds.Offset(-o.X, -o.Y);
			if (clockWise) {
				LogicalBounds = Rectangle.FromLTRB(-LogicalBounds.Top, LogicalBounds.Left, -LogicalBounds.Bottom, LogicalBounds.Right);
			} else {
				LogicalBounds = Rectangle.FromLTRB(LogicalBounds.Top, -LogicalBounds.Left, LogicalBounds.Bottom, -LogicalBounds.Right);
			}
			LogicalBounds.Offset(o.X, o.Y);
			RefreshBounds();
		}

		internal virtual void SetBounds(Rectangle rc, bool commitChanges) {
			// Without a commit, SavedBounds and DisplayRect keep the old bounds, which lets a
			// preview be drawn.
			LogicalBounds = rc;
			if (commitChanges)
				RefreshBounds();
		}

		internal virtual Rectangle Rectangle {
			get {
				return SavedBounds;
			}
		}
		
		internal virtual Rectangle Bounds {
			get {
				Rectangle rc = DisplayRect;
				
				// Selected objects include their selection handles
				if (IsHighlighted)
					rc.Inflate(4, 4);
				
				return rc;
			}
		}

		/// <summary>
		/// Should invalidate the object
		/// </summary>
		internal virtual void Invalidate() {
			if (Container != null) {
				Rectangle rc = this.Bounds;
				// Inflated by the border width as well, so a thick outline is repainted too.
				rc.Inflate(BorderLine.Width, BorderLine.Width);
				Container.Invalidate(rc);
			}
		}
		
		/// <summary>
		/// Scales the bounds by the movement from start to end,
		/// re-calculating the position of attached annotations.
		/// </summary>
		internal virtual bool TryScale(Point start, Point end) {
			// Records the bounds for ResetBounds. While an edit is uncommitted, nothing else
			// happens.
			InitialBounds = LogicalBounds;
			bool changed = (start.X != end.X) || (start.Y != end.Y);

			if (!LogicalBounds.Equals(SavedBounds))
				return changed;

			if (AttachModeValue == AttachMode.None) {
				if (changed) {
					// A detached annotation is scaled as a rectangle by the move from start to
					// end.
					AnnotationGeometry.ScaleRectangle(ref LogicalBounds, start, end);
					CommitBounds(false);
				}
				return changed;
			}

			// An attached annotation takes its pixel bounds from AttachValues. In point mode, a
			// change scales both width and height by start.X / end.X around the centre; for
			// example, width 40 with start.X 200 and end.X 400 gives 20.
			LogicalBounds = ComputeAttachedBounds(LogicalBounds);
			if (changed && (AttachModeValue != AttachMode.Elastic)) {
				int w = LogicalBounds.Width * start.X / end.X;
				int h = LogicalBounds.Height * start.X / end.X;
				int fx = (LogicalBounds.Right + LogicalBounds.Left) / 2;
				int fy = (LogicalBounds.Bottom + LogicalBounds.Top) / 2;
				
				LogicalBounds.X = fx - w / 2;
				LogicalBounds.Width = w;
				LogicalBounds.Y = fy - h / 2;
				LogicalBounds.Height = h;
			}
			
			// Committing without re-attaching keeps AttachValues as they are, so the logical
			// position stays the reference for later refreshes.
			CommitBounds(false);
			return changed;
		}

		internal virtual void ResetBounds() {
			// Skips CommitBounds, so AttachValues stay unchanged.
			SavedBounds = LogicalBounds = InitialBounds;
			DisplayRect = NormalizeRectangle(LogicalBounds);
		}

		internal virtual AttachMode AttachedPosition {
			get {
				return AttachModeValue;
			}
		}

		internal virtual void SetOwner(Annotations owner) {
			OwnerCollection = owner;
			// The container always follows the owner. An existing link is bound again to the new
			// container.
			if (owner == null)
				Container = null;
			else
				Container = owner.Container;

			if (LinkObject != null)
				LinkObject.Init(this, Container as ILinkHost);
		}

		internal virtual HitFlag HitTest(int x, int y) {
			return HitFlag.NoHit;
		}

		internal virtual int ProcessCustomCommand(object sender, object data, AnnObjCustCmd command) {
			return -1;
		}

		#region IPersistable Members

		void IPersistable.Serialize(bool saving, IPersistBase pers) {
			Serialize(saving, pers);
		}

		/// <summary>
		/// One routine serves both saving and loading, with saving choosing the direction, and the
		/// key names define the stored format. On load, AttachValues is read only when an attach
		/// mode was stored, and an empty array is passed in place of the current values.
		/// </summary>
		protected virtual void Serialize(bool saving, IPersistBase pers) {
			AnnotationGeometry.SerializeBounds(saving, pers, string.Empty, ref LogicalBounds);
			AttachModeValue = (AttachMode)pers.Serialize("Attached", AttachModeValue, AttachMode.None);

			if (AttachModeValue != AttachMode.None) {
				if (!saving)
					AttachValues = new double[0];
				AttachValues = (double[])pers.Serialize("LogicalPosition", AttachValues, null, ObjFlags.Array);
			} else {
				AttachValues = null;
			}

			pers.Serialize("BackColor", ref FillColor);
			BorderLine = (Line)pers.Serialize("Border", BorderLine, null, default(ObjFlags));
			AllowFlags = (AnnotationFlags)pers.Serialize("Enable", AllowFlags, AnnotationFlags.Move | AnnotationFlags.Modify);
			LinkObject = (Link)pers.Serialize("Link", LinkObject, null, default(ObjFlags));
			pers.Serialize("Visible", ref IsVisible, true);
			pers.Serialize("PaintBefore", ref PaintFirst, false);
			pers.Serialize("PlotAreaOnly", ref IsPlotAreaOnly, false);
			AnchorValue = (AnchorStyles)pers.Serialize("Anchor", AnchorValue, AnchorStyles.Top | AnchorStyles.Left);
			HorizontalAlign = (StringAlignment)pers.Serialize("AttachHorizontal", HorizontalAlign, StringAlignment.Center);
			VerticalAlign = (StringAlignment)pers.Serialize("AttachVertical", VerticalAlign, StringAlignment.Center);

			// After loading, RefreshBounds normalizes the bounds. When the annotation is attached
			// and has a container, it also recomputes AttachValues from the loaded pixel bounds.
			if (!saving)
				RefreshBounds();
		}

		#endregion

		#region IDisposable Members

		public void Dispose() {
			Dispose(true);
		}

		protected virtual void Dispose(bool disposing) {
			// The brush and pen are set only during Paint and HitTest, so they are normally
			// already null here.
			if (FillBrush != null)
				FillBrush.Dispose();
			if (OutlinePen != null)
				OutlinePen.Dispose();
		}

		#endregion

		#region IHitTestElement Members

		HitType IHitTestElement.HitType {
			get { return HitType.AnnotationObject; }
		}

		object IHitTestElement.ContextData {
			get { return null; }
		}

		#endregion

		#region IUIObject Members

		object IUIObject.GetValue(UIValue value) {
			// An external UI object answers every query in place of this object.
			if (uiObject != null)
				return uiObject.GetValue(value);
			
			switch(value) {
				case (UIValue.Eventor):
					// A set link is returned as it is. Otherwise, when the owner has event
					// handlers, a temporary PostBack link is built for each call.
					if (null != LinkObject)
						return LinkObject;
					if (OwnerCollection.HasEvent) {
						Link req = new Link();
						req.Init(this, Container as ILinkHost);
						req.PostBack = true;
						return req;
					}
					break;
				case ((UIValue)5): return OwnerCollection;
			}

			return null;
		}

		int IUIObject.GetCommandMenu() { return -1; }
		bool IUIObject.MouseTrack(int x, int y) { return false; }

		string IUIObject.GetString(UIString value) {
			if (uiObject != null)
				return uiObject.GetString(value);
			if (value == (UIString)1)
				return currentIndexText;
			return null;
		}

		void IUIObject.OnCommandEvent(object sender, CommandsEventArgs ce, ref bool cancel) {
			// Command ID -1 raises the owner's click event for this annotation and sets cancel.
			if (ce.nID == -1) {
				OwnerCollection.OnClick(new AnnotationEventArgs(this));
				cancel = true;
			}
		}
		#endregion
	}
}
