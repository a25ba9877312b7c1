/*
 * Lays out a scrollable column of items inside a category bar, paints them, and turns mouse input
 * into hover highlights, check toggles, selection changes and click events. Shared layout state
 * lives in categoryPaint (bounds, item height, gap, state and paint flags). The Bounds setter,
 * UpdateLayout and the NeedsRecalc checks in Paint and UpdateSize refill that state before it is
 * used for painting or hit testing. A mouse press records pressedIndex and captures the mouse; the
 * release acts only when it lands on the same item, then clears the pressed and hover state.
 * scrollPosition is the index of the first drawn row and is shared by painting and hit testing;
 * UpdateScrollBar clamps it to scrollMax.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar
{
	///<summary>
	///Represents a bar with a list of rows, each row containing text and/or an icon.
	///</summary>
	public class CategoryList : ICategory, IAmbientNotification, IScrollBarContainer, IDockableBarMouse
	{
		/// <summary>
		/// Shared fallback font, created on the first Font read while the list is not attached to a
		/// bar.
		/// </summary>
		internal static Font DefaultFont;
		/// <summary>
		/// Checkmark bitmap loaded once by the static constructor and shared by every instance.
		/// </summary>
		internal static Bitmap CheckBitmap;

		private Image imageBig;
		private Image imageSmall;

		/// <summary>
		/// Large imagelist to go along with the text. The image are currently stretched, 
		/// please use 32x32 images (256 color or 32-bit alpha channel depending on XP 
		/// style settings in the OS)
		/// </summary>
		public Image ImageBig
		{
			get
			{
				return imageBig;
			}
			set
			{
				imageBig = value;
				// A PaintXP helper is created only when none exists yet and the image is non-null,
				// sized to 32x32; GetPaint prefers it over the bar's shared big painter.
				if (bigPaint == null && imageBig != null)
				{
					bigPaint = new PaintXP();
					bigPaint.SetImage(imageBig, 32, 32);
				}
			}
		}

		///<summary>
		///Image list to go along with the text. Please use 16x16 images (256 colors or 32-bit alpha channel depending on XP style settings in the OS)
		///</summary>
		public Image ImageSmall
		{
			get
			{
				return imageSmall;
			}
			set
			{
				imageSmall = value;
				if (smallPaint == null && imageSmall != null)
				{
					smallPaint = new PaintXP();
					smallPaint.SetImage(imageSmall, 16, 16);
				}
				// Clearing the small image also drops the DrawImageCache paint flag, so items stop
				// being drawn with it.
				if (imageSmall == null)
					categoryPaint.paintFlags &= ~CategoryPaint.PaintFlags.DrawImageCache;
			}
		}

		///<summary>
		///Gets or sets the font use for the category items labels. Please set the font to fit the size of the CategoryBar.
		///</summary>
		public Font Font
		{
			get
			{
				// Resolution order: the explicitly set font, then the owning bar's font when
				// attached, else the shared Arial 8 default.
				if (font != null)
					return font;
				if (categoryBar == null)
				{
					if (DefaultFont == null)
						DefaultFont = new Font("Arial", 8);
					return DefaultFont;
				}

				return CategoryBar.Font;
			}
			set
			{
				font = value;
			}
		}

		private Font font;
		internal CategoryPaint categoryPaint;

		///<summary>
		///Gets the Category collection with all the Categories.
		///</summary>
		public CategoryItems Items
		{
			get
			{
				return items;
			}

		}
		CategoryItems items;

		///<summary>
		///Gets or sets the Mode of the CategoryBar.
		///</summary>
		public CategoryListMode Mode
		{
			get
			{
				return categoryPaint.mode;
			}
			set
			{
				categoryPaint.Mode = value;
			}
		}

		///<summary>
		///Gets or sets the gap between two icons, in number of pixels.
		///</summary>
		public int InterIconGap
		{
			get
			{
				return categoryPaint.interGap;
			}
			set
			{
				categoryPaint.interGap = value;
				// Recomputes metrics, items and scroll bar because the gap changes row positions;
				// the list is invalidated only when attached to a bar.
				this.UpdateLayout(true, categoryBar != null, true);
			}
		}

		IUIPaint smallPaint;
		IUIPaint bigPaint;

		///<summary>
		///Gets or sets the back color of the category list. Set it to ColorEmpty to let it be set from the ambient properties.
		///</summary>
		public Color BackColor
		{
			get
			{
				// An empty color means inherit from the bar, so reading it while detached needs
				// categoryBar to be set.
				if (categoryPaint.colorBack.IsEmpty)
					return categoryBar.InsideColor;
				return categoryPaint.colorBack;
			}
			set
			{
				categoryPaint.colorBack = value;
			}
		}

		///<summary>
		///Gets or sets whether the CategoryBar should show the selected category with a hilite rectangle.
		///</summary>
		public bool ShowSelected
		{
			get
			{
				return (categoryPaint.stateFlags & Internal.CategoryPaint.Flags.ShowSelected) != 0;

			}
			set
			{
				if (value)
					categoryPaint.stateFlags |= Internal.CategoryPaint.Flags.ShowSelected;
				else
					categoryPaint.stateFlags &= ~ Internal.CategoryPaint.Flags.ShowSelected;
			}
		}

		///<summary>
		///Gets or sets an indication whether to show the whole item row as a link instead of just the item text.
		///</summary>
		public bool ShowFullRow
		{
			get
			{
				return (categoryPaint.stateFlags & Internal.CategoryPaint.Flags.FullRow) != 0;
			}
			set
			{
				if (value)
					categoryPaint.stateFlags |= Internal.CategoryPaint.Flags.FullRow;
				else
					categoryPaint.stateFlags &= ~ Internal.CategoryPaint.Flags.FullRow;
			}
		}

		///<summary>
		///Gets or sets an indication whether moving the mouse over the category items should show the item in a hotlink font.
		///</summary>
		public bool ShowTextLink
		{
			get
			{
				return (categoryPaint.stateFlags & Internal.CategoryPaint.Flags.LinkText) != 0;
			}
			set
			{
				if (value)
					categoryPaint.stateFlags |= Internal.CategoryPaint.Flags.LinkText;
				else
					categoryPaint.stateFlags &= ~Internal.CategoryPaint.Flags.LinkText;
			}
		}

		internal int selectedIndex;

		///<summary>
		///Gets or sets the Category index for the currently selected category, or -1 if none are selected.
		///</summary>
		public int SelectedIndex
		{
			get
			{
				return selectedIndex;
			}
			set
			{
				// Values at or beyond the item count are ignored; -1 is passed on to SelectItem,
				// which clears the selection.
				if (value >= items.Count)
					return;
				this.SelectItem(value);
			}
		}

		/// <summary>
		/// Gets an ICategoryBar object that houses the CategoryList.
		/// </summary>
		[Browsable(false)]
		public ICategoryBar CategoryBar
		{
			get
			{
				return categoryBar;
			}
		}
		internal ICategoryBar categoryBar;
		private Category container;

		///<summary>
		///Gets the container object for this CategoryList.
		///</summary>
		public Category Category
		{
			get
			{
				return container;
			}

		}

		///<summary>
		///Gets or sets the index of the first visible row.
		///</summary>
		public int ScrollPosition
		{
			get
			{
				return scrollPosition;
			}
			set
			{
				// Pushes the value to the embedded scroll bar too; it is not clamped against
				// scrollMax here.
				scrollPosition = value;
				scrollBar.Position = scrollPosition;
			}
		}

		/// <summary>
		/// Creates a CategoryList with the specified container object.
		/// </summary>
		/// <param name="category">The category that is associated with this CategoryList.</param>
		public CategoryList(Category category) : this()
		{
			container = category;
		}

		///<summary>
		///Creates a new instance.
		///</summary>
		public CategoryList()
		{
			// Every index starts at -1, meaning no item; the paint state starts in IconView mode
			// with a blue link color.
			items = new CategoryItems(this);
			categoryPaint = new CategoryPaint(this, CategoryListMode.IconView);
			categoryPaint.colorLink = Color.Blue;
			selectedIndex = -1;
			pressedIndex = -1;
			hoverIndex = -1;
			scrollBar = new EmbeddedScrollBar(this);
		}

		static CategoryList()
		{
			// Loads the Check.bmp manifest resource found through the type's namespace; white
			// pixels become transparent.
			CheckBitmap = new Bitmap(typeof (CategoryList), "Check.bmp");
			CheckBitmap.MakeTransparent(Color.White);
		}

		private EmbeddedScrollBar scrollBar;
		int scrollPosition;
		int scrollMax;
		/// <summary>
		/// scrollMax is the largest allowed first-row index; scrollRatio is visible height over
		/// total content height.
		/// </summary>
		double scrollRatio;

		void ICategory.Activate(ICategoryBar bar, CategoryStates states, bool activate)
		{
			// A newly added list marks the paint state dirty so its layout is rebuilt.
			if ((states & CategoryStates.Added) != 0)
				categoryPaint.stateFlags |= CategoryPaint.Flags.Dirty;
			categoryBar = bar;
		}

		private void PaintItems(IGraphicsEx graphics, Rectangle rect)
		{
			// Rows start interGap pixels below the top, and each item's Paint returns the height
			// used to advance. Drawing starts at scrollPosition and stops after the first row that
			// passes rect.Bottom, so a partly visible last row is still drawn. Example: top 0, gap
			// 2, rows 20 high, bottom 50: rows at 2, 22 and 42 are drawn, then Y is 62 and the
			// loop ends.
			Point location = new Point (rect.Left, rect.Top + categoryPaint.interGap);
			int count = items.Count;
			categoryPaint.BeginPaint(graphics, this, ClipBounds);
			for (int index = scrollPosition; index < count; index++)
			{
				location.Y += items[index].Paint(graphics, location, index, false, categoryPaint, colors, categoryPaint.paintFlags);
				if (location.Y > rect.Bottom)
					break;
			}
			categoryPaint.EndPaint(graphics);
		}

		Color darkColor;
		Color insideColor;

		void ICategory.Paint(IGraphicsEx graphics, Rectangle rect, ColorButton buttonColors)
		{
			// Metrics must be current before painting, because items are placed from the cached
			// heights.
			if (categoryPaint.NeedsRecalc)
				this.UpdateLayout(true, false, true);
			insideColor = buttonColors.Inside;
			// A button scheme without an inside color falls back to the bar's back color; the
			// scroll bar is painted with it.
			if (insideColor.IsEmpty)
				insideColor = categoryBar.BackColor;
			darkColor = buttonColors.Dark;
			colors = buttonColors;
			// The scroll bar is drawn first; PaintItems hands ClipBounds, which excludes the
			// scroll bar strip, to BeginPaint.
			this.PaintScrollBar(graphics, ref rect);
			this.PaintItems(graphics, rect);
		}

		void ICategory.UpdateSize()
		{
			if (categoryPaint.NeedsRecalc)
				this.UpdateLayout(true, false, true);
		}

		Rectangle ICategory.Bounds
		{
			get
			{
				return categoryPaint.bounds;
			}
			set
			{
				categoryPaint.bounds = value;
				// Horizontal centering depends on the width, so a bounds change with either
				// centering flag marks the layout dirty.
				if ((categoryPaint.stateFlags & (Internal.CategoryPaint.Flags.TextCenterX | Internal.CategoryPaint.Flags.ImgCenterX)) != 0)
						categoryPaint.stateFlags |= Internal.CategoryPaint.Flags.Dirty;
				// The order matters: metrics set the item height, items recalculate from it, the
				// scroll bar uses the item height, and the clip bounds are cached only after the
				// scroll bar state is known.
				RecalculateMetrics(true);
				this.RecalculateItems(true);
				this.UpdateScrollBarVisibility();
				categoryPaint.paintBounds = ClipBounds;
			}
		}

		private Rectangle ClipBounds
		{
			get
			{
				// When the bar is active, the side it covers is trimmed. Example: Left 0, Width
				// 100, bar Box.Left 92 gives Width 100 - (100 - 92 + 1) = 91.
				if (!scrollBar.IsActive)
					return categoryPaint.bounds;
				Rectangle rect = categoryPaint.bounds;
				if (scrollBar.Horizontal)
					rect.Height -= rect.Bottom - scrollBar.Box.Top + 1;
				else
					rect.Width -= rect.Right - scrollBar.Box.Left + 1;
				return rect;
			}
		}

		Size ICategory.CalcMinSize(IGraphicsEx graphics)
		{
			// Only the width is measured, as the widest item's minimum width; the height stays 0.
			Size size = new Size (0, 0);
			Font itemFont = Font;
			foreach (ICategoryObject item in items)
			{
				size.Width = Math.Max(size.Width, item.CalcMinSize(graphics, itemFont, item.Text).Width);
			}
			return size;
		}

		ICategoryBarPainter ICategory.Painter
		{
			get
			{
				return categoryPaint.painter;
			}
			set
			{
				categoryPaint.painter = value;
			}
		}


		CategoryFlags ICategory.Flags
		{
			get
			{
				return CategoryFlags.PaintIcon;
			}
		}

		System.Collections.IEnumerator IEnumerable.GetEnumerator()
		{
			return ((IEnumerable) items).GetEnumerator();
		}

		private Category category;
		/// <summary>
		/// This setter stores the category used for mouse capture and graphics creation; the public
		/// Category property returns the constructor's container instead.
		/// </summary>
		Category ICategory.Category
		{
			get
			{
				return category;
			}
			set
			{
				category = value;
			}
		}

		/// <summary>
		/// Updates the CategoryList's color based on the given IAmbientDisplay.
		/// </summary>
		/// <param name="display">IAmbientDisplay object which holds the ambient color properties of the control.</param>
		void IAmbientNotification.UpdateColors(IAmbientDisplay display)
		{
			if (display != null)
				categoryPaint.ColorCheck = display.GetElementColor(ElementColor.BarCheck);
		}

		bool IDockableBarMouse.OnMouseMove(MouseEventArgs e)
		{
			// The scroll bar gets the move first; when it consumes it, hover is left unchanged.
			if (scrollBar.OnMouseMove(e.X, e.Y))
				return true;

			int itemY;
			CategoryItem.Click click;
			int index = this.HitTestItem(e.X, e.Y, items, scrollPosition, categoryPaint, out itemY, out click);
			// Only text, icon or check hits count as hover targets; plus and children areas are
			// treated as no item.
			if (click != CategoryItem.Click.Text && click != CategoryItem.Click.Icon && click != CategoryItem.Click.Check)
				index = -1;

			if ((categoryPaint.stateFlags & Internal.CategoryPaint.Flags.MouseCursor) != 0)
			{
				// While an item is pressed, the hand cursor shows only over that item and the No
				// cursor everywhere else.
				if (pressedIndex != -1)
					categoryBar.Cursor = (index == pressedIndex) ? Cursors.Hand : Cursors.No;
				else
					categoryBar.Cursor = (index == -1) ? Cursors.Arrow : Cursors.Hand;
			}

			this.UpdateHover(index, itemY);
			return false;
		}

		internal int itemHeight;
		int pressedIndex;
		int hoverIndex;
		int hoverY;
		bool checkClick;
		ColorButton colors;

		bool IDockableBarMouse.OnMouseDown(MouseEventArgs e)
		{
			// A press on the scroll bar captures the mouse so dragging keeps working outside the
			// list.
			if (scrollBar.OnMouseDown(e.X, e.Y))
			{
				categoryBar.CaptureChild(true, category);
				return true;
			}

			int x = e.X;
			int y = e.Y;
			int itemY;
			CategoryItem.Click click;
			int index = this.HitTestItem(x, y, items, scrollPosition, categoryPaint, out itemY, out click);
			// Presses outside any item do nothing and leave pressedIndex as it was.
			if (index == -1)
				return false;

			if (e.Button == MouseButtons.Left)
			{
				CategoryItem item = items[index];
				checkClick = false;
				switch (click)
				{
					// Expand and child clicks are handled immediately by the item, with no press
					// tracking or capture.
					case CategoryItem.Click.Plus:
					case CategoryItem.Click.Children:
						item.HandleClick(new Point (x, y), itemY, click, categoryPaint);
						return false;
					case CategoryItem.Click.Check:
						checkClick = true;
						break;
					case CategoryItem.Click.Icon:
					case CategoryItem.Click.Text:
						// On a checkbox item, an icon click always toggles the check, and a text
						// click toggles it only when selection highlighting is off.
						if ((click == CategoryItem.Click.Icon || (categoryPaint.stateFlags & Internal.CategoryPaint.Flags.ShowSelected) == 0)
							&& (item.stateFlags & CategoryItem.Flags.CheckBox) != 0)
							checkClick = true;
						break;
				}
				pressedIndex = index;
				categoryBar.CaptureChild(true, category);
				return false;
			}

			// A right press records the item so the release can raise a context menu event.
			if (e.Button == MouseButtons.Right)
			{
				pressedIndex = index;
				categoryBar.CaptureChild(true, category);
			}
			return false;
		}

		bool IDockableBarMouse.OnMouseUp(MouseEventArgs e)
		{
			// Ending a scroll drag releases the capture and repaints the whole list.
			if (scrollBar.OnMouseUp())
			{
				categoryBar.CaptureChild(false, category);
				categoryBar.InvalidateRect(categoryPaint.bounds);
				return false;
			}

			if (pressedIndex != -1)
				categoryBar.CaptureChild(false, category);

			// The release must hit the same item as the press; dragging off the item cancels the
			// click.
			int index = this.HitTest(e.X, e.Y);
			if (index != -1 && index == pressedIndex)
			{
				CategoryItem item = items[index];
				bool sendClick = true;
				bool repaint;
				CategoryEvent clickEvent;
				if (e.Button == MouseButtons.Left)
				{
					// A check toggle sends Check instead of SelectionChanged; the item is still
					// selected when ShowSelected is on.
					if (checkClick)
					{
						item.Checked = !item.Checked;
						categoryBar.SendClick(categoryBar.SelectedCategory, item, CategoryEvent.Check, e.X, e.Y);
						sendClick = false;
					}
					clickEvent = CategoryEvent.SelectionChanged;
					if ((categoryPaint.stateFlags & Internal.CategoryPaint.Flags.ShowSelected) != 0)
						this.SelectItem(index);
					repaint = true;
				}
				else
				{
					// Releases of any other button send ContextMenu and skip the repaint.
					clickEvent = CategoryEvent.ContextMenu;
					repaint = false;
				}

				if (sendClick)
					categoryBar.SendClick(categoryBar.SelectedCategory, item, clickEvent, e.X, e.Y);
				if (repaint)
					this.InvalidateItem(item, false, true, index);
			}

			// Both indexes are reset on every release, whether or not a click was raised.
			pressedIndex = -1;
			hoverIndex = -1;
			return false;
		}

		void IDockableBarMouse.OnMouseEnter()
		{
		}

		void IDockableBarMouse.OnMouseLeave()
		{
			this.UpdateHover(-1, -1);
		}

		void IDockableBarMouse.OnCancel()
		{
			// Acts only when a scroll drag is in progress and the scroll bar accepts the cancel.
			if (scrollBar.IsTracking() && scrollBar.CancelTrack())
			{
				categoryBar.CaptureChild(false, category);
				categoryBar.InvalidateRect(categoryPaint.bounds);
			}
		}

		void IDockableBarMouse.OnMouseHover()
		{
		}

		void IScrollBarContainer.UpdateScrollPosition(EmbeddedScrollBar bar)
		{
			// A scroll bar drag sets the new first row; the whole list is repainted from it.
			scrollPosition = bar.Position;
			categoryBar.InvalidateRect(categoryPaint.bounds);
		}

		private void InvalidateItem(CategoryItem item, bool toBottom, bool update, int index)
		{
			// A null item invalidates the full bounds; toBottom covers from the item's top down to
			// the bottom, otherwise only the item's height plus one pixel.
			Rectangle rect = categoryPaint.bounds;
			if (item != null)
			{
				rect.Y = item.locationY;
				if (toBottom)
					rect.Height -= rect.Y - categoryPaint.bounds.Top;
				else
					rect.Height = item.GetHeight(categoryPaint, index, true) + 1;
			}
			categoryBar.InvalidateRect(rect);
			if (update)
				categoryBar.Update();
		}

		private bool SelectItem(int index)
		{
			// Reselecting the same index returns true without repainting; a non-selectable target
			// returns false and keeps the old selection. Only the previously selected item is
			// invalidated here; the mouse-up path repaints the new one.
			if (selectedIndex == index)
				return true;

			CategoryItem item;
			if (index != -1)
			{
				item = items[index];
				if ((item.stateFlags & CategoryItem.Flags.Selectable) == 0)
					return false;
				item.stateFlags |= CategoryItem.Flags.Selected;
			}

			if (selectedIndex != -1)
			{
				item = items[selectedIndex];
				item.stateFlags &= ~CategoryItem.Flags.Selected;
				if (categoryBar != null)
					this.InvalidateItem(item, false, true, selectedIndex);
			}

			selectedIndex = index;
			return true;
		}

		private void UpdateHover(int index, int itemY)
		{
			// Redraws only when the hovered item changes: the old item is repainted with
			// HiliteOff, then the new one with HiliteOn. Icons are left out of the flags, and
			// MouseText adds a text erase and redraw.
			if (index == hoverIndex)
				return;

			IGraphicsEx graphics = categoryBar.CreateGraphicsExt(category);
			CategoryPaint.PaintFlags flags = categoryPaint.paintFlags & ~CategoryPaint.PaintFlags.DrawIcon;
			if ((categoryPaint.stateFlags & Internal.CategoryPaint.Flags.MouseText) != 0)
				flags |= CategoryPaint.PaintFlags.Text | CategoryPaint.PaintFlags.EraseText;

			categoryPaint.BeginPaint(graphics, this, ClipBounds);
			if (hoverIndex != -1)
			{
				flags |= CategoryPaint.PaintFlags.HiliteOff;
				this.PaintItem(graphics, hoverIndex, hoverY, false, flags);
				flags &= ~CategoryPaint.PaintFlags.HiliteOff;
			}
			if (index != -1)
			{
				flags |= CategoryPaint.PaintFlags.HiliteOn;
				this.PaintItem(graphics, index, itemY, true, flags);
			}
			categoryPaint.EndPaint(graphics);
			// The temporary graphics from CreateGraphicsExt is disposed here once both repaints
			// are done.
			graphics.Dispose();
			hoverIndex = index;
			hoverY = itemY;
		}

		private int HitTest(int x, int y)
		{
			int itemY;
			CategoryItem.Click click;
			return this.HitTestItem(x, y, items, scrollPosition, categoryPaint, out itemY, out click);
		}

		internal int HitTestItem(int x, int y, CategoryItems list, int firstIndex, CategoryPaint paint, out int itemY, out CategoryItem.Click click)
		{
			int count = list.Count;
			itemY = -1;
			click = CategoryItem.Click.None;
			// An empty list or a zero item height, before any metrics are computed, hits nothing.
			if (count == 0 || paint.itemHeight == 0)
				return -1;

			Rectangle rect = paint.bounds;
			int top = rect.Top + paint.interGap;
			int left = rect.Left;
			Point point = new Point (x, y);

			// Variable-height rows are scanned one by one from firstIndex; the strict comparisons
			// mean a y exactly on a row boundary hits nothing.
			if ((paint.stateFlags & Internal.CategoryPaint.Flags.MultiHeight) != 0)
			{
				int itemTop = top;
				for (int i = firstIndex; i < count; i++)
				{
					CategoryItem item = list[i];
					int itemBottom = itemTop + item.GetHeight(paint, i, false);
					if (y > itemTop && y < itemBottom)
					{
						itemY = itemTop;
						click = item.DetectMouse(point, new Point (left, itemTop), paint);
						if (click == CategoryItem.Click.None)
							return -1;
						return i;
					}
					itemTop = itemBottom;
				}
				return -1;
			}

			// Fixed-height rows are found by division. Example: Top 10, gap 2 gives top 12; with
			// height 20, firstIndex 3 and y 55, (55 - 12) / 20 = 2, so index 5 and itemY 12 + 40 =
			// 52.
			int index = firstIndex + (y - top) / paint.itemHeight;
			if (index >= count || index < 0)
				return -1;

			itemY = top + (index - firstIndex) * paint.itemHeight;
			click = list[index].DetectMouse(point, new Point (left, itemY), paint);
			if (click == CategoryItem.Click.None)
				return -1;
			return index;
		}

		internal IUIPaint GetPaint(bool small)
		{
			// The list's own image painter wins; otherwise the bar's shared one is used, and the
			// result can be null while detached with no image set.
			IUIPaint paint = small ? smallPaint : bigPaint;
			if (paint == null && categoryBar != null)
				paint = small ? categoryBar.UIPaintSmall : categoryBar.UIPaintBig;
			return paint;
		}

		internal void UpdateScrollBarVisibility()
		{
			// Multi-height lists never show the scroll bar, because UpdateScrollBar counts content
			// as items times one uniform row height.
			if ((categoryPaint.stateFlags & Internal.CategoryPaint.Flags.MultiHeight) != 0)
			{
				scrollBar.Visible = false;
				return;
			}
			scrollBar.Visible = true;
			Rectangle rect = categoryPaint.bounds;
			// The painter may shrink the rectangle reserved for scrolling.
			if (categoryPaint.painter != null)
				rect = categoryPaint.painter.AdjustRect(PainterRect.Scroll, rect);
			UpdateScrollBar(ref rect);
		}

		internal void UpdateLayout(bool recalc, bool invalidate, bool force)
		{
			if (recalc)
			{
				RecalculateMetrics(force);
				this.RecalculateItems(force);
			}
			// RecalcMultiHeight runs even without recalc, before UpdateScrollBarVisibility reads
			// the MultiHeight flag it maintains.
			categoryPaint.RecalcMultiHeight(items);
			this.UpdateScrollBarVisibility();
			if (invalidate)
				this.InvalidateItem(null, true, true, 0);
		}

		internal void RecalculateMetrics(bool force)
		{
			// The ImgSmall flag picks the 16x16 or 32x32 painter; the resulting row height is
			// mirrored into itemHeight.
			IUIPaint paint = this.GetPaint(!((categoryPaint.stateFlags & Internal.CategoryPaint.Flags.ImgSmall) == 0));
			categoryPaint.Recalculate(paint, Font, force);
			itemHeight = categoryPaint.itemHeight;
		}

		private void RecalculateItems(bool force)
		{
			foreach (CategoryItem item in items)
			{
				item.Recalculate(categoryPaint, force);
			}
		}

		private void PaintItem(IGraphicsEx graphics, int index, int itemY, bool hilite, CategoryPaint.PaintFlags flags)
		{
			ColorButton buttonColors = categoryBar.Colors;
			items[index].Paint(graphics, new Point (categoryPaint.bounds.Left, itemY), index, hilite, categoryPaint, buttonColors, flags);
		}

		private int UpdateScrollBar(ref Rectangle rect)
		{
			// Example: 10 items of 20 pixels give 200; with a rect height of 90, scrollMax =
			// ceil(110 / 20) = 6, the ratio is 0.45, and the position is clamped to at most 6.
			// Returns 8, the bar width, when scrolling is needed.
			int totalHeight = items.Count * categoryPaint.itemHeight;
			if (totalHeight > rect.Height)
			{
				scrollMax = (int) Math.Ceiling((double) (totalHeight - rect.Height) / categoryPaint.itemHeight);
				scrollPosition = Math.Min(scrollPosition, scrollMax);
				scrollRatio = (double) rect.Height / (double) totalHeight;
				scrollBar.Initialize(rect.Height, scrollRatio, scrollMax, EmbeddedScrollBar.Flags.Embedded | EmbeddedScrollBar.Flags.InitPos);
				return 8;
			}
			// When the content fits, scrolling is reset to the first row.
			scrollPosition = scrollMax = 0;
			return 0;
		}

		private void PaintScrollBar(IGraphicsEx graphics, ref Rectangle rect)
		{
			// The bar is an 8-pixel strip at the right edge, one pixel taller than rect, and is
			// painted only when there is something to scroll.
			Rectangle barRect = new Rectangle (rect.Right - 8 + 1, rect.Top, 8, rect.Height + 1);
			if (scrollMax > 0)
				scrollBar.Paint(graphics, insideColor, darkColor, ref barRect);
		}
	}
}
