using System;
using System.Drawing;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// Calculate the size of the items in the lists and in the tree sub items
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public sealed class CategoryPaint
	{
		/// <summary>
		/// Flags for this code
		/// </summary>
		[Flags]
		public enum Flags
		{
			/// <summary>
			/// The low four bits are the layout mode and are replaced whenever Mode is set.
			/// </summary>
			ImgSmall   = 0x00000001,
			TextCenterX= 0x00000002,
			ImgCenterX = 0x00000004,
			TextImgY   = 0x00000008,
			ModeMask   = 0x0000000F,
			/// <summary>
			/// Set by RecalcMultiHeight when any item differs from itemHeight.
			/// </summary>
			MultiHeight= 0x00000010,
			/// <summary>
			/// Set on construction; Recalculate clears it once the metrics are valid.
			/// </summary>
			Dirty      = 0x00000020,
			MouseText  = 0x00000040,
			MouseCursor= 0x00000080,
			ShowSelected=0x00000100,
			Selected   = 0x00000200,
			FullRow    = 0x00000400,
			LinkText   = 0x00000800,
		};

		/// <summary>
		/// Full = Text | Icon | Children = 7.
		/// </summary>
		[Flags]
		public enum PaintFlags
		{
			Text         = 0x00000001,
			Icon         = 0x00000002,
			Children     = 0x00000004,
			Full         = 0x00000007,
			EraseText    = 0x00000010,
			HiliteOn     = 0x00000020,
			HiliteOff    = 0x00000040,
			DrawIcon     = Icon,
			DrawImageCache = 0x00000080,
		}

		///<summary>Size of a check box</summary>
		const int buffSquare = 10;

		///<summary>Storage member</summary>
		Point textOffset, iconOffset, checkOffset, checkTextOffset;
		///<summary>Storage member</summary>
		int textCenterX, imageGap;

		/// <summary>
		/// Font height plus 2 pixels, set by Recalculate.
		/// </summary>
		internal int fontHeight;
		internal System.Drawing.Size imageSize;
		/// <summary>
		/// Includes interGap once Recalculate has finished.
		/// </summary>
		internal int itemHeight;
		internal int interGap;
		internal Color colorLink;
		internal Color colorBack;
		/// <summary>
		/// Pen colour for the check boxes, used by BeginPaint.
		/// </summary>
		internal Color colorCheck = SystemColors.ControlDark;
		internal Rectangle bounds;
		internal Rectangle paintBounds;
		internal Flags stateFlags;
		internal CategoryListMode mode;
		internal IUIPaint interfacePainter;
		internal DravoTec.WinForms.CategBar.Internal.ICategoryBarPainter painter;

		/// <summary>
		/// Extra width for an expansion link; halved and taken off the centred icon X.
		/// </summary>
		Size iExtra;

		///<summary>Font used for painting</summary>
 		internal Font font;
		///<summary>Brush for text.</summary>
		internal Brush textBrush;
		///<summary>Imagery, not text, background</summary>
		internal Brush backBrush;
		///<summary>List to paint</summary>
		internal CategoryList list;
		/// <summary>
		/// Created in BeginPaint and disposed in EndPaint.
		/// </summary>
		internal Pen checkPen;
		///<summary>Quicky for paint to be used.</summary>
		internal CommandPaint commandPaint;
        /// <summary>
        /// Recalculate leaves the image size zero unless Icon is included.
        /// </summary>
        internal PaintFlags paintFlags = PaintFlags.Full;

		/// <summary>
		/// Saved clip so EndPaint can restore the caller's region.
		/// </summary>
		Region clip, oldClip;
			 

		///<summary>find settings for a mode</summary>
		static Flags[] modeFlags;

		/// <summary>
		/// Shared by all instances; near alignment.
		/// </summary>
		internal static StringFormat stringFormat;

		static CategoryPaint()
		{
			stringFormat = new StringFormat(); 
			stringFormat.Alignment = StringAlignment.Near;

			// Indexed by CategoryListMode, so the array length must match the enum count.
			modeFlags = new Flags[2];
			modeFlags[(int)CategoryListMode.ListView] = 
				Flags.ImgSmall;
			// Icon view stacks text under a centred icon.
			modeFlags[(int)CategoryListMode.IconView] = 
				Flags.TextCenterX | Flags.ImgCenterX | Flags.TextImgY;
		}

		/// <summary>Constructor</summary>
		public CategoryPaint(
			CategoryList list, CategoryListMode mode)
		{
			this.list = list;
			// Goes through the setter so the mode flags and gaps get set.
			this.Mode = mode;

			// Forces Recalculate before the first layout.
			this.stateFlags |= Flags.Dirty;
		}

		///<summary>The height of the small font</summary>
		public int FontHeight
		{
			get
			{
				return fontHeight;
			}
		}

		///<summary>The size of the image</summary>
		public Size SizeImage
		{
			get
			{
				return imageSize;
			}
		}

		///<summary>The size of an expansion link</summary>
		public Size SizeImageExtra
		{
			get
			{
				return iExtra;
			}
			set
			{
				iExtra = value;
			}
		}

		///<summary>The height of a single item line</summary>
		public int ItemHeight
		{
			get
			{
				return itemHeight;
			}
		}
		///<summary>The gap between a box with a file pic and a link pic</summary>
		public int InterGap
		{
			get
			{
				return interGap;
			}
			set
			{
				interGap = value;
			}
		}
		///<summary>Color of text links (expanders)</summary>
		public Color ColorLink
		{
			get
			{
				return colorLink;
			}
			set
			{
				colorLink = value;
			}
		}

		///<summary>Default backcolor (in border)</summary>
		public Color ColorBack
		{
			get
			{
				return colorBack;
			}
			set
			{
				colorBack = value;
			}
		}

		///<summary>The bounding rectangle of the panel doing the paint</summary>
		public Rectangle Rectangle
		{
			get
			{
				return bounds;
			}
			set
			{
				bounds = value;
			}
		}

		/// <summary>Calculation flags</summary>
		public Flags StateFlags
		{
			get
			{
				return stateFlags;
			}
			set
			{
				stateFlags = value;
			}
		}

		/// <summary>Whether the areas are grouped into 2 per row</summary>
		public CategoryListMode Mode
		{
			get
			{
				return mode;
			}
			set
			{
				mode = value;

				// Clear the old mode bits first so they don't mix with the new ones.
				stateFlags &= ~Flags.ModeMask;
				stateFlags |= ModeToFlags(value);

				switch (mode)
				{
					case CategoryListMode.ListView:
						// List rows sit flush with no image gap.
						interGap = 0;
						imageGap = 0;
						break;
					case CategoryListMode.IconView:
						// Icon view adds 4 pixels between rows; imageGap -1 is passed to the icon
						// size calculation.
						interGap = 4;
						imageGap = -1;
						break;
				}
			}
		}


		/// <summary>
		/// Access a painter interface for embossing, etc
		/// </summary>
		public IUIPaint InterfacePainter
		{
			set
			{
				this.interfacePainter = value;
			}

			get
			{
				return interfacePainter;
			}
		}
		/// <summary>
		/// The font used for painting
		/// </summary>
		public System.Drawing.Font Font
		{
			get
			{
				return font;
			}
		}

		public DravoTec.WinForms.CategBar.Internal.ICategoryBarPainter Painter
		{
			set
			{
				this.painter = value;
			}
			get
			{
				return painter;
			}
		}

		public CategoryList List
		{
			set
			{
				list = value;
			}
			get
			{
				return list;
			}
		}

		///<summary>Set the space between image and the category name</summary>
		public int ImageGap
		{
			set
			{
				imageGap = value;
			}
			get
			{
				return imageGap;
			}
		}
		/// <summary>Color of checkboxes</summary>
		public Color ColorCheck
		{
			set
			{	
				colorCheck = value;
			}
			get
			{
				return colorCheck;
			}
		}

		///<summary>Begin/EndPaint do some setup and clean-up for CategoryPaint "MouseText", etc.</summary>
		public void BeginPaint(
			IGraphicsEx gx, CategoryList list, Rectangle rClip
			)
		{
			// Replaces the stored list with the one being painted.
			this.list = list;

			// These objects are owned until EndPaint, which must be called once per BeginPaint.
			this.commandPaint = new CommandPaint();
			this.commandPaint.brushBack = new SolidBrush(
				list.BackColor
				);
			commandPaint.imageGap = imageGap;
			this.font = list.Font;
			textBrush = new SolidBrush(Color.Black);

			// The painter is taken from the bar of the list being painted.
			this.painter = list.CategoryBar.Painter;

			backBrush = new SolidBrush(list.BackColor);
			checkPen = new Pen(colorCheck, 1);

			// caller will handle case
			if(rClip.IsEmpty)
			{
				// An empty rectangle leaves the caller's clip as it is and skips the save.
				clip = null;
				return;
			}

			// cut off another pixel to paint over
			rClip.Width ++; rClip.Height ++;
			clip = new Region(rClip);
			oldClip = gx.Clip;
			gx.Clip = clip;
		}
		///<summary>Begin/EndPaint do some setup and clean-up for CategoryPaint "MouseText", etc.</summary>
		public void EndPaint(
			IGraphicsEx gx
			)
		{
			// Only valid after BeginPaint; the brushes and pen here are null before it.
			commandPaint.Dispose();
			textBrush.Dispose();
			checkPen.Dispose();

			// Restore only if BeginPaint replaced the clip.
			if(clip != null)
			{
				gx.Clip = oldClip;
				clip.Dispose();
			}

			if(backBrush != null)
				backBrush.Dispose();
		}

		///<summary>Convert a CategoryListMode enum to settings for flags</summary>
		public Flags ModeToFlags(CategoryListMode mode)
		{
			// Throws for a mode outside 0 and 1.
			return modeFlags[(int)mode];
		}
		/// <summary>
		/// Recalculate the sizes of the pictures, the total size of a line, using the
		/// flags.
		/// </summary>
		public void Recalculate(
			IUIPaint uiPaint, Font font, bool force
			)
		{
			IGraphicsEx dummy;

			this.interfacePainter = uiPaint;

			// Measures with the bar's graphics when there is one; otherwise only if forced, with a
			// temporary label.
			if(list != null && list.categoryBar != null)
				dummy = list.categoryBar.CreateGraphicsExt(null);
			else
			{
				if(!force)
					return;

				System.Windows.Forms.Label dummyLabel = new System.Windows.Forms.Label();
				Graphics dummyGP = dummyLabel.CreateGraphics();
				dummy = new GraphicsEx(dummyGP);
				// The label is disposed but the Graphics made from it is still used for measuring.
				dummyLabel.Dispose();
			}

			// Example: a font 13.6 pixels high gives 13 + 2 = 15.
			this.fontHeight = (int) font.GetHeight(dummy.Graphics) + 2;
			dummy.Dispose();

			// Without the Icon flag or an icon painter the image is zero sized and icons take no
			// space.
			imageSize = this.interfacePainter != null && (paintFlags & PaintFlags.Icon) != 0 ?
				this.interfacePainter.CalcSize(this.imageGap) :
				new Size(0, 0);

			// Icons are forced square using the height.
			imageSize.Width = imageSize.Height;

			// Used for paint offset calculation
			iconOffset = new Point(0, 0);

			if((stateFlags & Flags.ImgCenterX) != 0)
			{
				// Centred in the panel: width 100, icon 32, extra 10 gives 34 - 5 = 29.
				iconOffset.X = (bounds.Width - imageSize.Width) / 2;
				iconOffset.X -= iExtra.Width / 2;
			}
			else
				iconOffset.X = 2;

			if((stateFlags & Flags.TextImgY) != 0)
			{
				iconOffset.Y = 1;
				// Text under the icon: 15 + 32 + 2 = 49 before interGap.
				itemHeight = fontHeight + imageSize.Height + 2;
			}
			else if(fontHeight > imageSize.Height)
			{
				// Centre a small icon in a taller text line: (15 - 10) / 2 = 2.
				iconOffset.Y = (fontHeight - imageSize.Height) / 2;
				itemHeight = fontHeight;
			}
			else
			{
				itemHeight = imageSize.Height;
				iconOffset.Y = 0;
			}

			textOffset = new Point(0, 0);

			if((stateFlags & Flags.TextCenterX) != 0)
			{
				// variable text width is centered around the middle
				textCenterX = 1;
				// Text is centred around the mid point; GetTextRect subtracts half the text width.
				textOffset.X = bounds.Width / 2;
			}
			else
			{
				// show text after pic.
				textCenterX = 0;
				// In list view the text starts right after the icon.
				textOffset.X = imageSize.Width + iconOffset.X;
			}

			if((stateFlags & Flags.TextImgY) != 0)
				textOffset.Y = iconOffset.Y + imageSize.Height + 1;
			else
				textOffset.Y = Math.Max(0, (itemHeight - fontHeight) / 2);

			checkTextOffset = textOffset;

			if((stateFlags & Flags.TextCenterX) != 0)
				checkOffset = new Point(0, textOffset.Y);
			else
			{
				// check box goes where the text was, text moves past it
				checkOffset = textOffset;
				// Room for a 10-pixel box plus 3 pixels of spacing.
				checkTextOffset.X += buffSquare + 3;
			}

			// Added last so the offsets above are based on the row without the gap.
			itemHeight += interGap;
			stateFlags &= ~Flags.Dirty;
		}

		///<summary>Calculate the rectangle where an item's icon will go</summary>
		public Rectangle GetIconRect(
			Point point, CategoryItem item
			)
		{
			int newPicX;

			// A selector item gets 12 extra pixels of icon width.
			switch ((int)(item.stateFlags & CategoryItem.Flags.Selector))
			{
				case 0:
					newPicX = imageSize.Width;
					break;
				default:
					newPicX = imageSize.Width + 12;
					break;
			}
			return new Rectangle(
				point.X + iconOffset.X,
				point.Y + iconOffset.Y,
				newPicX,
				imageSize.Height
				);
		}

		///<summary>
		/// Calculate the rectangle for a check mark.
		/// </summary>
		public Rectangle GetCheckRect(
			Point point, CategoryItem item
			)
		{
			// List view: the box sits at the old text position, nudged by (2, 1).
			if((stateFlags & Flags.TextCenterX) == 0)
				return new Rectangle(
					point.X + checkOffset.X + 2,
					point.Y + checkOffset.Y + 1,
					buffSquare,
					buffSquare
					);

			Rectangle r = GetTextRect(point, item);

			// Centred view: the box goes just left of the centred text.
			r.X -= buffSquare + 3;
			r.Y += 2;
			r.Width = buffSquare;
			r.Height = buffSquare;

			return r;
		}

		///<summary>Allows for centering of text</summary>
		public Rectangle GetTextRect(
			Point pt, CategoryItem item
			)
		{
			int x, y;

			// The check offset applies only in list view; centred text keeps its position.
			if((item.stateFlags & CategoryItem.Flags.CheckBox) != 0 &&
				(stateFlags & Flags.TextCenterX) == 0)
			{
				x = pt.X + checkTextOffset.X;
				y = pt.Y + checkTextOffset.Y;
			}
			else
			{
				x = pt.X + textOffset.X;
				y = pt.Y + textOffset.Y;
			}

			// textCenterX is 0 or 1, so the shift is either 0 or half the text width.
			return new Rectangle(
				x - item.textWidth * textCenterX / 2, y, item.textWidth, fontHeight
				);
		}


		/// <summary>Whether a recalc is required</summary>
		public bool NeedsRecalc
		{
			get
			{
				if((this.stateFlags & Flags.Dirty) != 0)
					return true;

				// An empty image while icons are on means the metrics were never worked out.
				return (paintFlags & PaintFlags.Icon) != 0 && this.imageSize.IsEmpty;
			}
		}

		///<summary>Recalculate size due to category changed</summary>
		public void RecalcMultiHeight(
			CategoryItems list
			)
		{
			// Cleared first, then set again if any item height differs.
			stateFlags &= ~Flags.MultiHeight;

			int i = 0;
			CategoryItem item;
			foreach(object obj in list)
			{
				item = (CategoryItem)obj;
				// The index lets an item's height depend on where it sits in the list.
				if(item.GetHeight(this, i, true) != itemHeight)
					stateFlags |= Flags.MultiHeight;
				++i;
			}
		}
	}
}
