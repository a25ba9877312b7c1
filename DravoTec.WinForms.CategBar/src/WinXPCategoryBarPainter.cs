/*
 * Paints category bar items in a flat style: each item is a polygon with clipped top corners, an
 * optional 32-pixel icon and its text, and borders and separators use the degraded ambient color.
 * The constructor saves the bar's gaps, title font and colors, then installs ambient colors,
 * 8-pixel gaps, a bold title font and hot tracking; RestoreCategoryBar puts the saved values back.
 * Ambient updates arrive through IAmbientNotification.UpdateColors. The hot-track color is
 * computed on first use and cached.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Microsoft.Win32;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.CategBar.Internal;

namespace DravoTec.WinForms.CategBar
{
	internal sealed class WinXPCategoryBarPainter : ICategoryBarPainter, IAmbientNotification
	{
		internal const FontStyle BoldStyle = FontStyle.Bold;
		internal const int TopGap = 1;
		internal const int LeftGap = 8;
		private const int BorderGap = 8;		// Border gap for hosted CategoryBar


		private CategoryBar categoryBar;			// Parent category bar

		private Color gradientColor;
		private Color borderColor;
		private bool solidFace;

		private Font boldFont;					// Bold font created for the CategoryBar

		private Color hotTrackColor;				// Hot track color for the category
		private ColorButton originalColors;				// Original colors of the CategoryBar

		private Rectangle originalGaps;			// Gap around original CategoryBar
		private Font originalFont;					// Font to hold original CategoryBar font



		public WinXPCategoryBarPainter(CategoryBar cb)
		{
			// originalColors must be copied before UpdateAmbientColors runs, because that method
			// reads originalColors.Flags to decide which colors it may overwrite.
			categoryBar = cb;

			//
			// Store original gaps and font
			//
			originalGaps = categoryBar.BorderGaps;
			originalFont = categoryBar.titleFont;

			//
			// Store original color scheme
			//
			originalColors = categoryBar.Colors.Copy();

			//
			// Retrieve easy painting colors
			//
			this.UpdateAmbientColors(null);

			//
			// Setup nonstandard borders around the CategoryBar
			//
			categoryBar.BorderGaps = new Rectangle(BorderGap, TopGap, BorderGap, BorderGap);

			//
			// Create a bold title font
			//
			categoryBar.titleFont = boldFont = new Font(categoryBar.baseFont, FontStyle.Bold);

			//
			// Enable hot tracking
			//
			categoryBar.stateFlags |= CategoryBar.StateFlags.HotTracking;
			categoryBar.stateFlags &= ~CategoryBar.StateFlags.StandardText;
		}


		#region ICategoryPainter Members

		Rectangle ICategoryBarPainter.PaintExternal(IGraphicsEx g, Rectangle rect, Size szIcon, ColorButton scheme)
		{
			return rect;
		}


		void ICategoryBarPainter.PaintItem(IGraphicsEx g, Rectangle outer, Rectangle border, Category cat, ColorButton scheme, PainterItemStates states, Size szIcon)
		{
			Point[] pts;
			Brush b;
			Color face1;
			Color face2;
			bool solid;
			int icoWidth;
			bool sel;
			Pen p;
			Rectangle outer2 = outer;

			// The shape starts 8 pixels below the item top, while outer2 keeps the unshifted
			// rectangle for placing the icon. Example: outer (0,0,100,40) becomes (0,8,100,32).
			outer.Y += BorderGap;
			outer.Height -= BorderGap;

			//
			// Setup colors
			//
			if((states & PainterItemStates.HotTrack) != 0)
			{
				// hotTrackColor starts empty and is computed here once, then reused on later
				// calls.
				if(hotTrackColor.IsEmpty)
					this.UpdateHotTrackColor();

				face1 = hotTrackColor;
				face2 = borderColor;
				solid = true;
			}
			else if((states & PainterItemStates.Current) != 0)
			{
				face1 = face2 = scheme.ActiveFace;
				solid = true;
			}
			else
			{
				face1 = scheme.Face;
				face2 = gradientColor;
				solid = solidFace;
			}


			// The points trace the rectangle with both top corners cut 2 pixels diagonally; for
			// (0,8,100,32) they are (0,10), (0,40), (100,40), (100,10), (98,8), (2,8).
			pts = new Point[6];
			pts[0] = new Point(outer.X, outer.Y + 2);
			pts[1] = new Point(outer.X, outer.Bottom);
			pts[2] = new Point(outer.Right, outer.Bottom);
			pts[3] = new Point(outer.Right, outer.Y + 2);
			pts[4] = new Point(outer.Right - 2, outer.Y);
			pts[5] = new Point(outer.Left + 2, outer.Y);


			// A gradient is built only for a non-solid face with two different colors. In solid
			// mode, face2 outlines the polygon instead.
			if(solid || face1 == face2)
			{
				b = new SolidBrush(face1);
			}
			else
			{
				b = new LinearGradientBrush(outer, face1, face2, LinearGradientMode.Horizontal);
			}

			g.FillPolygon(b, pts);
			b.Dispose();

			if(solid)
			{
				p = new Pen(face2);
				g.DrawPolygon(p, pts);
				p.Dispose();
			}


			//
			// Draw the big icon, if any
			//
			if(categoryBar.ImageBig == null || cat.Picture == -1 ||
				((states & PainterItemStates.Current) != 0 && cat.Client != null && (cat.Client.Flags & CategoryFlags.PaintIcon) != 0))
			{
				// The icon is skipped when there is no image strip, when Picture is -1, or for the
				// current item whose Client has CategoryFlags.PaintIcon set. In those cases the
				// text starts 8 pixels in.
				icoWidth = BorderGap;
			}
			else
			{
				// Picture indexes a horizontal strip of 32x32 images, so Picture 2 reads source
				// columns 64 to 95. The icon sits 3 pixels in from the unshifted item, and the
				// text starts 36 pixels in.
				g.Graphics.DrawImage(
				categoryBar.ImageBig,
				new Rectangle(outer2.X + 3, outer2.Y, 32, 32),
				cat.Picture * 32, 0,
				32, 32,
				GraphicsUnit.Pixel);
				icoWidth = 36;
			}


			outer.X += icoWidth;
			outer.Width -= icoWidth;
			sel = (states & PainterItemStates.Current) != 0;
			categoryBar.DrawCategoryText(g, outer, cat, scheme, false, sel);


			//
			// Draw the border of the active item
			//
			if((states & PainterItemStates.Active) != 0)
			{
				p = new Pen(borderColor);
				// Inflating by 1 puts the lines just outside border. Only the left, bottom and
				// right sides are drawn, leaving the top open.
				border.Inflate(1, 1);
				g.DrawLine(p, border.X, border.Y, border.X, border.Bottom);
				g.DrawLine(p, border.X, border.Bottom, border.Right, border.Bottom);
				g.DrawLine(p, border.Right, border.Y, border.Right, border.Bottom);
				p.Dispose();
			}
		}



		int ICategoryBarPainter.PaintSeparator(IGraphicsEx g, ColorButton scheme, Rectangle gr, int y, bool sep)
		{
			Pen p;

			//
			// Draw separator line
			//
			p = new Pen(borderColor);
			g.DrawLine(p, gr.X, y, gr.Right, y);
			p.Dispose();

			// The one-pixel separator height is returned to the caller.
			return TopGap;
		}


		void ICategoryBarPainter.Recalculate(int localizedFontHeight, ref PainterSizes theSizes)
		{
			// Items fit the 32-pixel icon plus one pixel above and below, 34 in all, whatever the
			// font height.
			theSizes.ItemHeight = 32 + TopGap + TopGap;
			theSizes.ExtraSpace = TopGap + TopGap;
		}



		Rectangle ICategoryBarPainter.AdjustRect(PainterRect painterRect, Rectangle r)
		{
			// Child rectangles shrink by one pixel per side and scroll rectangles grow by one;
			// other kinds are returned unchanged.
			switch(painterRect)
			{
				case PainterRect.Child:
					r.Inflate(-TopGap,-TopGap);
					break;
				case PainterRect.Scroll:
					r.Inflate(1, 1);
					break;
			}
			return r;
		}


		Size ICategoryBarPainter.CalcMinSize(IGraphicsEx g, string s, Font f)
		{
			Size size = g.MeasureString(s, f).ToSize();
			// 36 matches the icon width reserved in PaintItem.
			size.Width += 36;

			return size;
		}


		PainterFlags ICategoryBarPainter.Flags
		{
			get
			{
				return PainterFlags.SimpleSeparator;
			}
		}

		Size ICategoryBarPainter.SeparatorSize
		{
			get
			{
				return new Size(TopGap, TopGap);
			}
		}


		Color ICategoryBarPainter.SeparatorColor(ColorButton scheme)
		{
			return borderColor;
		}
		void ICategoryBarPainter.RestoreCategoryBar()
		{
			ContentFlags flags;

			//
			// Dispose of the bold font if we created one
			//
			if(boldFont != null)
			{
				// The bold font was created by this painter and is released here. The original
				// font goes back to the bar.
				boldFont.Dispose();
				boldFont = null;
			}

			//
			// Restore original font
			//
			categoryBar.titleFont = originalFont;


			//
			// Restore original color scheme for the colors
			// that the user hasn't specified
			//
			flags = categoryBar.Colors.Flags;
			// Only colors whose flag is still clear are reset to the saved copy: Face, ActiveFace,
			// Text, ActiveText and Inside.
			if((flags & ContentFlags.Header) == 0)
				categoryBar.Colors.Face = originalColors.Face;
			if((flags & ContentFlags.Glow) == 0)
				categoryBar.Colors.ActiveFace = originalColors.ActiveFace;
			if((flags & ContentFlags.Padding) == 0)
				categoryBar.Colors.Text = originalColors.Text;
			if((flags & ContentFlags.Frame) == 0)
				categoryBar.Colors.ActiveText = originalColors.ActiveText;
			if((flags & ContentFlags.Overlay) == 0)
				categoryBar.Colors.Inside = originalColors.Inside;
			categoryBar.Colors.Flags = flags;


			//
			// Reset original CategoryBar gaps
			//
			categoryBar.BorderGaps = originalGaps;
		}
		#endregion

		#region IAmbientNotification Members

		void IAmbientNotification.UpdateColors(IAmbientDisplay ambient)
		{
			this.UpdateAmbientColors(ambient);
		}


		private void UpdateAmbientColors(IAmbientDisplay ambient)
		{
			Color enabled;
			Color disabled;
			Color iconBack;
			Color controlText;


			//
			// Colors to use for CategoryBar background colors
			//
			ColorHelper.GetAmbientColors(ambient, out enabled, out disabled, out controlText);
			iconBack = ColorHelper.LightColor(enabled);


			// The border, separator and gradient colors all use the degraded ambient color.
			borderColor = disabled;
			gradientColor = disabled;
			solidFace = true;


			//
			// Set up CategoryBar colors for colors that user hasn't specified
			//
			if((originalColors.Flags & ContentFlags.Frame) == 0)
				categoryBar.Colors.ActiveText = Color.White;

			// Each write is guarded by the flags saved at construction, so a color that was
			// user-set then keeps its value across ambient updates.
			if((originalColors.Flags & ContentFlags.Glow) == 0)
				categoryBar.Colors.ActiveFace = disabled;

			if((originalColors.Flags & ContentFlags.Footer) == 0)
				categoryBar.Colors.Dark = disabled;

			if((originalColors.Flags & ContentFlags.Overlay) == 0)
				categoryBar.Colors.Inside = iconBack;

			if((originalColors.Flags & ContentFlags.Padding) == 0)
				categoryBar.Colors.Text = controlText;

			if((originalColors.Flags & ContentFlags.Header) == 0)
				categoryBar.Colors.Face = iconBack;

			categoryBar.Colors.Flags = originalColors.Flags;
		}

		#endregion



		private void UpdateHotTrackColor()
		{
			Color highlight;
			Bitmap b;
			Graphics g;

			//
			// The hot track color is derived by alphapainting the color of
			// SystemColors.Highlight on white.
			//
			highlight = this.Opaque(SystemColors.Highlight);			// Get the color to paint
			// A 1x1 bitmap serves as scratch: it is made white, the highlight is painted over it
			// at alpha 64 of 255, and the blended pixel is read back.
			b = new Bitmap(1, 1);
			g = Graphics.FromImage(b);
			hotTrackColor = this.BlendOnWhite(g, b, 64, highlight);
			g.Dispose();
			b.Dispose();
		}


		private Color BlendOnWhite(Graphics screen, Bitmap b, int alpha, Color foreColor)
		{
			SolidBrush s;

			//
			// Make the 1x1 bitmap white
			//
			b.SetPixel(0, 0, Color.White);


			//
			// Paint the foreColor transparently on white
			//
			s = new SolidBrush(Color.FromArgb(alpha, (int)foreColor.R, (int)foreColor.G, (int)foreColor.B));
			// Each channel becomes about c*64/255 + 255*191/255, so a channel of 0 gives 191 and a
			// channel of 255 stays 255.
			screen.FillRectangle(s, 0, 0, 1, 1);
			s.Dispose();

			//
			// Retrieve the resultant combination
			//
			return b.GetPixel(0, 0);
		}


		private Color Opaque(Color c)
		{
			// Dropping the alpha makes the highlight fully opaque, so only the alpha of 64 set in
			// BlendOnWhite controls the mix.
			int r = (int)c.R;
			int g = (int)c.G;
			int b = (int)c.B;
			return Color.FromArgb(r, g, b);
		}


		/// <summary>
		/// The bold font is released in RestoreCategoryBar, not here.
		/// </summary>
		void IDisposable.Dispose()
		{
		}
	}
}
