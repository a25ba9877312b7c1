/*
 * Represents one node of a category bar's item tree. It holds the item's text, picture index, user
 * tag and a set of state bits, plus links to its owning list and parent item. Paint draws an
 * optional full-row highlight, then the text, icon and checkbox, using rectangles from
 * CategoryPaint, and records the Y it was drawn at. DetectMouse tests the same rectangles, so
 * clicks line up with what was drawn. The text width is measured when first painted and cleared
 * when Text changes. The IUIObject members reach the owning list and bar, so they need
 * categoryList set, as the internal constructor and CategoryItems.Add do.
 */
using System;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;
using System.Drawing;

namespace DravoTec.WinForms.CategBar
{
	public class CategoryItem: ICategoryObject, IUIObject
	{
		#region Flags for more comfort and the click enumeration type

		/// <summary>
		/// Hit-test results passed from DetectMouse to HandleClick; this class's DetectMouse
		/// produces only None, Icon, Check or Text.
		/// </summary>
		public enum Click {
			None,
			Icon,
			Text,
			Plus,
			Children,
			Check,			
		}

		/// <summary>
		/// Bit values that combine in stateFlags. In Paint, Selected becomes CommandStates.Checked
		/// and Selector becomes CommandStates.Selectable, and OwnerDraw hands the icon area to the
		/// bar's SendPaint.
		/// </summary>
		[Flags]
		public enum Flags {
			Open	    = 0x01,
			Checked	    = 0x02,
			CheckBox    = 0x04,
			Selected	= 0x08,
			Selectable  = 0x10,
			Selector	= 0x20,
			OwnerDraw	= 0x40
		};

		#endregion


		#region CategoryItem Members
		/// <summary>
		/// Holds -1 when there is no picture; CalcMinSize and Paint then leave out the image.
		/// </summary>
		internal int pictureIndex;
		internal string textValue;
		internal Object tagValue;
		internal CategoryItem parentItem;
		internal CategoryList categoryList;
		/// <summary>
		/// Cached measured width of textValue; 0 means not yet measured, so Paint measures it
		/// again.
		/// </summary>
		internal int textWidth;
		internal Flags stateFlags;
		/// <summary>
		/// Y of the last Paint call; read back through Location.
		/// </summary>
		internal int locationY;

		// ================================

		public CategoryItem()
		{
			// New items start selectable and with all other state bits clear, and with no
			// picture (-1).
			stateFlags = Flags.Selectable;
			pictureIndex = -1;
		}


		internal	CategoryItem(CategoryList list, CategoryItem parent) : this()
		{
			categoryList = list;
			parentItem = parent;
		}


		// ================================
		/*
			Use Text to set and access the item's text.
		*/
		public string Text {
			get { return(textValue); }
			set
			{
				textValue = value;
				// Clearing the cache makes the next Paint measure the new text.
				textWidth = 0;
			}
		}


		// ================================
		/*
			Use Picture to set and access the item's Picture index.
		*/
		public int Picture {
			get { return(pictureIndex); }
			set { pictureIndex = value; }
		}


		// ================================
		/*
			Use Tag to set and access the item's user data.
		*/
		public Object Tag {
			get { return(tagValue); }
			set { tagValue = value; }
		}


		// ================================
		/*
			Use Checked to set and access the item's checked state.
		*/
		public bool Checked {
			get { return((stateFlags & Flags.Checked) != 0); }
			set
			{
				// Each boolean property sets or clears its own bit and leaves the other state bits
				// unchanged.
				if (value) stateFlags |= Flags.Checked;
				else stateFlags &= ~Flags.Checked;
			}
		}


		// ================================
		/*
			Items with this attribute set True will be displayed
			with a CheckBox. Overrides the the same attribute in
			the owning Category.
		*/
		public bool CheckBox {
			get { return((stateFlags & Flags.CheckBox) != 0); }
			set
			{
				if (value) stateFlags |= Flags.CheckBox;
				else stateFlags &= ~Flags.CheckBox;
			}
		}


		// ================================
		/*
			This item's parent in the tree structure
			(top level items have ItemParent == null).
		*/
		public ICategoryObject Parent {
			// Gives the parent item, or null for a top-level item.
			get { return parentItem; }
		}


		// ================================
		/*
			Owner of this item.
		*/
		public CategoryList List {
			get { return categoryList; }
		}


		// ================================
		/*
			Items with this attribute set True will be seletable.
		*/
		public bool Selectable {
			get { return((stateFlags & Flags.Selectable) != 0); }
			set
			{
				if (value) stateFlags |= Flags.Selectable;
				else stateFlags &= ~Flags.Selectable;
			}
		}
		#endregion


		#region Interfaces Implementation
		Size ICategoryObject.CalcMinSize(IGraphicsEx gx, Font font, string text)
		{
			// Forwards to the virtual method, so overrides in derived classes are used through the
			// interface too.
			return(CalcMinSize(gx, font, text));
		}
		#endregion


		#region Protected member helper
		protected Flags	StateFlags {
			get { return stateFlags; }
			set { stateFlags = value; }
		}


		protected Point	Location {
			// Only the vertical position is tracked; X is always 0.
			get { return new Point(0, locationY); }
		}
		#endregion


		#region Overridable Helper

		/// <summary>
		/// Empty hook; derived items override it to react to the Click value found by DetectMouse.
		/// </summary>
		protected internal virtual void HandleClick(Point point, int itemLocation, Click click, CategoryPaint paint) {
		}


		protected internal virtual void Recalculate(CategoryPaint paint, bool force)
		{
        }


		protected internal virtual Click DetectMouse(Point point, Point itemPosition, CategoryPaint paint)
		{
			Rectangle	l_rect;
			int			l_right;

			// The icon is tested only when the paint object has a non-empty image size.
			if (!paint.imageSize.IsEmpty)
			{
				l_rect = paint.GetIconRect(itemPosition, this);
				// Extends the icon's hit area one pixel downward.
				l_rect.Height += 1;

				if (l_rect.Contains(point)) return(Click.Icon);

				l_right = l_rect.Right;
			}
			else
			{
				// -1 marks that there is no earlier rectangle to join to.
				l_right = -1;
			}

			if ((this.stateFlags & Flags.CheckBox) != 0)
			{
				l_rect = paint.GetCheckRect(itemPosition, this);

				if (l_right != -1)
				{
					int		l_diff;

					// Moves the left edge of this rectangle to the right edge of the previous one,
					// so the gap between them also counts as a hit. For example, with an icon
					// right edge of 20 and a check X of 24, diff is 4, X becomes 20 and the width
					// grows by 4.
					l_diff = l_rect.X - l_right;

					l_rect.X -= l_diff;
					l_rect.Width += l_diff;
				}

				if (l_rect.Contains(point)) return(Click.Check);

				l_right = l_rect.Right;
			}
			else
			{
				// Without a checkbox, the text rectangle is not joined to the icon, even when an
				// icon exists.
				l_right = -1;
			}

			l_rect = paint.GetTextRect(itemPosition, this);

			if (l_right != -1)
			{
				int		l_diff;

				l_diff = l_rect.X - l_right;

				l_rect.X -= l_diff;
				l_rect.Width += l_diff;
			}

			if (l_rect.Contains(point)) return(Click.Text);

			return(Click.None);
		}


		protected virtual Size CalcMinSize(IGraphicsEx gx, Font font, string text)
		{
			// The width is the truncated text width plus 13 for a checkbox and 20 for a picture.
			// For example, text measuring 50.7 with both parts gives 50 + 13 + 20 = 83.
			SizeF	l_size = gx.MeasureString(text, font);
			Size	l_local = l_size.ToSize();

			if ((this.stateFlags & Flags.CheckBox) != 0) l_local.Width += 13;
			// -1 means no picture, as for a fresh item.
			if (this.pictureIndex != -1) l_local.Width += 20;

			return(l_local);
		}


		protected internal virtual int GetHeight(CategoryPaint paint, int nItem, bool bForce)
		{
			// In the base class every item has the same height.
			return(paint.itemHeight);
		}


		// ================================
		// Draw this item.
		// --------------------------------
		// gx			IGraphicsEx.
		// pt			position in device context.
		// nItem		item index.
		// link			link text mode.
		// catPaint		CategoryPaint object.
		// clrButton	ColorButton (not used, obsolete).
		// paintFlags	Additional parameters for drawing.
		// --------------------------------
		// returns the item height.
		// ================================
		protected internal virtual int Paint(IGraphicsEx gx, Point pt, int nItem, bool link, CategoryPaint catPaint, ColorButton clrButton, CategoryPaint.PaintFlags paintFlags)
		{
			HiliteFlags		l_highlight;
			CommandStates	l_states;
			Rectangle		l_rect;
			Brush			l_brush;

			this.locationY = pt.Y;

			// Measures only when the cache is 0, so text that measures 0 wide is measured again on
			// every paint.
			if (this.textWidth == 0)
			{
				SizeF	l_size = gx.MeasureString(this.textValue, catPaint.font);
				Size	l_size2 = l_size.ToSize();

				this.textWidth = l_size2.Width;
			}

			l_highlight = 0;

			// If both flags are set, HiliteOn wins.
			if ((paintFlags & CategoryPaint.PaintFlags.HiliteOn) != 0)
			{
				l_highlight |= HiliteFlags.HiliteOn;
			}
			else if ((paintFlags & CategoryPaint.PaintFlags.HiliteOff) != 0)
			{
				l_highlight |= HiliteFlags.HiliteOff;
			}

			l_states = 0;

			if ((this.stateFlags & Flags.Selected) != 0)
			{
				l_states |= CommandStates.Checked;
			}

			if ((this.stateFlags & Flags.Selector) != 0)
			{
				l_states |= CommandStates.Selectable;
			}

			// In full-row mode, a highlight or selection is drawn across the paint bounds, inset 2
			// pixels on each side. Afterwards the highlight and Checked state are cleared so the
			// icon is not highlighted a second time, and text drawing is forced so the text
			// appears over the new background.
			if ((l_highlight != 0 || (l_states & CommandStates.Checked) != 0)
				&& (catPaint.stateFlags & CategoryPaint.Flags.FullRow) != 0)
			{
				l_rect = catPaint.paintBounds;
				l_rect.Y = pt.Y;
				l_rect.Height = catPaint.itemHeight - catPaint.interGap - 1;
				l_rect.X += 2;
				l_rect.Width -= 4;

				catPaint.interfacePainter.PaintImage(gx, -1, l_highlight, l_states, ref l_rect, ref catPaint.commandPaint);

				l_highlight = 0;
				l_states &= ~CommandStates.Checked;
				paintFlags |= CategoryPaint.PaintFlags.Text;
			}

			l_rect = catPaint.GetTextRect(pt, this);

			if ((paintFlags & CategoryPaint.PaintFlags.Text) != 0)
			{
				bool	l_ownBrush;

				if ((paintFlags & CategoryPaint.PaintFlags.EraseText) != 0)
				{
					gx.FillRectangle(catPaint.backBrush, l_rect);
				}

				// A link brush is created for this call and disposed after drawing; the shared
				// textBrush is not disposed.
				l_ownBrush = link && (catPaint.stateFlags & CategoryPaint.Flags.LinkText) != 0;

				if (l_ownBrush)		// Let link look like a link
				{
					l_brush = new SolidBrush(catPaint.colorLink);
				}
				else
				{
					l_brush = catPaint.textBrush;
				}

				gx.DrawString(this.textValue, catPaint.font, l_brush, l_rect.X, l_rect.Y, CategoryPaint.stringFormat);

				if (l_ownBrush)
				{
					l_brush.Dispose();
				}
			}

			// Icons are drawn only when an interface painter exists.
			if ((paintFlags & CategoryPaint.PaintFlags.Icon) != 0 && catPaint.interfacePainter != null)
			{
				Rectangle	l_rect2;

				l_rect2 = catPaint.GetIconRect(pt, this);

				if ((this.stateFlags & Flags.OwnerDraw) != 0)
				{
					// For an owner-drawn item, the state background is painted with image -1
					// before the bar draws the content.
					catPaint.interfacePainter.PaintImage(gx, -1, l_highlight, l_states, ref l_rect2, ref catPaint.commandPaint);

					this.categoryList.categoryBar.SendPaint(gx, l_rect2, this, catPaint);
				}
				else if (this.pictureIndex != -1)
				{
					catPaint.interfacePainter.PaintImage(gx, this.pictureIndex, l_highlight, l_states, ref l_rect2, ref catPaint.commandPaint);
				}
			}

			if ((this.stateFlags & Flags.CheckBox) != 0)
			{
				l_rect = catPaint.GetCheckRect(pt, this);

				// CurrentObject is set to this item only around the white fill.
				gx.CurrentObject = this;
				gx.FillRectangle(Brushes.White, l_rect);
				gx.CurrentObject = null;

				gx.DrawRectangle(catPaint.checkPen, l_rect.Left, l_rect.Top, l_rect.Width, l_rect.Height);

				if ((this.stateFlags & Flags.Checked) != 0)
				{
					int		l_x;
					int		l_y;

					// Centres a 7-pixel area in the check box, shifted by 1. For example, a box 13
					// wide at Left 10 gives 10 + 3 + 1 = 14.
					l_x = l_rect.Left + (l_rect.Width - 7) / 2 + 1;
					l_y = l_rect.Top + (l_rect.Height - 7) / 2 + 1;

					gx.DrawImage(CategoryList.CheckBitmap, l_x, l_y);
				}
			}

			// Returns the fixed item height, not a measured one.
			return(catPaint.itemHeight);
		}

		// ================================
		// Recalc this items children.
		// --------------------------------
		// full		full recalc.
		// update	update to screen.
		// ================================

		protected void RecalcList(bool full, bool update, bool force)
		{
			// Passes straight to the owning list's layout update.
			categoryList.UpdateLayout(full, update, force);
		}

		// ================================
		// helper for CategoryItem.DetectMouse and
		// derived implementations.
		// ================================
		protected DetectInfo DetectList(System.Drawing.Point pt, CategoryItems list, int top, CategoryPaint paint)
		{
			DetectInfo	l_info = new DetectInfo();

			// HitTestItem returns the item index and fills LocationIndex and ClickAction through
			// out parameters.
			l_info.DetectedIndex = categoryList.HitTestItem(pt.X, pt.Y, list, top, paint, out l_info.LocationIndex, out l_info.ClickAction);

			return(l_info);
		}

		// ================================
		// Helper for CategoryItem.Paint.
		// ================================

		protected void RecalcPaint(CategoryPaint paint, bool smallImages, bool force)
		{
			// Recalculates the paint object from the list's small or large image settings and the
			// list font.
			paint.Recalculate(categoryList.GetPaint(smallImages), categoryList.Font, force);
		}


		protected CategoryPaint.PaintFlags	ListPaintFlags {
			get { return this.categoryList.categoryPaint.paintFlags; }
			set
			{
				this.categoryList.categoryPaint.paintFlags = value;
				// Changing paint flags forces a full relayout without updating the screen.
				this.categoryList.UpdateLayout(true, false, false);
			}
		}


		protected CategoryPaint.Flags			StatePaintFlags {
			get { return this.categoryList.categoryPaint.stateFlags; }
			// Unlike ListPaintFlags, this setter does no relayout.
			set { this.categoryList.categoryPaint.stateFlags = value; }
		}
		#endregion


		#region IUIObject Member

		int IUIObject.GetCommandMenu() {
			return(-1);
		}


		void IUIObject.OnCommandEvent(Object sender, CommandsEventArgs args, ref bool processed) {
			// Only the command ID -1 toggles the check; any other ID leaves processed unchanged.
			if (args.nID != -1) return;

			Checked = !Checked;

			// The bar is notified after the state has changed, so handlers see the new Checked
			// value.
			this.categoryList.categoryBar.SendClick(this.categoryList.Category, this, CategoryEvent.Check, 0, 0);

			processed = true;
		}


		string IUIObject.GetString(UIString kind) {
			switch (kind) {
			case UIString.UIName: return(textValue);
			// The alias is "I," followed by this item's index in the owning list's Items.
			case UIString.UIAlias: return("I," + this.categoryList.Items.IndexOf(this));
			}

			return(null);
		}
		

		Object IUIObject.GetValue(UIValue kind) {
			switch (kind) {
			// Each request builds a new Link bound to this item and the bar's link host, with
			// PostBack set.
			case UIValue.NotInUI:
				{
					Link	l_link;

					l_link = new Link();

					l_link.Init(this, this.categoryList.categoryBar.LinkHost, true);

					l_link.PostBack = true;

					return(l_link);
				}
			case UIValue.IUIHost: return(this.categoryList.categoryBar.OwnerExtension);
			}
			return(null);
		}


		bool IUIObject.MouseTrack(int X, int Y) {
			// This item does no mouse tracking.
			return(false);
		}
		#endregion
		
		
		#region IHitTestElement Member

		object IHitTestElement.ContextData {
			// Hit testing reports this item as a Category with no context data.
			get { return(null); }
		}


		HitType IHitTestElement.HitType {
			get { return(HitType.Category); }
		}
		#endregion
	}
}
