/*
 * Static helpers for the chart's drawing and customization code: pens with a selected look,
 * derived shade and highlight colors, exact color comparison, per-pixel color replacement in
 * bitmaps, embedded PNG loading, and small font dialog and list box setup routines.
 * PickDistinctColor builds on ComputeShadowColors and AreColorsEqual.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DravoTec.WinForms.Financial.Internal
{
	internal sealed class DrawingHelpers
	{
		#region customization-related routines
		internal static void SwapInts(ref int v1, ref int v2)
		{
			int v0 = v1;
			v1 = v2;
			v2 = v0;
		}

		internal static void DisposeFont(ref Font f, bool freeAnyway)
		{
			if (f != null)
			{
				f.Dispose(); f = null;
			}
		}

		public static void ConfigureListBox(ListBox listBox, bool sorted)
		{
			listBox.Visible = true;
			listBox.Dock = DockStyle.Fill;
			listBox.IntegralHeight = false;
			listBox.BorderStyle = BorderStyle.None;
			listBox.Sorted = sorted;
		}

		internal static Font ChooseFont(Font oldf)
		{
			FontDialog fd = new FontDialog();
			fd.Font = oldf;
			if (fd.ShowDialog() == DialogResult.OK)
			{
				oldf = fd.Font;
			}
			return oldf;
		}
		#endregion

		#region some drawing-related tools
		internal static Pen CreatePen(Color c, float thickness, bool selected)
		{
			// A selected pen is always black and two units thicker, so a 1.5 wide red pen becomes
			// a 3.5 wide black one.
			c = selected ? Color.Black : c;
			return new Pen(c, thickness + (selected ? 2 : 0));
		}

		internal static Pen CreatePen(Color c, float thickness)
		{
			return CreatePen(c, thickness, false);
		}

		internal static Pen CreatePenFromSeries(SeriesAttributes attr, bool selected)
		{
			return CreatePen(attr.Color, (float)attr.Line.Width, selected);
		}

		internal static void DisposePen(ref Pen p)
		{
			if (p == null)
			{
				return ;
			}

			p.Dispose(); p = null;
		}

		internal static void ComputeShadowColors(Color c, out Color c1, out Color c2)
		{
			// Adding one before scaling gives a full channel round values: 255 becomes 256*7/8 =
			// 224 and 256*6/8 = 192, while 0 stays 0; alpha is kept.
			int r = c.R + 1, g = c.G + 1, b = c.B + 1;
			c1 = Color.FromArgb(c.A, 7*r/8, 7*g/8, 7*b/8);
			c2 = Color.FromArgb(c.A, 6*r/8, 6*g/8, 6*b/8);
		}

		internal static void ComputeHighlightColors(Color c, out Color c1, out Color c2)
		{
			int mul1 = 9, mul2 = 10;

			int r = c.R, g = c.G, b = c.B;
			// Channels scale by 9/8 and 10/8, capped at 255: 200 gives 225 and 250, while 240
			// gives 255 for both.
			c1 = Color.FromArgb(c.A, Math.Min(255, mul1*r/8), Math.Min(255, mul1*g/8), Math.Min(255, mul1*b/8));
			c2 = Color.FromArgb(c.A, Math.Min(255, mul2*r/8), Math.Min(255, mul2*g/8), Math.Min(255, mul2*b/8));
		}

		internal static Color PickDistinctColor(Color c, Color c1, Color c2)
		{
			Color shade1, shade2;
			ComputeShadowColors(c, out shade1, out shade2);
			// Falls back to the darker shade when the lighter one equals either color to avoid,
			// alpha included.
			if (AreColorsEqual(shade1, c1))
			{
				return shade2;
			}
			if (AreColorsEqual(shade1, c2))
			{
				return shade2;
			}
			return shade1;
		}

		internal static int ClampToMinimumOne(int i1, int i2)
		{
			return Math.Max(1, Math.Min(i1, i2));
		}

		internal static void ReplaceColorInBitmap(Bitmap bitmap, Color oldColor, Color newColor)
		{
			if (AreColorsEqual(oldColor, newColor))
			{
				return;
			}

			for (int x = 0; x < bitmap.Width; ++x)
			{
				for (int y = 0; y < bitmap.Height; ++y)
				{
					Color pixelColor = bitmap.GetPixel(x, y);
					// Pixels match on RGB only, so any alpha is replaced and takes newColor's
					// alpha, while the early return above also compares alpha.
					if (pixelColor.R == oldColor.R &&
						pixelColor.G == oldColor.G &&
						pixelColor.B == oldColor.B)
					{
						bitmap.SetPixel(x, y, Color.FromArgb(newColor.A, newColor.R, newColor.G, newColor.B));
					}
				}
			}
		}

		internal static bool AreColorsEqual(Color c1, Color c2)
		{
			return c1.R == c2.R && c1.G == c2.G && c1.B == c2.B && c1.A == c2.A;
		}

		internal static Bitmap LoadImageResource(string name)
		{
			// The resource is looked up under the namespace of Financial with a res. prefix; Tag
			// keeps the short name.
			Bitmap image = new Bitmap(typeof(Financial), "res." + name + ".png");
			image.Tag = name;
			return image;
		}

		#endregion
	} // DrawingHelpers
}
