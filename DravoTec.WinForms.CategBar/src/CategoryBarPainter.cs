/*
 * Paints category bar items using a skin stored in embedded resources: a mask bitmap, a border
 * bitmap and a layout description, chosen by the bar style. The constructor reads the layout into
 * three border groups, each owning eight source rectangles in a shared segment table. It also
 * replaces the bar's gaps and colors with the skin's values, keeping the old ones for
 * RestoreCategoryBar. Each group draws a frame from four corners, top and bottom middles and two
 * side strips, tinting the mask through a color matrix and laying the border bitmap over it.
 * UpdateColors makes the face color the cached tint and drops cached side strips so they are
 * rebuilt with it.
 */
namespace DravoTec.WinForms.CategBar
{
    using DravoTec.WinForms.CategBar.Internal;
    using DravoTec.WinForms.Internal;
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.Drawing.Imaging;
    using System.Globalization;

    /// <summary>
    /// Group 0 is drawn behind active items in the Inside color, group 1 frames the current item
    /// and group 2 frames every other item; group 2 also sets the item height.
    /// </summary>
    internal sealed class CategoryBarPainter : ICategoryBarPainter, IAmbientNotification
    {
        private const int GroupCount = 3;
        /// <summary>
        /// Each group owns this many consecutive entries of segments: offsets 0 to 2 are the
        /// top-left, top and top-right pieces, 3 and 4 the left and right sides, and 5 to 7 the
        /// bottom-left, bottom and bottom-right pieces.
        /// </summary>
        private const int SegmentsPerGroup = 8;
        private CategoryBar bar;
        private Bitmap maskBitmap;
        private Bitmap borderBitmap;
        /// <summary>
        /// Source rectangles shared by maskBitmap and borderBitmap; group i uses entries i*8 to
        /// i*8+7, and each group's row sits below the tallest piece of the group before it.
        /// </summary>
        private Rectangle[] segments;
        private BorderGroup[] groups;
        /// <summary>
        /// Attributes built for tintColor, which DrawTinted reuses whenever it is asked for that
        /// exact color; any other color gets temporary attributes.
        /// </summary>
        private ImageAttributes tintAttributes;
        private System.Drawing.Color tintColor;
        private PaintOptions options;
        /// <summary>
        /// Per-side margins: Left, Top, Right and Bottom give back the four raw values read by
        /// ReadRectangle.
        /// </summary>
        private Rectangle margins;
        /// <summary>
        /// Bar values in force before this painter changed them; RestoreCategoryBar puts them back,
        /// and UpdateColors uses savedColors as the base for ambient colors.
        /// </summary>
        private int savedBorderGap;
        private Size savedButtonGap;
        private ColorButton savedColors;

        public CategoryBarPainter(CategoryBar cb, CategoryBarStyle s)
        {
            this.bar = cb;
            // The reads below consume the opened data in a fixed order: options, margins, border
            // gap, button gap width and height, then the three group layouts.
            IImageCache reader = new ResourceStreamReader("Res.", s.ToString());
            reader.OpenData("Border.txt");
            this.borderBitmap = reader.LoadImage("Border.bmp");
            this.maskBitmap = reader.LoadImage("Mask.bmp");
            // Black mask pixels become transparent, so only the rest of the mask takes the tint in
            // DrawSegment.
            this.maskBitmap.MakeTransparent(System.Drawing.Color.Black);
            this.options = (PaintOptions) reader.ReadInt16();
            this.margins = ReadRectangle(reader);
            int borderGap = reader.ReadInt16();
            Size size = new Size(reader.ReadInt16(), reader.ReadInt16());
            this.groups = new BorderGroup[GroupCount];
            this.segments = new Rectangle[GroupCount * SegmentsPerGroup];
            // totalHeight sums each group's tallest piece, so each row starts below the previous
            // one; index runs from 0 to 24 across the three calls.
            int totalHeight = 0;
            int index = 0;
            for (int i = 0; i < GroupCount; i++)
            {
                this.groups[i] = new BorderGroup(this);
                totalHeight += this.groups[i].ReadLayout(reader, totalHeight, this.segments, ref index);
            }
            reader.Dispose();
            // Marks the first group so that DrawSegmentStrip caches its side strips as bitmaps.
            this.groups[0].Options |= BorderGroupOptions.Highlighted;
            // The bar's current gaps and colors are saved before being overwritten with the skin's
            // values, so RestoreCategoryBar can put them back.
            this.savedBorderGap = this.bar.BorderGap;
            this.savedButtonGap = this.bar.ButtonGap;
            this.savedColors = this.bar.Colors.Copy();
            this.bar.BorderGap = borderGap;
            this.bar.ButtonGap = size;
            this.bar.stateFlags &= ~(CategoryBar.StateFlags.HotTracking | CategoryBar.StateFlags.SelectOnPress);
        }

        /// <summary>
        /// Draws nothing outside the items and returns the rectangle unchanged.
        /// </summary>
        Rectangle ICategoryBarPainter.PaintExternal(IGraphicsEx g, Rectangle r, System.Drawing.Size sizeBtn, ColorButton colors)
        {
            return r;
        }

        void ICategoryBarPainter.PaintItem(IGraphicsEx g, Rectangle outter, Rectangle inner, Category category, ColorButton colors, PainterItemStates states, Size size)
        {
            bool isCurrent = (states & PainterItemStates.Current) != 0;
            if ((states & PainterItemStates.Active) != 0)
            {
                if ((this.options & PaintOptions.Outlined) != 0)
                {
                    // With Outlined, inner grows by the left, right and bottom margins (the flags
                    // pick sides: Stretch is left, Center right, Fit bottom, Wrap top). Its top is
                    // then moved up to outter's top while its bottom stays put.
                    InflateRect(ref inner, ref this.margins, LayoutOptions.Stretch | LayoutOptions.Center | LayoutOptions.Fit);
                    int height = inner.Y - outter.Y;
                    inner.Y -= height;
                    inner.Height += height;
                }
                // DrawTinted also shrinks inner by group 0's Bounds, but that result is not used
                // afterwards.
                this.groups[0].DrawTinted(g.Graphics, ref inner, this.bar.Colors.Inside);
            }
            if (isCurrent && ((this.options & PaintOptions.Outlined) != 0))
            {
                // The current item's frame loses its left, right and top margins but keeps its
                // bottom edge.
                DeflateRect(ref outter, ref this.margins, LayoutOptions.Stretch | LayoutOptions.Center | LayoutOptions.Wrap);
            }
            // DrawTinted leaves outter deflated by the group's Bounds, so the text is placed
            // inside the frame.
            this.groups[isCurrent ? 1 : 2].DrawTinted(g.Graphics, ref outter, colors.Face);
            this.bar.DrawCategoryText(g, outter, category, colors, false, isCurrent);
        }

        int ICategoryBarPainter.PaintSeparator(IGraphicsEx g, ColorButton colors, Rectangle clip, int y, bool selected)
        {
            // Draws a white, dark, white band three pixels tall starting at y, with the white
            // lines inset; the returned 3 matches SeparatorSize.
            Pen pen = new Pen(colors.darkerColor);
            g.DrawLine(System.Drawing.Pens.White, clip.X + 1, y, clip.Right - 2, y);
            y++;
            g.DrawLine(pen, clip.X, y, clip.Right, y);
            y++;
            g.DrawLine(System.Drawing.Pens.White, clip.X + 1, y, clip.Right - 2, y);
            pen.Dispose();
            return 3;
        }

        void ICategoryBarPainter.Recalculate(int textHeight, ref PainterSizes sizes)
        {
            BorderGroup part = this.groups[2];
            // Example: textHeight 13, Bounds top 3 and bottom 4, layoutMode 1 gives 13+3+4+2+2 =
            // 24; a group height of 22 then yields an ItemHeight of 24.
            int needed = ((((textHeight + part.Bounds.Top) + part.Bounds.Bottom) + (2 * this.bar.layoutMode)) + 2);
            sizes.ItemHeight = Math.Max(needed, part.Dimensions.Height);
        }

        Rectangle ICategoryBarPainter.AdjustRect(PainterRect what, Rectangle inner)
        {
            switch (what)
            {
                case PainterRect.Child:
                    // Only the left, right and bottom margins are removed; the top stays in place.
                    DeflateRect(ref inner, ref this.margins, LayoutOptions.Stretch | LayoutOptions.Center | LayoutOptions.Fit);
                    return inner;

                case PainterRect.Bottom:
                    return inner;

                case PainterRect.ChildToBorder:
                    // Trims one pixel from each horizontal side.
                    inner.X++;
                    inner.Width -= 2;
                    return inner;

                case PainterRect.Scroll:
                    // Moves the scroll area one pixel left without changing its width, starts it
                    // two pixels lower and ends it four pixels higher.
                    inner.X--;
                    inner.Y += 2;
                    inner.Height -= 6;
                    return inner;
            }
            return inner;
        }

        System.Drawing.Size ICategoryBarPainter.CalcMinSize(IGraphicsEx g, string text, System.Drawing.Font font)
        {
            // ToSize truncates the fractional measured size before the fixed 12 pixels are added.
            Size size = g.MeasureString(text, font).ToSize();
            size.Width += 12;
            return size;
        }

        PainterFlags ICategoryBarPainter.Flags
        {
            get
            {
                return PainterFlags.NoBackground;
            }
        }

        Size ICategoryBarPainter.SeparatorSize
        {
            get
            {
                return new Size(3, 3);
            }
        }

        System.Drawing.Color ICategoryBarPainter.SeparatorColor(ColorButton colors)
        {
            return colors.darkerColor;
        }

        void ICategoryBarPainter.RestoreCategoryBar()
        {
            ContentFlags flags;
            this.bar.BorderGap = this.savedBorderGap;
            this.bar.ButtonGap = this.savedButtonGap;
            ColorHelper.CopyButtonColors(this.bar.Colors, this.savedColors);
            flags = this.bar.Colors.Flags;
            // Flags is read after the copy and written back after Inside is set, so the flags end
            // as the copy left them.
            if ((flags & ContentFlags.Overlay) == 0)
            {
                this.bar.Colors.Inside = this.savedColors.Inside;
            }
            this.bar.Colors.Flags = flags;
        }

        void IAmbientNotification.UpdateColors(IAmbientDisplay ad)
        {
            // Ambient colors are applied over savedColors. Without Overlay, Inside is derived as a
            // lighter Face, and the flags are taken from the saved copy.
            ColorHelper.ApplyAmbientToButton(ad, this.bar.Colors, this.savedColors);
            if ((this.savedColors.Flags & ContentFlags.Overlay) == 0)
            {
                this.bar.Colors.Inside = ColorHelper.LightColor(this.bar.Colors.Face);
            }
            this.bar.Colors.Flags = this.savedColors.Flags;
            // Making Face the cached tint lets DrawTinted reuse tintAttributes for the items' face
            // color.
            this.SetTintColor(this.bar.Colors.Face);
            BorderGroup[] g = this.groups;
            for (int i = 0; i < g.Length; i++)
            {
                BorderGroup part = g[i];
                // Cached strips hold the old tint, so they are dropped here and rebuilt on the
                // next draw.
                part.ReleaseBitmaps();
            }
        }

        void IDisposable.Dispose()
        {
            this.maskBitmap.Dispose();
            this.borderBitmap.Dispose();
            if (this.tintAttributes != null)
            {
                this.tintAttributes.Dispose();
            }
        }

        private void SetTintColor(System.Drawing.Color color)
        {
            if (this.tintAttributes != null)
            {
                this.tintAttributes.Dispose();
            }
            this.tintColor = color;
            this.tintAttributes = CreateTintAttributes(this.tintColor);
        }

        /// <summary>
        /// Shrinks rect on the sides chosen by the flags, using margins.Left, Top, Right and Bottom
        /// as per-side amounts. Example: margins read as 4,2,5,3 give Left 4, Top 2, Right 5 and
        /// Bottom 3, so all four flags turn (0,0,100,30) into (4,2,91,25).
        /// </summary>
        private static void DeflateRect(ref Rectangle rect, ref Rectangle margins, LayoutOptions sides)
        {
            if ((sides & LayoutOptions.Center) != 0)
            {
                rect.Width -= margins.Right;
            }
            if ((sides & LayoutOptions.Fit) != 0)
            {
                rect.Height -= margins.Bottom;
            }
            if ((sides & LayoutOptions.Stretch) != 0)
            {
                rect.X += margins.Left;
                rect.Width -= margins.Left;
            }
            if ((sides & LayoutOptions.Wrap) != 0)
            {
                rect.Y += margins.Top;
                rect.Height -= margins.Top;
            }
        }

        /// <summary>
        /// Mirror of DeflateRect: grows rect by the same per-side amounts for the same flags.
        /// </summary>
        private static void InflateRect(ref Rectangle rect, ref Rectangle margins, LayoutOptions sides)
        {
            if ((sides & LayoutOptions.Center) != 0)
            {
                rect.Width += margins.Right;
            }
            if ((sides & LayoutOptions.Fit) != 0)
            {
                rect.Height += margins.Bottom;
            }
            if ((sides & LayoutOptions.Stretch) != 0)
            {
                rect.X -= margins.Left;
                rect.Width += margins.Left;
            }
            if ((sides & LayoutOptions.Wrap) != 0)
            {
                rect.Y -= margins.Top;
                rect.Height += margins.Top;
            }
        }

        /// <summary>
        /// Builds a diagonal color matrix that scales red, green and blue by the color's channels
        /// over 255 and leaves alpha unchanged. A white mask pixel comes out as the color itself:
        /// color (200,100,50) turns white into (200,100,50), and mid-gray 128 into about
        /// (100,50,25).
        /// </summary>
        private static ImageAttributes CreateTintAttributes(System.Drawing.Color color)
        {
            ImageAttributes attributes = new ImageAttributes();
            ColorMatrix newColorMatrix = new ColorMatrix();
            newColorMatrix.Matrix00 = ((float) color.R) / 255f;
            newColorMatrix.Matrix11 = ((float) color.G) / 255f;
            newColorMatrix.Matrix22 = ((float) color.B) / 255f;
            attributes.SetWrapMode(WrapMode.Tile);
            attributes.SetColorMatrix(newColorMatrix, ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
            return attributes;
        }

        /// <summary>
        /// Stores right and bottom as width and height, so the result's Right and Bottom return the
        /// raw values; e.g. 4,2,5,3 becomes (4,2,1,1) with Right 5 and Bottom 3.
        /// </summary>
        internal static Rectangle ReadRectangle(IImageCache reader)
        {
            int left = reader.ReadInt16();
            int top = reader.ReadInt16();
            int right = reader.ReadInt16();
            int bottom = reader.ReadInt16();
            return new Rectangle(left, top, right - left, bottom - top);
        }

        /// <summary>
        /// One frame style: its options, sizes and insets from the layout data, the first of its
        /// eight entries in the owner's segments, and side strips cached when Highlighted is set.
        /// </summary>
        internal sealed class BorderGroup
        {
            /// <summary>
            /// Height of each cached side strip bitmap.
            /// </summary>
            private const int MaxStripHeight = 200;
            internal BorderGroupOptions Options;
            /// <summary>
            /// Height sets the minimum item height in Recalculate.
            /// </summary>
            internal Size Dimensions;
            /// <summary>
            /// Per-side content insets; DrawTinted deflates the drawn rectangle by them.
            /// </summary>
            internal Rectangle Bounds;
            internal CategoryBarPainter Owner;
            internal int SegmentIndex;
            internal System.Drawing.Bitmap RightEdgeStrip;
            internal System.Drawing.Bitmap LeftEdgeStrip;

            internal BorderGroup(CategoryBarPainter owner)
            {
                this.Owner = owner;
            }

            /// <summary>
            /// Reads a comma-separated list of sixteen integers as eight width,height pairs placed
            /// left to right from x 0 at row top. For "3,4,10,4,…", piece 0 lands at (0,top,3,4)
            /// and piece 1 at (3,top,10,4). Returns the tallest height and advances index by eight.
            /// </summary>
            internal int ReadLayout(IImageCache reader, int top, Rectangle[] segments, ref int index)
            {
                int largest = 0;
                this.SegmentIndex = index;
                this.Options = (BorderGroupOptions) reader.ReadInt16();
                this.Dimensions = new Size(reader.ReadInt16(), reader.ReadInt16());
                this.Bounds = CategoryBarPainter.ReadRectangle(reader);
                int x = 0;
                string text = reader.ReadString();
                char[] separator = new char[] { ',' };

                string[] strArray = text.Split(separator);
                CultureInfo invariant = CultureInfo.InvariantCulture;

                for (int i = 0; i < 2 * SegmentsPerGroup; i += 2)
                {
                    // int.Parse throws on a malformed entry, and a list with fewer than sixteen
                    // entries throws IndexOutOfRangeException.
                    int width = int.Parse(strArray[i], invariant);
                    int height = int.Parse(strArray[i + 1], invariant);
                    segments[index] = new Rectangle(x, top, width, height);
                    x += width;
                    largest = Math.Max(largest, height);
                    index++;
                }
                return largest;
            }

            internal void DrawTinted(System.Drawing.Graphics graphics, ref Rectangle rect, System.Drawing.Color color)
            {
                ImageAttributes attributes;
                Size topLeft;
                Size topRight;
                Size bottomLeft;
                Size bottomRight;
                Rectangle rectangle;
                Brush brush;
                int leftInset;
                int topInset;
                int rightInset;
                int bottomInset;
                // Reuse depends on equality with tintColor; otherwise temporary attributes are
                // created and disposed at the end.
                if (color == this.Owner.tintColor)
                {
                    attributes = this.Owner.tintAttributes;
                }
                else
                {
                    attributes = CategoryBarPainter.CreateTintAttributes(color);
                }
                // The top row anchors to rect's top and the bottom row (offsets 5 to 7) to its
                // bottom; both report their corner sizes for the steps below.
                this.DrawSegmentRow(graphics, rect, this.SegmentIndex, 0, attributes, out topLeft, out topRight);
                this.DrawSegmentRow(graphics, rect, this.SegmentIndex + 5, DrawDirection.Horizontal, attributes, out bottomLeft, out bottomRight);
                brush = new SolidBrush(color);
                // Each side is inset by the smaller of its two corners; e.g. top-left 4x5 and
                // bottom-left 6x3 give a left inset of 4.
                leftInset = Math.Min(topLeft.Width, bottomLeft.Width);
                topInset = Math.Min(topLeft.Height, topRight.Height);
                rightInset = Math.Min(topRight.Width, bottomRight.Width);
                bottomInset = Math.Min(bottomLeft.Height, bottomRight.Height);
                graphics.FillRectangle(brush, rect.X + leftInset, rect.Y + topInset, rect.Width - leftInset - rightInset, rect.Height - topInset - bottomInset);
                brush.Dispose();
                // The left strip must be drawn before the right one, because DrawSegmentStrip
                // decides whether to build a cached strip from RightEdgeStrip alone.
                rectangle = new Rectangle(rect.X, rect.Y + topLeft.Height, rect.Width, (rect.Height - topLeft.Height) - bottomLeft.Height);
                this.DrawSegmentStrip(graphics, rectangle, this.SegmentIndex + 3, 0, attributes);
                rectangle = new Rectangle(rect.X, rect.Y + topRight.Height, rect.Width, (rect.Height - topRight.Height) - bottomRight.Height);
                this.DrawSegmentStrip(graphics, rectangle, this.SegmentIndex + 4, DrawDirection.Vertical, attributes);
                if (color != this.Owner.tintColor)
                {
                    attributes.Dispose();
                }
                CategoryBarPainter.DeflateRect(ref rect, ref this.Bounds, LayoutOptions.LayoutMask);
            }

            /// <summary>
            /// Draws the left corner at rect's left and the right corner right-aligned at
            /// rect.Right. Only when Top is set is the middle piece drawn, stretched between them.
            /// Horizontal makes all three hang up from rect.Bottom.
            /// </summary>
            private void DrawSegmentRow(System.Drawing.Graphics graphics, Rectangle rect, int index, DrawDirection direction, ImageAttributes attributes, out Size leftSize, out Size rightSize)
            {
                int x = rect.X;
                int y = rect.Y;
                int right = rect.Right;
                if ((direction & DrawDirection.Horizontal) != 0)
                {
                    y = rect.Bottom;
                }
                leftSize = this.DrawSegment(graphics, x, y, -1, -1, index, direction, attributes);
                rightSize = this.DrawSegment(graphics, right, y, -1, -1, index + 2, direction | DrawDirection.Vertical, attributes);
                x += leftSize.Width;
                right -= rightSize.Width;
                if ((this.Options & BorderGroupOptions.Top) != 0)
                {
                    this.DrawSegment(graphics, x, y, right - x, -1, index + 1, direction, attributes);
                }
            }

            /// <summary>
            /// Tiles one piece downward at its own height until y reaches bottom; the first tile is
            /// always drawn and the last may overhang. Example: height 6, y 10 and bottom 25 draw
            /// at 10, 16 and 22, the last reaching 28.
            /// </summary>
            private void DrawSegmentColumn(System.Drawing.Graphics graphics, int index, int x, int y, int bottom, DrawDirection direction, ImageAttributes attributes)
            {
                Size size = this.DrawSegment(graphics, x, y, -1, -1, index, direction, attributes);
                y += size.Height;
                while (y < bottom)
                {
                    this.DrawSegment(graphics, x, y, -1, -1, index, direction, attributes);
                    y += size.Height;
                }
            }

            /// <summary>
            /// Vertical anchors the strip at rect.Right for the right side. Stretched draws the
            /// piece once, scaled to the height; without Highlighted the piece is tiled directly.
            /// </summary>
            private void DrawSegmentStrip(System.Drawing.Graphics graphics, Rectangle rect, int index, DrawDirection direction, ImageAttributes attributes)
            {
                int x = rect.X;
                int y;
                System.Drawing.Bitmap bitmap = null;
                if ((direction & DrawDirection.Vertical) != 0)
                {
                    x = rect.Right;
                }
                y = rect.Y;
                if ((this.Options & BorderGroupOptions.Stretched) != 0)
                {
                    this.DrawSegment(graphics, x, y, -1, rect.Height, index, direction, attributes);
                    return;
                }
                if ((this.Options & BorderGroupOptions.Highlighted) == 0)
                {
                    this.DrawSegmentColumn(graphics, index, x, y, rect.Bottom, direction, attributes);
                    return;
                }
                // Builds a 200-pixel column of tiles once and reuses it until ReleaseBitmaps. The
                // right edge goes in RightEdgeStrip and the left edge in LeftEdgeStrip. The strip
                // keeps the attributes in effect when it was built.
                if (this.RightEdgeStrip == null)
                {
                    // The strip is as wide as the piece, and its column is drawn with no direction
                    // so it starts at the bitmap's left and top.
                    bitmap = new System.Drawing.Bitmap(this.Owner.segments[index].Width, MaxStripHeight);
                    Graphics stripGraphics = System.Drawing.Graphics.FromImage(bitmap);
                    this.DrawSegmentColumn(stripGraphics, index, 0, 0, MaxStripHeight, 0, attributes);
                    stripGraphics.Dispose();
                    // A right strip is shifted left by its width so that it ends at rect.Right.
                    if ((direction & DrawDirection.Vertical) != 0)
                    {
                        this.RightEdgeStrip = bitmap;
                        x -= bitmap.Width;
                    }
                    else
                    {
                        this.LeftEdgeStrip = bitmap;
                    }
                }
                else if ((direction & DrawDirection.Vertical) != 0)
                {
                    bitmap = this.RightEdgeStrip;
                    x -= bitmap.Width;
                }
                else
                {
                    bitmap = this.LeftEdgeStrip;
                }
                // Whole strips are drawn while more than 200 rows remain, then the strip's top
                // rows cover the rest. Example: rect from 0 to 450 draws full strips at 0 and 200,
                // then 50 rows at 400.
                while (y < (rect.Bottom - MaxStripHeight))
                {
                    graphics.DrawImageUnscaled(bitmap, x, y);
                    y += bitmap.Height;
                }
                graphics.DrawImage(bitmap, new Rectangle(x, y, bitmap.Width, rect.Bottom - y), 0, 0, bitmap.Width, rect.Bottom - y, GraphicsUnit.Pixel);
            }

            /// <summary>
            /// Vertical makes x the right edge and Horizontal makes y the bottom edge; a width or
            /// height of -1 keeps the source size, any other value stretches it. The tinted mask
            /// goes down first and the untinted border over it, and the source size is returned
            /// even when stretched.
            /// </summary>
            private Size DrawSegment(System.Drawing.Graphics graphics, int x, int y, int width, int height, int index, DrawDirection direction, ImageAttributes attributes)
            {
                Rectangle rectangle = this.Owner.segments[index];
                int sourceWidth = rectangle.Width;
                int sourceHeight = rectangle.Height;
                if ((direction & DrawDirection.Vertical) != 0)
                {
                    x -= sourceWidth;
                }
                if ((direction & DrawDirection.Horizontal) != 0)
                {
                    y -= sourceHeight;
                }
                if (width == -1)
                {
                    width = sourceWidth;
                }
                if (height == -1)
                {
                    height = sourceHeight;
                }
                Rectangle destRect = new Rectangle(x, y, width, height);
                graphics.DrawImage(this.Owner.maskBitmap, destRect, rectangle.X, rectangle.Y, sourceWidth, sourceHeight, GraphicsUnit.Pixel, attributes);
                graphics.DrawImage(this.Owner.borderBitmap, destRect, rectangle.X, rectangle.Y, sourceWidth, sourceHeight, GraphicsUnit.Pixel);
                return new Size(sourceWidth, sourceHeight);
            }

            /// <summary>
            /// Clears the cached strips so the next Highlighted draw rebuilds them with the current
            /// attributes.
            /// </summary>
            internal void ReleaseBitmaps()
            {
                if (this.RightEdgeStrip != null)
                {
                    this.RightEdgeStrip.Dispose();
                    this.RightEdgeStrip = null;
                }
                if (this.LeftEdgeStrip != null)
                {
                    this.LeftEdgeStrip.Dispose();
                    this.LeftEdgeStrip = null;
                }
            }
        }

        /// <summary>
        /// Top enables the middle pieces of the top and bottom rows, Stretched scales side pieces
        /// instead of tiling them, and Highlighted caches side strips.
        /// </summary>
        [Flags]
        internal enum BorderGroupOptions
        {
            Top = 1,
            Stretched = 2,
            Centered = 4,
            Highlighted = 8
        }

        internal enum BorderPosition : int
        {
            Left = 0,
            Center = 1,
            Right = 2
        }

        /// <summary>
        /// Outlined makes PaintItem adjust item rectangles by the margins.
        /// </summary>
        [Flags]
        internal enum PaintOptions
        {
            Outlined = 1
        }

        /// <summary>
        /// Vertical anchors a piece by its right edge and Horizontal by its bottom edge.
        /// </summary>
        [Flags]
        internal enum DrawDirection
        {
            Vertical = 1,
            Horizontal = 2
        }
    }
}
