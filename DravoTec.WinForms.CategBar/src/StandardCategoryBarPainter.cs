/*
 * Paints the CategoryBar in a flat style. Each item gets a bevel frame from the bar's ColorButton
 * followed by its text, and separators are one-pixel lines in the darker shade. The constructor
 * keeps a copy of the bar's colours, changes the bar's state flags and sets its border to
 * Internal. RestoreCategoryBar and ambient colour updates both hand that copy to ColorHelper. The
 * size hooks add fixed one- or two-pixel margins.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;
using System.Windows.Forms;

namespace DravoTec.WinForms.CategBar
{
	// the painter used for the CategoryBar
	internal sealed class StandardCategoryBarPainter : ICategoryBarPainter, IAmbientNotification
	{
		public StandardCategoryBarPainter(CategoryBar owner)
		{
			categoryBar = owner;
			// Taken before any painting, so the colours in effect when the painter was attached
			// stay available for restoring.
			old = categoryBar.Colors.Copy();

			categoryBar.stateFlags &= ~CategoryBar.StateFlags.OwnsBigImage;
			categoryBar.stateFlags |= CategoryBar.StateFlags.SelectOnPress;
			categoryBar.Border = DockBorder.Internal;
		}

		private CategoryBar categoryBar;
		ColorButton old;

		Rectangle ICategoryBarPainter.PaintExternal(IGraphicsEx g, Rectangle clientRect, Size size, ColorButton colors)
		{
			// Only widens the area by one pixel; nothing is drawn here.
			clientRect.Width += 1;
			return clientRect;
		}

		void ICategoryBarPainter.PaintItem(IGraphicsEx g, Rectangle rect,
			Rectangle scrollRect, Category cat,
			ColorButton colors, PainterItemStates state, Size size)
		{
			PaintOptions b = PaintOptions.Text | PaintOptions.Icon | PaintOptions.Children | PaintOptions.Full | PaintOptions.Selected;
			bool act = false;
			if ((state & PainterItemStates.Current) != 0)
			{
				b |= PaintOptions.Highlight;
				act = true;
			}

			// Asks PaintFrame only for the bottom edge of a rectangle shifted one item height up
			// and spanning size.Width. Selected is absent, so no fill is made.
			if ((state & PainterItemStates.PrevActive) != 0)
			{
				Rectangle border = rect;
				border.Offset(0, -rect.Height);
				border.Width = size.Width;
				colors.PaintFrame(g, ref border, categoryBar.itemStyle, PaintOptions.Full);
			}

			// Dirty is not passed, so rect comes back unchanged and the text is laid out over the
			// full item rectangle. Highlight makes the fill use the active face.
			colors.PaintFrame(g, ref rect, categoryBar.itemStyle, b);
			categoryBar.DrawCategoryText(g, rect, cat, colors, false, act);
		}

		int ICategoryBarPainter.PaintSeparator(IGraphicsEx g, ColorButton colors, Rectangle rc, int y, bool act)
		{
			Pen p = new Pen(colors.darkerColor);
			g.DrawLine(p, rc.X, y, rc.Right, y);
			p.Dispose();
			return 1;
		}

		void ICategoryBarPainter.Recalculate(int height, ref PainterSizes sizes)
		{
			// For example, a height of 16 with layoutMode 1 gives 16+2+2=20.
			sizes.ItemHeight = height + 2*categoryBar.layoutMode + 2;
		}
		Rectangle ICategoryBarPainter.AdjustRect(PainterRect who, Rectangle rect)
		{
			switch (who)
			{
				case PainterRect.ChildToBorder:
					break;
				// Scroll moves up one pixel and Bottom grows by one pixel. ChildToBorder and any
				// other value return rect unchanged.
				case PainterRect.Scroll:
					rect.Y--;
					break;
				case PainterRect.Bottom:
					rect.Height++;
					break;
			}
			return rect;
		}

		Size ICategoryBarPainter.CalcMinSize(IGraphicsEx g, string str, Font font)
		{
			// ToSize truncates the fractional measurement before four pixels of width are added.
			Size size = g.MeasureString(str, font).ToSize();
			size.Width += 4;
			return size;
		}


		PainterFlags ICategoryBarPainter.Flags
		{
			get
			{
				return default(PainterFlags);
			}
		}

		Size ICategoryBarPainter.SeparatorSize
		{
			get
			{
				return new Size(1, 1);
			}
		}

		Color ICategoryBarPainter.SeparatorColor(ColorButton colors)
		{
			return colors.darkerColor;
		}

		/// <summary>
		/// Puts back the colours saved in the constructor and resets the border that the
		/// constructor set to Internal.
		/// </summary>
		void ICategoryBarPainter.RestoreCategoryBar()
		{
			ColorHelper.CopyButtonColors(categoryBar.Colors, old);
			categoryBar.Border = DockBorder.None;
		}

		void IAmbientNotification.UpdateColors(IAmbientDisplay source)
		{
			ColorHelper.ApplyAmbientToButton(source, categoryBar.Colors, old);
		}

		void IDisposable.Dispose()
		{
		}
	}
}
