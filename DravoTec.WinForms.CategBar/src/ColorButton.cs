/*
 * Holds one set of button colours, namely a face, an active face, two darker and two lighter
 * shades, normal and active text, and an inside colour, together with a ContentFlags word. Each
 * public setter stores its colour and ORs in its own flag bit. SetColorVariations instead derives
 * all four shades from one base colour and clears their bits. Serialize moves every colour and the
 * flags through a persist object. PaintFrame uses the shades to draw one-pixel bevels for an item
 * state and can fill the remaining face.
 */
using System;
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar
{
	public sealed class ColorButton : IPersistable
	{
		internal Color faceColor;
		internal Color activeFaceColor;
		internal Color darkColor;
		internal Color darkerColor;
		internal Color lightColor;
		internal Color lighterColor;
		internal Color textColor;
		internal Color activeTextColor;
		internal Color insideColor;
		/// <summary>
		/// Records which colours were set through the public setters. Each setter ORs in a
		/// different bit, and SetColorVariations clears the bits of the shades it derives.
		/// </summary>
		internal ContentFlags dirtyFlags;

		public ColorButton()
		{
			faceColor = Color.FromKnownColor(KnownColor.Control);
			// Active face starts equal to the face, so a highlighted fill looks the same as a
			// normal one until ActiveFace is set.
			activeFaceColor = faceColor;
			darkColor = Color.FromKnownColor(KnownColor.ControlDark);
			darkerColor = Color.FromKnownColor(KnownColor.ControlDarkDark);
			lightColor = Color.FromKnownColor(KnownColor.ControlLight);
			lighterColor = Color.FromKnownColor(KnownColor.ControlLightLight);
			activeTextColor = textColor = Color.FromKnownColor(KnownColor.ControlText);
			insideColor = Color.Empty;
		}

		/// <summary>
		/// Each field goes by ref, so one call sequence serves both storing and restoring. Stored
		/// data matches only while these key names stay unchanged.
		/// </summary>
		void IPersistable.Serialize(bool saving, IPersistBase persist)
		{
			persist.Serialize("Face", ref faceColor);
			persist.Serialize("ActiveFace", ref activeFaceColor);
			persist.Serialize("Dark", ref darkColor);
			persist.Serialize("Darker", ref darkerColor);
			persist.Serialize("Light", ref lightColor);
			persist.Serialize("Lighter", ref lighterColor);
			persist.Serialize("Text", ref textColor);
			persist.Serialize("ActiveText", ref activeTextColor);
			persist.Serialize("Inside", ref insideColor);
			dirtyFlags = (ContentFlags)persist.Serialize("Flags", dirtyFlags, default(ContentFlags));
		}

		public Color Face
		{
			get
			{
				return faceColor;
			}
			set
			{
				faceColor = value;
				dirtyFlags |= ContentFlags.Header;
			}
		}

		public Color ActiveFace
		{
			get
			{
				return activeFaceColor;
			}
			set
			{
				activeFaceColor = value;
				dirtyFlags |= ContentFlags.Glow;
			}
		}

		public Color Dark
		{
			get
			{
				return darkColor;
			}
			set
			{
				darkColor = value;
				dirtyFlags |= ContentFlags.Footer;
			}
		}

		public Color Light
		{
			get
			{
				return lightColor;
			}
			set
			{
				lightColor = value;
				dirtyFlags |= ContentFlags.Shadow;
			}
		}

		public Color Text
		{
			get
			{
				return textColor;
			}
			set
			{
				textColor = value;
				dirtyFlags |= ContentFlags.Padding;
			}
		}

		public Color ActiveText
		{
			get
			{
				return activeTextColor;
			}
			set
			{
				activeTextColor = value;
				dirtyFlags |= ContentFlags.Frame;
			}
		}

		public Color Inside
		{
			get
			{
				return insideColor;
			}
			set
			{
				insideColor = value;
				dirtyFlags |= ContentFlags.Overlay;
			}
		}

		/// <summary>
		/// Sets the face and marks Header, but leaves ActiveFace alone. It clears the bits that the
		/// Dark and Light setters set, because the shades written below now follow from clr rather
		/// than from explicit assignment.
		/// </summary>
		public void SetColorVariations(Color clr)
		{
			faceColor = clr;
			dirtyFlags |= ContentFlags.Header;
			dirtyFlags &= ~(ContentFlags.Footer | ContentFlags.Border | ContentFlags.Shadow | ContentFlags.Margin);
			ComputeDarkShades(clr, out darkColor, out darkerColor);
			ComputeLightShades(clr, out lightColor, out lighterColor);
		}

		/// <summary>
		/// The +1 makes white map evenly: R=255 gives 256*7/8=224 and 256*6/8=192, while R=0 gives
		/// 0. The results stay at or below 224, so FromArgb never sees an out-of-range value. Alpha
		/// is kept.
		/// </summary>
		internal static void ComputeDarkShades(Color clr, out Color dark, out Color darker)
		{
			int r = clr.R + 1;
			int g = clr.G + 1;
			int b = clr.B + 1;
			dark = Color.FromArgb(clr.A, r * 7 / 8, g * 7 / 8, b * 7 / 8);
			darker = Color.FromArgb(clr.A, r * 6 / 8, g * 6 / 8, b * 6 / 8);
		}

		/// <summary>
		/// Scales by 9/8 and 10/8 and clamps at 255. For example, R=200 gives 225 and 250, and
		/// R=240 gives 270, which is clamped to 255. A zero channel stays zero, so black does not
		/// lighten.
		/// </summary>
		internal static void ComputeLightShades(Color clr, out Color light, out Color lighter)
		{
			int r = clr.R;
			int g = clr.G;
			int b = clr.B;
			light = Color.FromArgb(clr.A, Math.Min(255, 9 * r / 8), Math.Min(255, 9 * g / 8), Math.Min(255, 9 * b / 8));
			lighter = Color.FromArgb(clr.A, Math.Min(255, 10 * r / 8), Math.Min(255, 10 * g / 8), Math.Min(255, 10 * b / 8));
		}

		/// <summary>
		/// Each bevel drawn shrinks rect by one pixel on every side, even when no OptionsMask bit
		/// is set and nothing is painted, so the fill covers only the inner area. The caller's
		/// bounds receive the shrunken rectangle only when Dirty is set.
		/// </summary>
		internal void PaintFrame(IGraphicsEx g, ref Rectangle bounds, ItemState state, PaintOptions options)
		{
			Rectangle rect = bounds;
			Color topLeft = Color.Empty, bottomRight = Color.Empty;

			for (;;)
			{
				// With Hot set, the bevel is raised: light top-left and darker bottom-right.
				// Otherwise it is sunken: dark top-left and light bottom-right.
				if ((state & ItemState.HotFocused) != 0)
				{
					if ((state & ItemState.Hot) != 0)
					{
						topLeft = lightColor;
						bottomRight = darkerColor;
					}
					else
					{
						topLeft = darkColor;
						bottomRight = lightColor;
					}
					if ((options & PaintOptions.OptionsMask) != 0)
						DrawBorderLines(g, ref rect, topLeft, bottomRight, options);
					rect.Inflate(-1, -1);
				}

				if ((state & ItemState.DisabledHidden) != 0)
				{
					if ((state & ItemState.Disabled) != 0)
					{
						topLeft = (state & ItemState.Hot) != 0 ? faceColor : lightColor;
						bottomRight = darkColor;
					}
					else
					{
						topLeft = (state & ItemState.Focused) != 0 ? Color.Black : darkColor;
						bottomRight = faceColor;
					}
					if ((options & PaintOptions.OptionsMask) != 0)
						DrawBorderLines(g, ref rect, topLeft, bottomRight, options);
					rect.Inflate(-1, -1);
				}

				// Only the exact combination of all four flags loops again, with Hot and Disabled
				// cleared. That pass draws an extra inner bevel. The state then no longer matches,
				// so there are at most two passes.
				if (state != (ItemState.Hot | ItemState.Focused | ItemState.Disabled | ItemState.Hidden))
					break;
				state &= ~(ItemState.Hot | ItemState.Disabled);
			}

			if ((options & PaintOptions.Selected) != 0)
			{
				Brush brush = new SolidBrush((options & PaintOptions.Highlight) != 0 ? activeFaceColor : faceColor);
				g.FillRectangle(brush, rect);
				brush.Dispose();
			}

			if ((options & PaintOptions.Dirty) != 0)
				bounds = rect;
		}

		/// <summary>
		/// Icon, Text, Children and Full select the top, left, right and bottom edges. The right
		/// and bottom lines sit at Right-1 and Bottom-1 so they stay inside rect. rect is never
		/// changed here.
		/// </summary>
		internal void DrawBorderLines(IGraphicsEx g, ref Rectangle rect, Color topLeft, Color bottomRight, PaintOptions options)
		{
			Pen pen = new Pen(topLeft);
			if ((options & PaintOptions.Icon) != 0)
				g.DrawLine(pen, rect.Left, rect.Top, rect.Right - 1, rect.Top);
			if ((options & PaintOptions.Text) != 0)
				g.DrawLine(pen, rect.Left, rect.Top, rect.Left, rect.Bottom - 1);
			pen.Dispose();

			pen = new Pen(bottomRight);
			if ((options & PaintOptions.Children) != 0)
				g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
			if ((options & PaintOptions.Full) != 0)
				g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
			pen.Dispose();
		}

		internal ContentFlags Flags
		{
			get
			{
				return dirtyFlags;
			}
			set
			{
				dirtyFlags = value;
			}
		}

		/// <summary>
		/// Every field is a value type, so the memberwise copy shares no state with the original.
		/// </summary>
		internal ColorButton Copy()
		{
			return (ColorButton)MemberwiseClone();
		}
	}
}
