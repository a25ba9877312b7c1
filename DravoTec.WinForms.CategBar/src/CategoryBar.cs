/*
 * A dockable WinForms bar that stacks category title rows vertically and places the child area of
 * each expanded category under its title. A painter object, chosen through Style, draws frames and
 * titles and supplies metrics. UpdateMetrics turns the font height into a row height and a
 * per-category step. UpdateCatGap then gives each visible category a top offset (index) and child
 * bounds, and PaintClient and HitTest both read those values. Mouse input goes first to an
 * optional listener, then through HitTest either to title rows, where press and release select
 * through SetSelectedIndex, or to the hit category's own mouse handler. Consecutive categories
 * sharing a group id behave as an accordion, with CheckGroups and SetSelectedIndex switching the
 * active member.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Dockable bar that displays a list of collapsible categories.
	/// </summary>
	public class CategoryBar : DockableBar, Internal.ICategoryBar, DravoTec.WinForms.Internal.IPersistable, IDisposable, DravoTec.WinForms.Internal.IDockableBarMouse
	{
		/// <summary>
		/// Owned collection created with a back reference to this bar; index order here is the
		/// top-to-bottom drawing and hit-test order.
		/// </summary>
		private Categories categories;
		/// <summary>
		/// Pixel height of one title row, taken from the painter in UpdateMetrics; it stays zero
		/// until a painter has recalculated.
		/// </summary>
		internal int itemHeight;
		/// <summary>
		/// Vertical step taken by each visible category: itemHeight plus the painter's extra space
		/// plus buttonGapSize.Height, e.g. 20 + 2 + 3 = 25.
		/// </summary>
		private int nCategoryGap;
		/// <summary>
		/// Used as four insets: X and Y are the left and top insets, Width and Height are the right
		/// and bottom insets, not a size.
		/// </summary>
		private Rectangle rcBorderGap;
		/// <summary>
		/// Amount each child rectangle is shrunk on every side in SetCategoryBounds; the
		/// constructor sets it to zero.
		/// </summary>
		private int nBorderBottomGap;
		/// <summary>
		/// Only Height is read, in UpdateMetrics, where it is added to the category step.
		/// </summary>
		internal Size buttonGapSize;
		/// <summary>Index of the currently selected category.</summary>
		internal int activeIndex;
		/// <summary>
		/// Default color set, used for the background and for any category whose own colors field
		/// is null; persisted under "Colors".
		/// </summary>
		private ColorButton colBrush;
		/// <summary>
		/// Item state passed to PaintFrame when PaintClient draws the bar background.
		/// </summary>
		private ItemState catResBrush;
		/// <summary>
		/// State used to frame a released button in PaintButton; a pressed button uses
		/// catResBrushes indexed by its low four bits.
		/// </summary>
		internal ItemState itemStyle;
		internal CategoryBar.StateFlags stateFlags;
		internal int layoutMode;
		// User settings
		// The font to use when drawing category text.
		internal Font baseFont;
		/// <summary>
		/// Starts as the same instance as baseFont, which is why Dispose compares references before
		/// disposing it a second time.
		/// </summary>
		internal Font titleFont;	// The font to use when drawing title text.
		/// <summary>
		/// Shared format for title text: near-aligned, vertically centred, no wrapping.
		/// TextAlignment reads and writes its Alignment.
		/// </summary>
		private StringFormat sfString;
		/// <summary>
		/// Strip of 32x32 cells for bigPaint; Dispose disposes it only when OwnsBigImage is set.
		/// </summary>
		private Image imgBig;
		/// <summary>
		/// Strip of 16x16 cells for smallPaint; Dispose disposes it only when OwnsSmallImage is
		/// set.
		/// </summary>
		private Image imgSmall;
		/// <summary>
		/// Current painter; the Style setter replaces it, and layout, hit rectangles and drawing
		/// all go through it.
		/// </summary>
		private Internal.ICategoryBarPainter categoryBarPainter;
		private CategoryBarStyle style;
		/// <summary>
		/// Held only so that the ICategoryBar.OwnerExtension property can return it.
		/// </summary>
		private DravoTec.WinForms.Internal.IExtensionX ccOwner;
		// Private data
		internal DravoTec.WinForms.Internal.IUIPaint bigPaint;
		/// <summary>
		/// Both paint helpers are created lazily by the UIPaintSmall and UIPaintBig getters.
		/// </summary>
		internal DravoTec.WinForms.Internal.IUIPaint smallPaint;
		/// <summary>
		/// Category whose title row is currently drawn hot-tracked; EndHover repaints it as Normal
		/// and clears it.
		/// </summary>
		private Category catHover;
		/// <summary>
		/// Holds the client origin only while PaintClient runs and is reset to (0,0) before it
		/// returns.
		/// </summary>
		private Point ptOldScr;
		/// <summary>
		/// Gets the first chance at every mouse call; when it returns true the bar does no handling
		/// of its own.
		/// </summary>
		internal DravoTec.WinForms.Internal.IDockableBarMouse mouseListener;
		/// <summary>
		/// catActive and nCaptureIndex cache the last category found by the scan in HitTest and its
		/// collection index, so HitTest can test it before scanning again.
		/// </summary>
		private Category catActive;
		private int nCaptureIndex;
		/// <summary>
		/// Category whose child area holds the pointer; it receives OnMouseEnter on entry and
		/// OnMouseLeave from EndState.
		/// </summary>
		private Category catScroll;
		/// <summary>
		/// Category that took the mouse through CaptureChild; while set, HitTest returns it for
		/// every point with area Right.
		/// </summary>
		private Category catCapture;
		private const CategoryBarStyle defStyle = CategoryBarStyle.WinXP;
		private const StringAlignment defTextAlignment = StringAlignment.Near;
		private const int defCurrent = -1;
		private const string defFontFamily = "Arial";
		private const int defFontSize = 8;
		#region Internals

		/// <summary>
		/// Collection index of the title row pressed in OnMouseDown, or -1 when no row is pressed.
		/// </summary>
		internal int m_nCaptureChild = -1;

		/// <summary>
		/// Sixteen states, one for each value of itemStyle &amp; 15, giving the state PaintButton
		/// uses to draw a pressed button.
		/// </summary>
		private static ItemState[] catResBrushes = new ItemState[]
		{
			ItemState.None,
			ItemState.Focused,
			ItemState.Hot,
			ItemState.Focused,
			ItemState.Hidden,
			ItemState.FocusedHidden,
			ItemState.Hot | ItemState.Hidden,
			ItemState.FocusedHidden,
			ItemState.Disabled,
			ItemState.Focused | ItemState.Disabled,
			ItemState.HotDisabled,
			ItemState.Focused | ItemState.Disabled,
			ItemState.Hidden,
			ItemState.FocusedHidden,
			ItemState.Hot | ItemState.Hidden,
			ItemState.FocusedHidden
		};

		/// <summary>
		/// Bit flags held in stateFlags. In this class Dirty forces a layout pass in PaintClient,
		/// ChildCaptured follows CaptureChild, HotTracking and SelectOnPress enable hover and
		/// pressed painting, and the Owns flags decide whether Dispose frees the images.
		/// </summary>
		[Flags]
		internal enum StateFlags
		{ 	Attached		= 1,
			ChildCaptured	= 2,
			Pressed			= 4,
			HotTracking		= 16,
			OwnsBigImage	= 64,
			OwnsSmallImage	= 128,
			SelectOnPress	= 256,
			Dirty			= 512,
			StandardText	= 32,
		}

		#endregion

		// Default constructor
		public CategoryBar()
			: base( DravoTec.WinForms.Internal.ElementColor.DockSurfaceRaised )
		{
			// Collection, fonts, colors and the format must all exist before Style is assigned
			// below, because the painter setter walks the categories and updates colors.
			categories = new Categories( this );
			activeIndex = defCurrent;
			nBorderBottomGap = 0;
			layoutMode = 1;
			itemStyle = ItemState.Disabled;
			catResBrush = ItemState.None;
			baseFont = new Font( defFontFamily, defFontSize );
			// Shares the baseFont instance, so the two are separate objects only after TitleFont
			// is assigned.
			titleFont = baseFont;
			colBrush = new ColorButton();

			sfString = new StringFormat();
			sfString.Alignment = StringAlignment.Near;
			sfString.LineAlignment = StringAlignment.Center;
			sfString.FormatFlags |= StringFormatFlags.NoWrap;

			// Dirty makes the first PaintClient run CheckGroups and UpdateCatGap before drawing
			// anything.
			stateFlags = CategoryBar.StateFlags.Attached | CategoryBar.StateFlags.Dirty;

			// No painter exists yet, so the setter skips the restore and dispose of an old one and
			// builds the default WinXP painter.
			Style = defStyle;

			// Base bar settings are applied after the painter exists.
			base.Dock = DockArea.None;
			base.AutoSize = true;
			base.Border = DockBorder.None;
			base.ZOrder = 8;
		}

		void DravoTec.WinForms.Internal.IPersistable.Serialize( bool saving, DravoTec.WinForms.Internal.IPersistBase pers )
		{
			// Explicit interface entry point that forwards to the protected method.
			Serialize( saving, pers );
		}

		protected void Serialize( bool saving, DravoTec.WinForms.Internal.IPersistBase pers )
		{
			// Base bar state is handled first, then this bar's values under their own keys.
			base.Serialize( saving, pers );

			// The build number is exchanged with a default of 0; nothing below branches on it.
			int version = 0;
			pers.Serialize( "Build", ref version, 0 );

			// The current style is passed in for saving; the returned value, with defStyle as the
			// fallback, is applied only when loading.
			CategoryBarStyle style = (CategoryBarStyle)pers.Serialize( "Style", this.style, defStyle );

			// The default color set is exchanged in place as an object.
			pers.Serialize( "Colors", colBrush, null,
							DravoTec.WinForms.Internal.ObjFlags.DefaultContent | DravoTec.WinForms.Internal.ObjFlags.NoPublish );

			// On load the style goes through the Style setter, so the painter is rebuilt and
			// pushed to active clients.
			if (!saving)
				Style = style;
		}

		void IDisposable.Dispose()
		{
			// Fonts and the string format are always disposed; the title font only when it is a
			// different instance from baseFont.
			baseFont.Dispose();
			if (titleFont != baseFont)
				titleFont.Dispose();
			sfString.Dispose();

			// Each image reference is cleared, but the image itself is disposed only when its Owns
			// flag is set.
			if( imgBig != null )
			{
				if ((stateFlags & CategoryBar.StateFlags.OwnsBigImage) != 0)
					imgBig.Dispose();
				imgBig = null;
			}

			if ( imgSmall != null )
			{
				if ((stateFlags & CategoryBar.StateFlags.OwnsSmallImage) != 0)
					imgSmall.Dispose();
				imgSmall = null;
			}

			// The painter is disposed last, after the resources it may have drawn with are
			// released.
			categoryBarPainter.Dispose();
		}

		// Recalculate metrics, colors and the active categories.
		private void ResetCurrent()
		{
			// Order matters: metrics first, then colors, then active categories are reactivated so
			// their clients pick up the current painter.
			UpdateMetrics();
			UpdateColors();
			ReactivateCategories();
		}

		internal void Redraw()
		{
			// Goes through the base bar's repaint; layout is recomputed in PaintClient only when
			// Dirty is set or a background paint is requested.
			base.Repaint();
		}

		#region Properties
        
		// Collection of categories - internal use
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Categories Categories
		{
			get
			{
				return categories;
			}
		}
		///<summary>Default colors.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public ColorButton Colors
		{
			get
			{
				return colBrush;
			}
		}

		/// <summary>Default text alignment.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public StringAlignment TextAlignment
		{
			get
			{
				// Reads and writes the shared StringFormat, so the change applies to every title
				// drawn afterwards.
				return sfString.Alignment;
			}

			set
			{
				sfString.Alignment = value;
			}
		}

		/// <summary>Internal category bar font.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Font Font
		{
			get
			{
				return baseFont;
			}

			set
			{
				// Recalculates row height from the new font; TitleFont keeps its current instance.
				baseFont = value;
				UpdateMetrics();
			}
		}

		/// <summary>Category title font.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Font TitleFont
		{
			get
			{
				return titleFont;
			}

			set
			{
				// Runs the same metric calculation, which takes the row height from baseFont.
				titleFont = value;
				UpdateMetrics();
			}
		}

		/// <summary>Size of the space between buttons on X and Y.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Size ButtonGap
		{
			set
			{
				// Only the Height part changes the category step in UpdateMetrics.
				buttonGapSize = value;
				UpdateMetrics();
			}
			get
			{
				return buttonGapSize;
			}
		}

		/// <summary>Category bar internal spacing.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int BorderGap
		{
			set
			{
				// Applies the value to all four insets; e.g. 4 turns a 200x300 client rect into
				// x+4, y+4, 192x292 in RectClip.
				rcBorderGap = new Rectangle( value, value, value, value );
			}
			get
			{
				// Returns the left inset only, even if BorderGaps set different values.
				return rcBorderGap.Left;
			}
		}

		// Internal use only.
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		internal Rectangle BorderGaps
		{
			set
			{
				// X and Y are the left and top insets; Width and Height are the right and bottom
				// insets.
				rcBorderGap = value;
			}
			get
			{
				return rcBorderGap;
			}
		}

		/// <summary>Index of the currently selected category.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int SelectedIndex
		{
			set
			{
				// -1 clears the selection.
				if (value == -1)
				{
					// Only forgets the selection: categories stay expanded and no Click is raised.
					activeIndex = -1;
					Redraw();
				}
				else
					SetSelectedIndex( value, false, false );
			}

			get
			{
				return activeIndex;
			}
		}

        [
			Browsable( false ),
        DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Image ImageBig
		{
			set
			{
				// The new image is not marked as owned; an existing paint helper is rebound with
				// 32x32 cells.
				imgBig = value;
				
				if (bigPaint != null)
					bigPaint.SetImage(imgBig, 32, 32);
			}
			get
			{
				return imgBig;
			}
		}

        [
			Browsable( false ),
        DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Image ImageSmall
		{
			set
			{
				// The new image is not marked as owned; an existing paint helper is rebound with
				// 16x16 cells.
				imgSmall = value;
				
				if (smallPaint != null)
					smallPaint.SetImage(imgSmall, 16, 16);
			}
			get
			{
				return imgSmall;
			}
		}

		/// <summary>Currently selected category.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Category SelectedCategory
		{
			set
			{
				// Linear search by reference; a category that is not in the collection leaves the
				// selection unchanged.
				int n = 0;

				foreach (Category category in categories)
				{
					if (category == value)
					{
						SelectedIndex = n;
						return;
					}

					n++;
				}
			}

			get
			{
				// Null while there is no selection; otherwise the category at activeIndex.
				return activeIndex == -1 ? null : categories[activeIndex];
			}
		}

		/// <summary>One of the predefined category bar styles.</summary>
		[
		Browsable( false ),
		DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public CategoryBarStyle Style
		{
			set
			{
				// The old painter first restores the bar and is then disposed, so two painters
				// never act on the bar at once.
				if (categoryBarPainter != null)
				{
					categoryBarPainter.RestoreCategoryBar();
					categoryBarPainter.Dispose();
					categoryBarPainter = null;
				}
				
				style = value;

				Internal.ICategoryBarPainter painter;

				// Standard and WinXP have their own painters; any other style value gets the
				// general painter built with that value.
				switch (style)
				{
					case CategoryBarStyle.Standard:
						painter = new StandardCategoryBarPainter( this );
						break;

					case CategoryBarStyle.WinXP:
						painter = new WinXPCategoryBarPainter( this );
						break;

					default:
						painter = new CategoryBarPainter( this, style );
						break;
				}

				((Internal.ICategoryBar)this).Painter = painter;
			}

			get
			{
				return style;
			}
		}

		#endregion

		// Recalculate the control layout.
		public new void Refresh()
		{
			// Only requests a repaint; metrics are not recalculated here.
			Redraw();
		}

		// Default settings.
		protected override DockBorder DefaultDockBorder
		{
			get { return DockBorder.None; }
		}

		protected override DockArea DefaultDock
		{
			get { return DockArea.None; }
		}
		// Minimum size of the control
		private Size PreferredSize( ref Size size )
		{
			// Width starts at 40 and only grows; si receives the event's answer for each category.
			Size ret = new Size( 40, 40 ), si;
			DravoTec.WinForms.Internal.IGraphicsEx grm = GetGraphicsEx( null, false );

			// Every category counts, visible or not. The widest of the painter's title size, the
			// CalcMinSize event result and the client's own minimum wins.
			foreach (Category cat in categories)
			{
				int width = ret.Width;

				Size psz = categoryBarPainter.CalcMinSize( grm, cat.Text, titleFont );

				ret.Width = Math.Max( width, psz.Width );

				int width2 = ret.Width;

				// The width gathered so far is passed to handlers, which may return a larger one.
				si = RaiseCalcMinSize( cat, ret );

				ret.Width = Math.Max( width2, si.Width );

				Internal.ICategory client = cat.Client;

				if (client != null)
				{
					// The client's minimum size is cached; UpdateCatGap later uses its height as
					// the fixed height of an active ungrouped category.
					cat.cachedSize = client.CalcMinSize( grm );

					ret.Width = Math.Max( ret.Width, cat.cachedSize.Width );
				}
			}

			grm.Dispose();

			// Adds the left and right insets plus 8; e.g. widest title 120 with insets 4 and 4
			// gives 136.
			ret.Width += rcBorderGap.Left + rcBorderGap.Width + 8;

			// Use top height as always the same
			ret.Height = size.Height;

			return ret;
		}
		///<summary>
		/// Fires when the user clicks on a category item.
		/// </summary>
		public event CategoryEventHandler Click;

		// Send a click event to the native container of the control.
		internal void RaiseClick( Category category, Internal.ICategoryObject obj, CategoryEvent e, int x, int y )
		{
			// Raised only when a handler is attached; x and y are passed through unchanged.
			if (null != Click)
				Click( this, new CategoryEventArgs( category, obj, e, x, y ) );
		}

		///<summary>
		/// Fires when a portion of the control's interface is out-of-date. 
		/// </summary>
		public event CategoryPaintEventHandler Paint;
		// Send a paint event to the native container of the control.
		internal void RaisePaint( DravoTec.WinForms.Internal.IGraphicsEx gcx, ref Rectangle rect,
			Internal.ICategoryObject obj, Internal.CategoryPaint e )
		{
			if (null != Paint)
				Paint( this, new CategoryPaintEventArgs( gcx, ref rect, obj, e ) );
		}

		///<summary>
		/// Fires when a category has been resized.
		/// </summary>
		public event CategoryEventHandler Resize;
		// Inform the native container that a category has been resized.
		internal void RaiseResize( Category category )
		{
			// Reports the category after UpdateCatGap has set its bounds; the coordinates are 0.
			if( null != Resize )
				Resize( this, new CategoryEventArgs( category, null, CategoryEvent.CategoryResized, 0, 0 ) );
		}
		///<summary>
		/// Fires when a category is scrolled.
		/// </summary>
		public event CategoryEventHandler Scroll;
		// Inform the native container that it should scroll the child.
		internal void RaiseScroll( Category category, Int32 delta )
		{
			// The same delta is passed as both X and Y.
			if( null != Scroll )
				Scroll( this, new CategoryEventArgs( category, null, CategoryEvent.CategoryScrolled, delta, delta ) );
		}

		///<summary>
		/// Fires when a child calculates its minimum size.
		/// </summary>
		public event CategoryEventHandler CalcMinSize;
		// Get the minimum size we need for the child window.
		internal Size RaiseCalcMinSize( Category category, Size oldSize )
		{
			if( CalcMinSize != null )
			{
				// The current size is passed in X and Y, and whatever X and Y hold after the
				// handlers run is returned as the new size.
				CategoryEventArgs e = new CategoryEventArgs( category, null,
					CategoryEvent.CalcMinSize, oldSize.Width, oldSize.Height );

				CalcMinSize( this, e );

				return new Size( e.X, e.Y );
			}
			else
				return oldSize;
		}
		#region Internal

		// Get a region from a rect taking the borders into account.
		private Rectangle RectClip( Rectangle rect )
		{
			// Moves the origin by the left and top insets, then removes left+right and top+bottom
			// from the size; e.g. (0,0,200,300) with insets 4 becomes (4,4,192,292).
			rect.X += rcBorderGap.Left;
			rect.Width -= rcBorderGap.Left;
			rect.Y += rcBorderGap.Top;
			rect.Height -= rcBorderGap.Top;
			rect.Width -= rcBorderGap.Width;
			rect.Height -= rcBorderGap.Height;

			return rect;
		}
		#endregion
		#region Paint

		// Paint the category bar.
		protected override bool PaintClient( DravoTec.WinForms.Internal.PaintBar paint, ref DravoTec.WinForms.Internal.PaintInfo paintInfo )
		{
			// An empty collection draws nothing, not even the background frame.
			if( categories.Count == 0 )
				return true;

			// Get our bounds (initial clipping).
			Rectangle rect = paintInfo.rClient;

			// Layout runs when Dirty is set or a background repaint is requested; after a
			// background paint Dirty is left set, so the next paint also lays out again.
			if ((stateFlags & CategoryBar.StateFlags.Dirty) != 0 || (paint & DravoTec.WinForms.Internal.PaintBar.Background) != 0)
			{
				CheckGroups();
				UpdateCatGap( rect );

				if ((paint & DravoTec.WinForms.Internal.PaintBar.Background) != 0)
					stateFlags |= CategoryBar.StateFlags.Dirty;
				else
					stateFlags &= ~CategoryBar.StateFlags.Dirty;
			}

			ptOldScr = rect.Location;
			// Drawing below works in the inset rectangle.
			rect = RectClip( rect );

			// Painter object
			DravoTec.WinForms.Internal.IGraphicsEx grmGfx = paintInfo.gx;

			// Draw our background
			colBrush.PaintFrame( grmGfx, ref rect, catResBrush, PaintOptions.OptionsMask );

			// Paint the borders
			Size sizeMin = new Size( rect.Width, itemHeight );
			// The painter draws its outer decoration and returns the inner rectangle in which the
			// rows are placed.
			rect = categoryBarPainter.PaintExternal( grmGfx, rect, sizeMin, colBrush );

			Rectangle rcItem = rect;
			// Row width comes from the painter's inner rectangle; each row's Y is set from the
			// category's index in the loop.
			rcItem.Height = itemHeight;

			int nCategories = categories.Count;

			ColorButton brush = colBrush;
			bool isActive = false;
			bool isCurrent = false;

			for (int i = 0; i < nCategories; i++)
			{
				Category current = categories[i];

				if (!current.Visible)
					continue;

				Internal.PainterItemStates states = Internal.PainterItemStates.Normal;

				// The previous category is expanded
				if (isActive)
					states |= Internal.PainterItemStates.PrevActive;

				if (i == activeIndex)
				{
					isCurrent = true;
					states |= Internal.PainterItemStates.Current;
				}
				else
					isCurrent = false;

				// From here isActive describes this category, for the next row's PrevActive.
				isActive = current.Active;

				if (isActive)
					states |= Internal.PainterItemStates.Active;

				ColorButton colors = current.colors;

				if (colors == null)
					colors = colBrush;

				rcItem.Y = current.index;
				categoryBarPainter.PaintItem( grmGfx, rcItem, current.bounds, current, colors, states, sizeMin );

				// brush switches to the selected category's colors once that row is reached.
				// Children drawn before it use colBrush, and it and later children use its colors.
				if (isCurrent)
					brush = colors;

				if (current.Active)
				{
					// The clip is one pixel wider and taller than the child rect so its right and
					// bottom edge lines are kept.
					Rectangle rcChild = current.bounds;
					Rectangle rcClip = rcChild;
					rcClip.Width += 1;
					rcClip.Height += 1;

					Region region = new Region( rcClip );
					Region oldClip = grmGfx.Clip;
					grmGfx.Clip = region;

					// The inside fill is skipped when the color is empty or the painter asks for
					// no background.
					if (!brush.insideColor.IsEmpty && (categoryBarPainter.Flags & Internal.PainterFlags.NoBackground) == 0)
					{
						using (Brush br = new SolidBrush( brush.insideColor ))
						{
							grmGfx.FillRectangle( br, rcChild );
						}
					}

					if (current.Client != null)
						current.Client.Paint( grmGfx, rcChild, brush );

					// Restores the previous clip before the next row; the temporary region is then
					// released.
					grmGfx.Clip = oldClip;
					region.Dispose();
				}
			}

			ptOldScr = new Point( 0, 0 );
			return true;
		}
		#endregion
		#region Win Event handling

		// Process update interface events.
		protected override int OnBarEvent( DravoTec.WinForms.Internal.BarEvent barEvent, object objParam )
		{
			// Style change resets metrics, colors and clients; a system color change only updates
			// colors; a best-size request is answered by PreferredSize; Display marks the layout
			// dirty. All events return 0.
			switch( barEvent )
			{
				case DravoTec.WinForms.Internal.BarEvent.PsyStyleChanged:
				{
					ResetCurrent();
					break;
				}

				case DravoTec.WinForms.Internal.BarEvent.SysColorsChanged:
				{
					UpdateColors();
					break;
				}

				case DravoTec.WinForms.Internal.BarEvent.CalcBestSize:
				{
					DravoTec.WinForms.Internal.BarBestSize bs = (DravoTec.WinForms.Internal.BarBestSize)objParam;

					bs.size = PreferredSize( ref bs.sizeAvail );
					break;
				}

				case DravoTec.WinForms.Internal.BarEvent.Display:
				{
					stateFlags |= CategoryBar.StateFlags.Dirty;
					break;
				}
			}

			return 0;
		}
		#endregion
		// Dock mouse support

		bool DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseMove( MouseEventArgs e )
		{
			// A listener that handles the move stops all further processing, including cursor
			// changes.
			if( mouseListener != null && mouseListener.OnMouseMove( e ) )
				return true;

			Side area;
			int nIndex;
			Category hoverCat = HitTest( e.X, e.Y, out nIndex, out area );

			System.Windows.Forms.Cursor setCursor = Cursors.Arrow;

			// The pointer is over a title row or empty space and no child holds the capture, so
			// any child-area state is ended first.
			if (area != Side.Right && (stateFlags & CategoryBar.StateFlags.ChildCaptured) == 0)
			{
				EndState();

				// Hover repainting and the hand cursor happen only with HotTracking set.
				if ((stateFlags & CategoryBar.StateFlags.HotTracking) != 0)
				{
					if (hoverCat != null)
						setCursor = Cursors.Hand;

					if (hoverCat != catHover)
					{
						// Unclipped graphics, since both the old and the new hover rows are
						// repainted with it.
						DravoTec.WinForms.Internal.IGraphicsEx gcx = GetGraphicsEx( hoverCat, false );
						// Remove the hover on the previous category
						HoverCat( gcx, catHover, Internal.PainterItemStates.Normal );
						// Set the hover on the current category
						HoverCat( gcx, hoverCat, Internal.PainterItemStates.HotTrack );
						gcx.Dispose();

						catHover = hoverCat;
					}
				}
			}
			else
			{
				// Area Right means the pointer is in an active category's child area, or a child
				// holds the capture. Entering a different child notifies its handler once.
				if (hoverCat != catScroll)
				{
					catScroll = hoverCat;

					if (catScroll.mouseHandler != null)
						catScroll.mouseHandler.OnMouseEnter();
				}

				// Moving into a child area removes any title hover first.
				EndHover();

				if (hoverCat.mouseHandler != null)
					hoverCat.mouseHandler.OnMouseMove( e );
			}

			// The cursor is assigned after the child handler has run, so Arrow or Hand set here is
			// what remains.
			if (setCursor != null)
				base.Control.Cursor = setCursor;

			return true;
		}

		bool DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseDown( MouseEventArgs e )
		{
			if (mouseListener != null && mouseListener.OnMouseDown( e ))
				return true;

			int nIndex;
			Side area;
			Category category = HitTest( e.X, e.Y, out nIndex, out area );

			// A press on a title row: capture the mouse so the release is seen even outside, and
			// record the pressed row.
			if (area != Side.Right && nIndex != -1)
			{
				// Capture the mouse and paint the pressed button
				m_nCaptureChild = nIndex;
				base.Capture = true;
				stateFlags |= CategoryBar.StateFlags.Pressed;

				// The pressed look is drawn only with SelectOnPress.
				if ((stateFlags & CategoryBar.StateFlags.SelectOnPress) != 0)
					PaintButton( m_nCaptureChild, true );
			}

			// Only an active category with its own handler gets the press; its answer is returned.
			if (category == null || category.mouseHandler == null)
				return false;

			if (!category.Active)
				return false;

			return category.mouseHandler.OnMouseDown( e );
		}

		bool DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseUp( MouseEventArgs e )
		{
			if (mouseListener != null && mouseListener.OnMouseUp( e ))
				return true;

			int nIndex;
			Side area;
			Category category = HitTest( e.X, e.Y, out nIndex, out area );

			// Runs only after a title press, and not while a child holds the capture.
			if ( m_nCaptureChild != -1 && (stateFlags & CategoryBar.StateFlags.ChildCaptured) == 0 )
			{
				// Release our capture and repaint
				base.Capture = false;

				// Releasing over the same row selects it with repaint true, which raises Click
				// with CategoryChanged. Releasing elsewhere only restores the button look.
				if (nIndex == m_nCaptureChild)
					SetSelectedIndex( m_nCaptureChild, false, true );
				else
				if ((stateFlags & CategoryBar.StateFlags.SelectOnPress) != 0)
					PaintButton( m_nCaptureChild, false );

				m_nCaptureChild = -1;
			}

			// The release is also offered to the category under the pointer, active or not.
			if (category != null)
			{
				if (category.mouseHandler != null)
					return category.mouseHandler.OnMouseUp( e );
			}

			return false;
		}

		void DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseEnter()
		{
			if (mouseListener != null)
				mouseListener.OnMouseEnter();
		}

		void DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseLeave()
		{
			if (mouseListener != null)
				mouseListener.OnMouseLeave();

			// Leaving the bar ends both child-area tracking and title hover.
			EndState();
			EndHover();
		}

		void DravoTec.WinForms.Internal.IDockableBarMouse.OnCancel()
		{
			if( mouseListener != null )
				mouseListener.OnCancel();

			// A captured category is told to cancel before hover is cleared.
			if( catCapture != null )
				catCapture.mouseHandler.OnCancel();

			EndHover();
		}

		void DravoTec.WinForms.Internal.IDockableBarMouse.OnMouseHover()
		{
			if (mouseListener != null)
				mouseListener.OnMouseHover();
		}

		#region Extension Interface
		// Called by child when clicked.
		void Internal.ICategoryBar.SendClick( Category category, Internal.ICategoryObject obj, CategoryEvent e, int x, int y )
		{
			RaiseClick( category, obj, e, x, y );
		}

		// Called by child when paint requested.
		void Internal.ICategoryBar.SendPaint( DravoTec.WinForms.Internal.IGraphicsEx gcx, Rectangle rect, 
			Internal.ICategoryObject obj, Internal.CategoryPaint e )
		{
			RaisePaint( gcx, ref rect, obj, e );
		}

		// Get the control underlying interface.
		object Internal.ICategoryBar.Control
		{
			get
			{
				return base.Control;
			}
		}
		// Color used inside the expanded categories.
		Color Internal.ICategoryBar.InsideColor
		{
			get
			{
				// Falls back to the bar's back color when the default colors define no inside
				// color.
				if( !colBrush.insideColor.IsEmpty )
					return colBrush.insideColor;
				else
					return base.BackColor;
			}
		}

		object Internal.ICategoryBar.Cursor
		{
			set
			{
				base.Control.Cursor = (System.Windows.Forms.Cursor)value;
			}

			get
			{
				return base.Control.Cursor;
			}
		}

		void Internal.ICategoryBar.InvalidateRect(Rectangle rect)
		{
			// Invalidates only that rectangle of the underlying control.
			base.Control.Invalidate(rect);
		}

		private void UpdateInterface()
		{
			// Forces pending invalidated areas to paint now.
			base.Control.Update();
		}

		void Internal.ICategoryBar.CaptureChild( bool bCapture, Category catParam )
		{
			if( bCapture )
			{
				// The flag, catCapture and the control's capture change together; while set,
				// HitTest routes every point to that category and title presses are not completed.
				stateFlags |= CategoryBar.StateFlags.ChildCaptured;
				catCapture = catParam;
			}
			else
			{
				stateFlags &= ~CategoryBar.StateFlags.ChildCaptured;
				catCapture = null;
			}

			base.Capture = bCapture;
		}

		DravoTec.WinForms.Internal.IUIPaint Internal.ICategoryBar.UIPaintSmall
		{
			get
			{
				// Built on first use. When no image was supplied, an embedded bitmap resource is
				// loaded relative to this type.
				if (smallPaint == null)
				{
					if (imgSmall == null)
					{
						Bitmap img = new Bitmap(GetType(), "Icons.Small.bmp");
						// The color of the top-left pixel becomes transparent in the whole bitmap.
						img.MakeTransparent(img.GetPixel(0, 0));
						imgSmall = img;
					}

					smallPaint = new DravoTec.WinForms.Internal.PaintXP();
					smallPaint.SetImage(imgSmall, 16, 16);
				}

				return smallPaint;
			}
		}

		DravoTec.WinForms.Internal.IUIPaint Internal.ICategoryBar.UIPaintBig
		{
			get
			{
				// Same lazy setup as the small helper, with 32x32 cells.
				if (bigPaint == null)
				{
					if (imgBig == null)
					{
						Bitmap img = new Bitmap(GetType(), "Icons.Big.bmp");
						img.MakeTransparent(img.GetPixel(0, 0));
						imgBig = img;
					}

					bigPaint = new DravoTec.WinForms.Internal.PaintXP();
					bigPaint.SetImage(imgBig, 32, 32);
				}

				return bigPaint;
			}
		}

		DravoTec.WinForms.Internal.IGraphicsEx Internal.ICategoryBar.CreateGraphicsExt( Category catUpdate )
		{
			// Graphics returned here are clipped to the category's child bounds; the caller
			// disposes them.
			return GetGraphicsEx( catUpdate, true );
		}

		void Internal.ICategoryBar.Update()
		{
			UpdateInterface();
		}

		DravoTec.WinForms.Internal.IDockableBarMouse Internal.ICategoryBar.MouseListener
		{
			get
			{
				return mouseListener;
			}

			set
			{
				mouseListener = value;
			}
		}
		// Update the bar scroll status which effects the bar.
		void Internal.ICategoryBar.UpdateScroll( bool horzScroll )
		{
			// Only a horizontal scroll change triggers a repaint.
			if( horzScroll )
				Redraw();
		}

		// Get the link host object.
		DravoTec.WinForms.Internal.ILinkHost Internal.ICategoryBar.LinkHost
		{
			get
			{
				// Null when the ambient object does not implement ILinkHost.
				return base.Ambient as DravoTec.WinForms.Internal.ILinkHost;
			}
		}

		DravoTec.WinForms.Internal.IExtensionX Internal.ICategoryBar.OwnerExtension
		{
			set
			{
				ccOwner = value;
			}

			get
			{
				return ccOwner;
			}
		}

		void Internal.ICategoryBar.UpdateSize()
		{
			((DravoTec.WinForms.Internal.IAmbient)base.Ambient).UpdateScaleInfo( null, false, Rectangle.Empty );
		}

		Color Internal.ICategoryBar.BackColor
		{
			get
			{
				return base.BackColor;
			}
		}
		#endregion

		#region Painting

		// End the hover effect of a category's button.
		private void EndState()
		{
			// Tells the category whose child area held the pointer that it has left, then forgets
			// it.
			if (catScroll != null)
			{
				if (catScroll.mouseHandler != null)
					catScroll.mouseHandler.OnMouseLeave();

				catScroll = null;
			}
		}

		// End the hover effect
		private void EndHover()
		{
			// Repaints the hovered title as Normal with unclipped graphics, then clears the
			// reference.
			if (catHover != null)
			{
				DravoTec.WinForms.Internal.IGraphicsEx gcx = GetGraphicsEx( null, false );
				HoverCat( gcx, catHover, Internal.PainterItemStates.Normal );
				gcx.Dispose();

				catHover = null;
			}
		}

		#endregion
		#region Hover 

		private void HoverCat(DravoTec.WinForms.Internal.IGraphicsEx gcx, Category category,
			Internal.PainterItemStates states)
		{
			// The selected category is never repainted as hovered.
			if (category == null || category == SelectedCategory)
				return;

			if (!category.Visible)
				return;

			ColorButton brush = category.colors;

			if (brush == null)
				brush = colBrush;

			// The row rectangle is rebuilt from index and the insets, not from the painter's inner
			// rectangle.
			Rectangle rect = GetCategoryRect(category);

			categoryBarPainter.PaintItem(gcx, rect, category.bounds, category, brush, states,
				new Size(rect.Width, itemHeight));
		}

		#endregion
		#region Internal methods

		private DravoTec.WinForms.Internal.IGraphicsEx GetGraphicsEx(Category pCategory, bool bClip)
		{
			// The caller owns the result and must dispose it. A clip is applied only when
			// requested and a category is given.
			DravoTec.WinForms.Internal.IGraphicsEx gx = CreateGraphics();
			if (bClip)
			{
				if (pCategory != null)
					gx.Clip = new Region(pCategory.bounds);
			}

			return gx;
		}

		#endregion
		#region CategoryBarPainter

		/// <summary>
		/// Get or set a custom painter on the bar.
		/// </summary>
		/// <remarks>
		/// You can set your own painter in the category bar.
		/// </remarks>
		Internal.ICategoryBarPainter Internal.ICategoryBar.Painter
		{
			get
			{
				return categoryBarPainter;
			}

			set
			{
				// Unlike the Style setter, this does not restore or dispose the previous painter.
				categoryBarPainter = value;

				for (int i = 0; i < categories.Count; i++)
				{
					Category category = categories[i];

					// Only active categories with a client get the painter now; others receive it
					// when PaintCat activates them.
					if (category.Active && category.Client != null)
						category.Client.Painter = value;
				}

				UpdateColors();

				// Metrics and layout are recalculated only while visible; otherwise they wait for
				// a later style reset, font change or dirty paint.
				if (Visible)
				{
					UpdateMetrics();
					UpdateCatGap(PaintRectangle);
					Redraw();
				}
			}
		}
		// Call IAmbientNotification::UpdateColors on the painter and on every active client.
		private void UpdateColors()
		{
			// The painter and each active client are notified only when they implement
			// IAmbientNotification.
			Internal.IAmbientNotification an = categoryBarPainter as Internal.IAmbientNotification;

			if (an != null)
				an.UpdateColors(Ambient);

			for (int index = 0; index < categories.Count; ++index)
			{
				Category category = categories[index];

				if (category.Active)
				{
					an = category.Client as Internal.IAmbientNotification;

					if (an != null)
						an.UpdateColors(Ambient);
				}
			}
		}

		#endregion
		#region Scroll

		internal void ActivateCategoryAndRepaint( Category category, Internal.CategoryStates states, bool repaint )
		{
			// Activates the client, lays everything out again for the current paint area, and then
			// calls UpdateScroll(false), which requests no redraw.
			PaintCat(category, states, repaint, true);
			UpdateCatGap(PaintRectangle);
			((Internal.ICategoryBar)this).UpdateScroll(false);
		}

		internal void SetCategoryState(Category category, Internal.CategoryStates states, bool repaint)
		{
			// Clears the Active2 state bit that PaintCat sets, then passes a null bar to the
			// client's Activate.
			category.state &= ~Category.CategoryState.Active2;

			if (category.client != null)
				category.client.Activate(null, states, repaint);
		}

		// Activate again all the active categories.
		private void ReactivateCategories()
		{
			// Re-runs activation without repaint or color update so that each active client gets
			// the current painter.
			for (int i = 0; i < categories.Count; ++i)
			{
				Category category = categories[i];

				if (category.Active)
					PaintCat(category, Internal.CategoryStates.Active, false, false);
			}
		}

		// Make sure that every group has exactly one active category.
		private void CheckGroups()
		{
			// Walks runs of consecutive categories with the same group id. In each run, the first
			// visible active member is kept and the others are deactivated. With none active, the
			// run's first category is activated. For example, with A and B active in group 1, C in
			// group 1 and D ungrouped, B is deactivated and D is left alone.
			int nTotal = categories.Count;
			int i = 0;

			while (i < nTotal)
			{
				Category category = categories[i];

				if (!category.Visible)
				{
					i++;
					continue;
				}

				int nGroup = category.Group;

				// Ungrouped categories are never forced open; an active one is only re-activated.
				if (nGroup == -1)
				{
					if (category.Active)
						PaintCat(category, Internal.CategoryStates.Active, false, true);

					i++;
					continue;
				}

				int nActive = category.Active ? i : -1;
				int j;

				for (j = i + 1; j < nTotal; j++)
				{
					Category other = categories[j];

					// A different group id ends the run, so members of one group separated by
					// another group form separate runs.
					if (other.Group != nGroup)
						break;

					if (!other.Visible || !other.Active)
						continue;

					if (nActive == -1)
						nActive = j;
					else
						SetCategoryState(other, Internal.CategoryStates.NotActive, false);
				}

				if (nActive == -1)
				{
					nActive = i;
					PaintCat(category, Internal.CategoryStates.Active, false, true);
				}

				// An empty selection is filled with the first run's active member.
				if (activeIndex == -1)
					activeIndex = nActive;

				// Continues at the first category after the run.
				i = j;
			}
		}

		#endregion
		#region Internal methods

		// Activate a category and deactivate the other categories of its group.
		internal void SetSelectedIndex( int index, bool bScroll, bool repaint )
		{
			int nTotal = categories.Count;

			// Indexes outside the collection are ignored.
			if (index < 0 || index >= nTotal)
				return;

			Category catSelected = categories[index];
			bool bActivate = true;

			// An ungrouped category toggles: selecting an active one collapses it instead of
			// selecting it.
			if (catSelected.groupId == -1)
			{
				if (catSelected.Active)
				{
					SetCategoryState(catSelected, Internal.CategoryStates.NotActive, repaint);
					bActivate = false;
				}
			}
			else
			{
				// Selecting an already expanded grouped category does nothing: no redraw and no
				// Click.
				if (catSelected.Active)
					return;

				// The first active member of the same group anywhere in the collection is
				// collapsed. For example, with 0 (group 1, active) and 1 (group 1), selecting 1
				// collapses 0 and expands 1.
				for (int y = 0; y < nTotal; ++y)
				{
					Category category = categories[y];

					if (category.Active && category.groupId == catSelected.groupId)
					{
						SetCategoryState(category, Internal.CategoryStates.NotActive, repaint);
						break;
					}
				}
			}

			if (bActivate)
			{
				activeIndex = index;
				ActivateCategoryAndRepaint(catSelected, Internal.CategoryStates.Active, repaint);
			}
			else
			{
				// After a collapse, the selection moves to the last category still active; with
				// none left, activeIndex keeps its previous value.
				for (int y = 0; y < nTotal; ++y)
				{
					if (categories[y].Active)
						activeIndex = y;
				}

				UpdateCatGap(PaintRectangle);
			}

			// Callers driving a scroll pass bScroll true to skip the redraw here.
			if (!bScroll)
				Redraw();

			// Click is raised only for user-driven selection (repaint true).
			if (repaint)
				RaiseClick(catSelected, null, CategoryEvent.CategoryChanged, 0, 0);
		}

		private void PaintCat(Category category, Internal.CategoryStates state, bool repaint, bool bUpdateColors)
		{
			// The state bit is set even when the category has no client.
			category.state |= Category.CategoryState.Active2;

			Internal.ICategory ic = category.client;

			if (ic == null)
				return;

			// The painter is assigned before Activate so the client draws with the current
			// painter.
			ic.Painter = categoryBarPainter;
			ic.Activate(this, state, repaint);

			if (bUpdateColors)
			{
				Internal.IAmbientNotification an = ic as Internal.IAmbientNotification;

				if (an != null)
					an.UpdateColors(Ambient);
			}
		}

		// Set the bounds of the child of a category.
		private void SetCategoryBounds(Category category, Rectangle rect)
		{
			// The row area is shrunk on every side by nBorderBottomGap, then the painter adjusts
			// it for the child. The result is stored and pushed to the client.
			rect.Inflate(-nBorderBottomGap, -nBorderBottomGap);
			rect = categoryBarPainter.AdjustRect(Internal.PainterRect.Child, rect);
			category.bounds = rect;
			if (category.Client != null)
				category.Client.Bounds = rect;
		}

		// Calculate the item heights.
		internal void UpdateMetrics()
		{
			DravoTec.WinForms.Internal.IGraphicsEx gcx = GetGraphicsEx(null, false);
			// Row height comes from baseFont alone, and the float height is truncated by the cast.
			int nHeight = (int)baseFont.GetHeight(gcx.Graphics);

			gcx.Dispose();

			// Without a painter, itemHeight and the category step keep their old values.
			if (categoryBarPainter != null)
			{
				Internal.PainterSizes ps = new Internal.PainterSizes();
				categoryBarPainter.Recalculate(nHeight, ref ps);

				itemHeight = ps.ItemHeight;
				// Example: painter item height 20, extra space 2, gap height 3 gives a step of 25.
				nCategoryGap = itemHeight + ps.ExtraSpace + buttonGapSize.Height;
			}
		}

		// Paint a category button as pressed or released.
		private void PaintButton(int nCategory, bool bFill)
		{
			Rectangle rcClient = GetCategoryRect( categories[nCategory] );
			Category category = categories[nCategory];

			DravoTec.WinForms.Internal.IGraphicsEx gcx = GetGraphicsEx( category, false );
			// The row is cleared to white before the frame and text are drawn on top.
			gcx.Graphics.FillRectangle( Brushes.White, rcClient );

			ColorButton colors = category.colors;

			if (colors == null)
				colors = colBrush;

			// Pressed buttons use the table entry for the low four bits of itemStyle; released
			// ones use itemStyle itself.
			colors.PaintFrame( gcx, ref rcClient, bFill ? catResBrushes[ (int)itemStyle & 15 ] : itemStyle,
				PaintOptions.Text | PaintOptions.Icon | PaintOptions.Children | PaintOptions.Full | PaintOptions.Selected );

			bool bSelected = nCategory == activeIndex;

			DrawCategoryText( gcx, rcClient, category, colors, bFill, bSelected );

			gcx.Dispose();
		}

		// Paint the item that represents the category title.
		internal void DrawCategoryText( DravoTec.WinForms.Internal.IGraphicsEx gcx, Rectangle rect, Category category, ColorButton resBrush,
			bool bFill, bool bSelected )
		{
			Color color;

			// The selected row uses the active text color.
			if (bSelected)
				color = resBrush.activeTextColor;
			else
				color = resBrush.textColor;

            using( Brush brush = new SolidBrush( color ) )
            {
			    gcx.DrawString( category.text, titleFont, brush, rect, sfString );
            }
		}

		// Get category button rect.
		private Rectangle GetCategoryRect( Category category )
		{
			// Y is the category's index from UpdateCatGap, and height is one row.
			Rectangle ret = new Rectangle( 0, category.index, 0, itemHeight );

			Rectangle rcClient = PaintRectangle;
			// Example: PaintRectangle.Right 200 with left and right insets of 4 gives X 4 and
			// width 192.
			int rectWidth = rcClient.Right - this.rcBorderGap.Width;
			
			ret.X = ret.Left + this.rcBorderGap.Left;
			ret.Width = rectWidth - ret.X;

			return ret;
		}
		// Lay out the categories and their children.
		private void UpdateCatGap(Rectangle rcUpdate)
		{
			// An empty area, such as before the control has a size, leaves the layout as it was.
			if (rcUpdate.IsEmpty)
				return;

			// Get adjusted boundaries.
			rcUpdate = RectClip(rcUpdate);
			rcUpdate = categoryBarPainter.AdjustRect(Internal.PainterRect.Bottom, rcUpdate);

			// First pass: subtract one step per visible category and the cached height of each
			// active ungrouped one, and count active grouped categories, which share what is left.
			int nRemaining = rcUpdate.Height;
			int nShared = 0;

			for (int i = 0; i < categories.Count; i++)
			{
				Category category = categories[i];

				if (!category.Visible)
					continue;

				if (category.Active)
				{
					if (category.groupId != -1)
						nShared++;
					else
						nRemaining -= category.cachedSize.Height;
				}

				nRemaining -= nCategoryGap;

				// When space runs out, grouped children get a height of zero; nShared 1 avoids a
				// division by zero.
				if (nRemaining < 0)
				{
					nRemaining = 0;
					nShared = 1;
					break;
				}
			}

			// Second pass: each visible category gets a top offset, and active ones get child
			// bounds just below their title row.
			int nTop = rcUpdate.Top;

			for (int i = 0; i < categories.Count; i++)
			{
				Category category = categories[i];

				if (!category.Visible)
					continue;

				category.index = nTop;

				if (!category.Active)
				{
					nTop += nCategoryGap;
					continue;
				}

				int nHeight;

				// Example: 300 pixels, step 25, four visible categories, one active ungrouped of
				// 60 and two active grouped. That leaves 300 - 60 - 100 = 140, so each grouped
				// child gets 70; any odd remainder pixel is dropped.
				if (category.groupId != -1)
					nHeight = nRemaining / nShared;
				else
					nHeight = category.cachedSize.Height;

				SetCategoryBounds(category, new Rectangle(rcUpdate.X, nTop + itemHeight, rcUpdate.Width, nHeight));
				RaiseResize(category);

				nTop += nHeight + nCategoryGap;
			}
		}

		// Do hit testing on a category.
		private bool HitTestCat(Category category, int x, int y, ref Side area)
		{
			bool bActive = category.Active;

			// Only points strictly below the category's top offset can hit it.
			if (y <= category.index)
				return false;

			// The title band counts only when enabled, and not for an active grouped category, so
			// its expanded title cannot be clicked again.
			if (y < category.index + itemHeight && category.Enabled && (!bActive || category.groupId == -1))
			{
				area = Side.Top2;
				return true;
			}

			// Points inside an active category's child bounds report area Right.
			if (bActive && category.bounds.Contains(x, y))
			{
				area = Side.Right;
				return true;
			}

			return false;
		}
		// Determine where the mouse cursor is and what category it is on if any.
		private Category HitTest(int x, int y, out int nIndex, out Side area)
		{
			// Defaults: area Left and no index when nothing is hit.
			area = Side.Left;
			nIndex = -1;

			// A capturing category gets every point, with index -1, so no title press can start.
			if (catCapture != null)
			{
				area = Side.Right;
				return catCapture;
			}

			if (categories.Count == 0)
				return null;

			Rectangle rect = RectClip(PaintRectangle);

			if (!rect.Contains(x, y))
				return null;

			// The cached last hit is tested first and reported with its cached index.
			if (catActive != null && catActive.Visible && HitTestCat(catActive, x, y, ref area))
			{
				nIndex = nCaptureIndex;
				return catActive;
			}

			int i = 0;

			foreach (Category category in categories)
			{
				// Offsets grow down the list, so once a visible category starts below the point no
				// later one can contain it.
				if (category.Visible && y < category.index)
					return null;

				if (category.Visible && HitTestCat(category, x, y, ref area))
				{
					catActive = category;
					nCaptureIndex = i;
					nIndex = i;

					return category;
				}

				// The counter includes invisible categories, so nIndex is always a collection
				// index.
				i++;
			}

			return null;
		}
		#endregion
	}
}
