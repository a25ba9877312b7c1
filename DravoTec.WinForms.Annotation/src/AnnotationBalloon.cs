/*
 * Draws a rounded-rectangle balloon annotation whose tail is either a notch cut into one corner of
 * the body or a separate arrow line running from a stored anchor point to the balloon. Painting
 * draws the arrow first, then an optional translucent offset shadow, then the outline path, then
 * the text. The path is built from tail points plus three corner arcs, or from four arcs when the
 * arrow is used. Edit operations keep the arrow's extent in step through UpdateArrow. TryScale
 * snapshots the radius, shadow and arrow values, and ResetBounds restores them. Serialize saves
 * only the arrow anchor and recomputes its extent on load.
 */
namespace DravoTec.WinForms.Annotation {
	using System;
	using System.Drawing;
	using System.Drawing.Drawing2D;
	using System.Drawing.Design;
	using System.ComponentModel;
	using System.Drawing.Imaging;
	using System.Security;

	using DravoTec.WinForms;
	using DravoTec.WinForms.Internal;

	public sealed class AnnotationBalloon:AnnotationText {
		private int m_cornerRadius;
		private int m_shadow;
		private int m_tailFactor;
		private SerializableArrowCap m_arrowCap;
		/// <summary>
		/// In m_arrowPos, X and Y hold the arrow anchor set through ArrowX and ArrowY, and Width
		/// and Height hold the offset to the balloon end, which UpdateArrow recomputes; oldArrowPos
		/// is the TryScale snapshot.
		/// </summary>
		private Rectangle m_arrowPos,oldArrowPos;
		private BalloonTailCorner m_corner;
		private int oldCornerRadius;
		private int oldShadow;
		private bool m_useArrow;

		public AnnotationBalloon():base() {
			m_tailFactor = 12;
			m_cornerRadius = 5;
			m_shadow = 3;
			m_arrowPos.X = 0;
			m_arrowPos.Y = 0;
			m_corner = BalloonTailCorner.TopLeft;
			m_arrowCap = new SerializableArrowCap(new AdjustableArrowCap(5,5));
			// UpdateArrow returns at once here because m_useArrow is still false.
			UpdateArrow();
			m_useArrow = false;
		}

		public int TailFactor {
			get { return m_tailFactor; }
			set { m_tailFactor = value; }
		}

		public int CornerRadius {
			get { return m_cornerRadius; }
			set { m_cornerRadius = value; }
		}

		public int Shadow {
			get { return m_shadow; }
			set { m_shadow = value; }
		}

		public int ArrowX {
			get { return m_arrowPos.X; }
			set { m_arrowPos.X = value; }
		}

		public int ArrowY {
			get { return m_arrowPos.Y; }
			set { m_arrowPos.Y = value; }
		}

		public BalloonTailCorner TailCorner {
			get { return m_corner; }
			set { m_corner = value; }
		}

		public AdjustableArrowCap ArrowCap {
			get { return m_arrowCap.arrowCap; }
			set { m_arrowCap = new SerializableArrowCap(value); }
		}

		public bool UseArrow {
			get { return m_useArrow; }
			set { m_useArrow = value; }
		}

		protected override Rectangle TextRect {
			get {
				Rectangle r = LogicalBounds;
				AnnotationGeometry.InflateRectangle(ref r,-BorderLine.Width,-BorderLine.Width);
				AnnotationGeometry.InflateRectangle(ref r,-m_shadow,-m_shadow);
				r = NormalizeRectangle(r);
				if(!m_useArrow) {
					// Reserves 1/m_tailFactor of each side for the notched tail; with width 120,
					// height 60 and factor 12 this gives w=10 and h=5, so the body is 110x55,
					// shifted right and down only on the tail's side. A factor of 0 throws
					// DivideByZeroException.
					int w = r.Width/m_tailFactor;
					int h = r.Height/m_tailFactor;
					r.Width -= w;
					r.Height -= h;
					switch(m_corner) {
						case BalloonTailCorner.TopLeft:
							r.X += w;
							r.Y += h;
							break;
						case BalloonTailCorner.TopRight:
							r.Y += h;
							break;
						case BalloonTailCorner.BottomLeft:
							r.X += w;
							break;
					}
				}
				// Shrinks the text area by nearly the corner radius so text stays clear of the
				// arcs.
				AnnotationGeometry.InflateRectangle(ref r,-(m_cornerRadius-1),-(m_cornerRadius-1));
				return r;
			}
		}

		protected override void CommitBounds(bool fromAttach) {
			base.CommitBounds(fromAttach);
			UpdateArrow();
		}

		protected override void IntPaint(IGraphicsEx gx,bool hitTest,Rectangle r) {
			if(m_useArrow) {
				if(m_arrowCap != null)
					OutlinePen.CustomEndCap = m_arrowCap.arrowCap;
				// Draws from Right,Bottom to Left,Top, so the arrowhead end cap lands on the
				// anchor point.
				gx.DrawLine(OutlinePen,m_arrowPos.Right,m_arrowPos.Bottom,m_arrowPos.Left,m_arrowPos.Top);
				// Resetting the end cap keeps the arrowhead off the balloon outline drawn next
				// with the same pen.
				OutlinePen.EndCap = LineCap.NoAnchor;
			}
			AnnotationGeometry.InflateRectangle(ref r,-m_shadow,-m_shadow);
			r = NormalizeRectangle(r);
			// Draws the shadow at 50% alpha, offset down and right by m_shadow, before the body so
			// only its edge shows; it is skipped during hit testing and for a transparent fill.
			if(!hitTest && m_shadow > 0 && FillColor != Color.Transparent) {
				Color c = Color.FromArgb(128,0,0,0);
				Brush b = new SolidBrush(c);
				RoundedPath(gx,b,null,new Rectangle(r.X+m_shadow,r.Y+m_shadow,r.Width,r.Height),m_cornerRadius,m_cornerRadius);
				b.Dispose();
			}
			RoundedPath(gx,FillBrush,OutlinePen,r,m_cornerRadius,m_cornerRadius);
			if(!hitTest && TextContent != null)
				RenderText(gx);
		}

		protected override void SizeToFit(IGraphicsEx gx) {
			base.SizeToFit(gx);
			Rectangle r = LogicalBounds;
			AnnotationGeometry.InflateRectangle(ref r,m_cornerRadius,m_cornerRadius);
			AnnotationGeometry.InflateRectangle(ref r,m_shadow,m_shadow);
			if(!m_useArrow) {
				// Undoes the tail reservation in TextRect: with factor 12, a width of 110 becomes
				// ceil(110*12/11)=120, and 120/12=10 brings it back to 110.
				r.Width = (int)Math.Ceiling( r.Width*((double)m_tailFactor/(double)(m_tailFactor - 1)) );
				r.Height = (int)Math.Ceiling( r.Height*((double)m_tailFactor/(double)(m_tailFactor - 1)) );
			}
			LogicalBounds = r;
			CommitBounds(false);
		}

		internal override void Invalidate() {
			base.Invalidate();
			// The arrow can reach outside the base bounds, so its rectangle is repainted
			// separately.
			if(m_useArrow && Container != null)
				Container.Invalidate(m_arrowPos);
		}

		internal override bool TryScale(Point o,Point d) {
			oldCornerRadius = m_cornerRadius;
			oldShadow = m_shadow;
			oldArrowPos = m_arrowPos;
			// Sizes scale by o/d using integer division; a radius of 5 with o.Y=2 and d.Y=3
			// becomes 10/3=3. X values are scaled only when the Y values differ.
			if(o.Y != d.Y) {
				m_cornerRadius = m_cornerRadius*o.Y/d.Y;
				m_shadow = m_shadow*o.Y/d.Y;
				m_arrowPos.X = m_arrowPos.Left*o.X/d.X;
				m_arrowPos.Y = m_arrowPos.Top*o.Y/d.Y;
				m_arrowPos.Width = m_arrowPos.Width*o.X/d.X;
				m_arrowPos.Height = m_arrowPos.Height*o.Y/d.Y;
			}

			return base.TryScale(o,d);
		}

		internal override void ResetBounds() {
			// Restores the values saved by the last TryScale.
			m_cornerRadius = oldCornerRadius;
			m_shadow = oldShadow;
			m_arrowPos = oldArrowPos;
			base.ResetBounds();
		}

		internal override void Move(int x,int y,bool commitChanges,bool reAttach) {
			base.Move(x,y,commitChanges,reAttach);
			if(!commitChanges)
				UpdateArrow();
		}

		internal override void Resize(int x,int y,bool commitChanges,HitFlag flags,bool reAttach) {
			base.Resize(x,y,commitChanges,flags,reAttach);
			if(commitChanges) {
				// A committed resize picks the tail corner from the signs of the bounds: a
				// negative width gives a right corner, and a negative height gives a bottom
				// corner.
				if(!m_useArrow) {
					if(LogicalBounds.Width >= 0) {
						if(LogicalBounds.Height >= 0)
							m_corner = BalloonTailCorner.TopLeft;
						else
							m_corner = BalloonTailCorner.BottomLeft;
					} else {
						if(LogicalBounds.Height >= 0)
							m_corner = BalloonTailCorner.TopRight;
						else
							m_corner = BalloonTailCorner.BottomRight;
					}
				}
			} else
				UpdateArrow();
		}

		internal override void RotateBounds(bool clockwise,Point center) {
			base.RotateBounds(clockwise,center);
			// Steps the corner's integer value by one, modulo 4; adding 4 before subtracting keeps
			// a counter-clockwise step from 0 at 3 instead of -1.
			if(clockwise)
				m_corner = (BalloonTailCorner)((((int)m_corner)+1)%4);
			else
				m_corner = (BalloonTailCorner)((((int)m_corner)+4-1)%4);
		}

		internal override void FlipBounds(bool vertical,int center) {
			base.FlipBounds(vertical,center);
			// Mirrors the tail corner across the flip axis: a vertical flip swaps top and bottom,
			// a horizontal flip swaps left and right.
			switch(m_corner) {
				case BalloonTailCorner.TopLeft:
					m_corner = vertical ? BalloonTailCorner.BottomLeft : BalloonTailCorner.TopRight;
					break;
				case BalloonTailCorner.TopRight:
					m_corner = vertical ? BalloonTailCorner.BottomRight : BalloonTailCorner.TopLeft;
					break;
				case BalloonTailCorner.BottomRight:
					m_corner = vertical ? BalloonTailCorner.TopRight : BalloonTailCorner.BottomLeft;
					break;
				case BalloonTailCorner.BottomLeft:
					m_corner = vertical ? BalloonTailCorner.TopLeft : BalloonTailCorner.BottomRight;
					break;
				}
			UpdateArrow();
		}

		internal override void SetBounds(Rectangle r,bool commitChanges) {
			base.SetBounds(r,commitChanges);
			if(!commitChanges)
				UpdateArrow();
		}

		internal override Rectangle Bounds {
			get {
				Rectangle r = base.Bounds;
				if(m_useArrow) {
					Rectangle r2 = NormalizeRectangle(m_arrowPos);
					r = Rectangle.Union(r,r2);
					if(m_arrowCap != null)
						r.Inflate((int)m_arrowCap.arrowCap.Width,(int)m_arrowCap.arrowCap.Height);
				}
				return r;
			}
		}

		private void UpdateArrow() {
			if(!m_useArrow)
				return;
			Rectangle r = LogicalBounds;
			// i and j take the sign of the bounds, so the inset moves inward even when the width
			// or height is negative.
			int i = m_cornerRadius*((r.Width < 0) ? -1 : 1);
			int j = m_cornerRadius*((r.Height < 0) ? -1 : 1);
			switch(m_corner) {
				case BalloonTailCorner.TopLeft:
					// Worked case: bounds X=100, Y=50, W=80, H=40, radius 5, anchor (20,10) give
					// Width=155 and Height=45, placing the balloon end at (175,55).
					m_arrowPos.Width = r.Right-m_arrowPos.X-i;
					m_arrowPos.Height = r.Y-m_arrowPos.Y+j;
					break;
				case BalloonTailCorner.TopRight:
					m_arrowPos.Width = r.X-m_arrowPos.X+i;
					m_arrowPos.Height = r.Y-m_arrowPos.Y+j;
					break;
				case BalloonTailCorner.BottomRight:
					m_arrowPos.Width = r.X-m_arrowPos.X+i;
					m_arrowPos.Height = r.Bottom-m_arrowPos.Y-j;
					break;
				default:
					m_arrowPos.Width = r.Right-m_arrowPos.X-i;
					m_arrowPos.Height = r.Bottom-m_arrowPos.Y-j;
					break;
			}
		}

		private void RoundedPath(IGraphicsEx gx,Brush b,Pen p,Rectangle r,int cornerX,int cornerY) {
			GraphicsPath gp = new GraphicsPath();
			gp.StartFigure();
			// TailPoints shrinks r by ref, so the arcs built below sit on the reduced body, not on
			// the full rectangle.
			if(!m_useArrow) {
				Point[] pts = TailPoints(ref r);
				for(int i = 1;i<pts.Length;i++)
					gp.AddLine(pts[i-1],pts[i]);
			}
			// Arcs are indexed top-left, top-right, bottom-right, bottom-left, each passed a start
			// angle and a 90-degree sweep.
			CornerArc[] arcs = new CornerArc[4] {
												new CornerArc(r.Left,r.Top,cornerX*2,cornerY*2,180,90),
												new CornerArc(r.Right-2*cornerX,r.Top,cornerX*2,cornerY*2,270,90),
												new CornerArc(r.Right-cornerX*2,r.Bottom-cornerY*2,cornerX*2,cornerY*2,0,90),
												new CornerArc(r.Left,r.Bottom-cornerY*2,cornerX*2,cornerY*2,90,90)
											};
			int arcCount = m_useArrow ? 4 : 3;
			int mode = m_useArrow ? 0 : (int)m_corner;
			for(int count = 0;count<arcCount;count++) {
				// Incrementing before use skips the arc whose index equals the starting mode. With
				// a tail this leaves out the arc at (int)m_corner; with the arrow all four arcs
				// are added, in the order 1, 2, 3, 0.
				mode = (mode+1) % 4;
				arcs[mode].AddToPath(gp);
			}
			// Closing the figure joins the last arc back to the first tail point.
			gp.CloseFigure();
			if(b != null)
				gx.FillPath(b,gp);
			if(p != null)
				gx.DrawPath(p,gp);
			gp.Dispose();
		}

		private Point[] TailPoints(ref Rectangle r) {
			int cornerX;
			if(r.Width >=0) 
				cornerX = m_cornerRadius;
			else
				cornerX = -m_cornerRadius;
			int cornerY;
			if(r.Height < 0) 
				cornerY = -m_cornerRadius;
			else
				cornerY = m_cornerRadius;
			int w = (r.Right-r.Left)/m_tailFactor;
			int h = (r.Bottom-r.Top)/m_tailFactor;
			Point[] pts = new Point[3];
			switch(m_corner) {
				case BalloonTailCorner.TopLeft:
					// pts[1] is the tail tip at the original corner. After the body shrinks,
					// pts[0] and pts[2] sit one corner radius along the new corner's two edges.
					pts[1].X = r.Left;pts[1].Y = r.Top;r.X += w;r.Width -= w;r.Y += h;r.Height-=h;pts[0].X = r.Left;pts[0].Y = r.Top+cornerY;pts[2].X= r.Left + cornerX;pts[2].Y = r.Top;
					break;
				case BalloonTailCorner.TopRight:
					pts[1].X = r.Right;pts[1].Y = r.Top;r.Width -= w;r.Y += h;r.Height -= h;pts[2].X = r.Right;pts[2].Y = r.Top + cornerY;pts[0].X = r.Right - cornerX;pts[0].Y = r.Top;
					break;
				case BalloonTailCorner.BottomLeft:
					pts[1].X = r.Left;pts[1].Y = r.Bottom;r.X += w;r.Width -= w;r.Height -= h;pts[2].X = r.Left;pts[2].Y = r.Bottom-cornerY;pts[0].X = r.Left + cornerX;pts[0].Y = r.Bottom;
					break;
				default:
					pts[1].X = r.Right;pts[1].Y = r.Bottom;r.Width -= w;r.Height -= h;pts[0].X = r.Right;pts[0].Y = r.Bottom - cornerY;pts[2].X = r.Right - cornerX;pts[2].Y = r.Bottom;
					break;
			}
			return pts;
		}

		protected override void Serialize(bool saving,IPersistBase pers) {
			int px = 0,py = 0;
			base.Serialize(saving,pers);
			pers.Serialize("TailFactor",ref m_tailFactor,12);
			pers.Serialize("CornerRadius",ref m_cornerRadius,5);
			pers.Serialize("Shadow",ref m_shadow,3);
			pers.Serialize("UseArrow",ref m_useArrow,false);
			// The enum goes through the object overload and is cast back.
			m_corner = (BalloonTailCorner)pers.Serialize("TailCorner",m_corner,BalloonTailCorner.TopLeft);
			if(saving) {
				px = m_arrowPos.X;
				py = m_arrowPos.Y;
			}
			pers.Serialize("ArrowX",ref px,0);
			pers.Serialize("ArrowY",ref py,0);
			// Only the anchor is stored; on load UpdateArrow rebuilds the width and height from
			// the bounds.
			if(!saving) {
				m_arrowPos.X = px;
				m_arrowPos.Y = py;
				UpdateArrow();
			}
			// The arrow cap can come back null, which is why IntPaint and Bounds check it before
			// use.
			m_arrowCap = (SerializableArrowCap)pers.Serialize("ArrowCap",m_arrowCap,null,ObjFlags.None);
		}
		
		private struct CornerArc {
			private Rectangle r;
			private int startCorner,endCorner;

			public CornerArc(int x,int y,int w,int h,int start,int end) {
				this.r = new Rectangle(x,y,w,h);
				startCorner = start;
				endCorner = end;
			}

			public void AddToPath(GraphicsPath gp) {
				// A zero-sized arc rectangle, as with a zero corner radius, adds a single point so
				// the outline keeps a sharp corner there.
				if(r.Height == 0 || r.Width == 0) {
					gp.AddLine(r.Location,r.Location);
				} else
					gp.AddArc(r,startCorner,endCorner);
			}
		}
	}
}
