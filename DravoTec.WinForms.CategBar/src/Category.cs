using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace DravoTec.WinForms.CategBar
{
	/// <summary>
	/// Represents a collection of <see cref="Category"/> objects. You can access
	/// this collection by getting the <see cref="CategoryBar.Categories"/>
	/// property of a <see cref="CategoryBar"/> object. You cannot create
	/// instances of this class.
	/// </summary>
	public sealed class Categories : IEnumerable
	{
		#region Variables
		internal Category[] items;
		CategoryBar m_owner;
		#endregion

		#region Constructors
		internal Categories(CategoryBar owner)
		{
			items = new Category[0];
			m_owner = owner;
		}
		#endregion

		#region Public Interface
		/// <summary>
		/// Gets the <see cref="Category"/> object stored at the specified index.
		/// </summary>
		/// <param name="n">The index of the item to get.</param>
		/// <value>The <see cref="Category"/> object stored at the specified
		/// index.</value>
		public Category this[int n]
		{
			get
			{
				// Only the upper bound is checked. A past-the-end index returns null, while a
				// negative index still throws from the array access.
				if (n >= items.Length) return null;
				return items[n];
			}
		} // Categories[int]

		/// <summary>
		/// Gets the number of <see cref="Category"/> objects in the collection.
		/// </summary>
		/// <value>The number of <see cref="Category"/> objects in the
		/// collection.</value>
		public int Count
		{
			get
			{
				return items.Length;
			}
		} // Count

		/// <summary>
		/// Removes all <see cref="Category"/> objects from the collection.
		/// </summary>
		public void Clear()
		{
			// This replaces the array without touching the categories, so removed items keep their
			// bar reference and any hosted client.
			items = new Category[0];
		}

		void Add(Category category)
		{
			// The array grows by exactly one slot per add, so each add copies the whole
			// collection. For example, the fifth add allocates a 5-slot array and copies 4
			// references. Count therefore always equals the array length.
			int count = items.Length;
			Category[] na = new Category[count + 1];
			Array.Copy(items, 0, na, 0, count);
			items = na;
			items[count] = category;
		}

		/// <summary>
		/// Adds a new <see cref="Category"/> object to the end of the category
		/// collection.
		/// </summary>
		/// <returns>New category.</returns>
		public Category Add()
		{
			Category category = new Category(m_owner);
			Add(category);
			return category;
		}

		/// <summary>
		/// Returns an integer representing the zero-based index of the specified
		/// <see cref="Category"/> object.
		/// </summary>
		/// <param name="category">The <see cref="Category"/> object.</param>
		/// <returns>An integer representing the index of the specified category
		/// object. If the category object is not found, returns -1.</returns>
		public int IndexOf(Category category)
		{
			// The match is by reference equality. A null argument returns -1 unless a null slot
			// exists.
			for (int q = 0; q < items.Length; ++q)
				if (category == items[q]) return q;
			return -1;
		}
		#endregion

		#region IEnumerable Members

		IEnumerator IEnumerable.GetEnumerator()
		{
			return items.GetEnumerator();
		} // IEnumerable.GetEnumerator
		#endregion
	} // class Categories

	/// <summary>
	/// Represents an area in the <see cref="CategoryBar"/> control containing a set
	/// of bar items. You cannot create new instances of this class.
	/// </summary>
	public sealed class Category : IEnumerable, IUIObject, IScrollBarContainer
	{
		/// <summary>
		/// These are bit flags combined in one field, so the values must stay distinct powers of
		/// two.
		/// </summary>
		internal enum CategoryState
		{
			Active2 = 1,
			Enabled2 = 2,
			Visible2 = 4
		}
		#region Variables
		internal ColorButton colors;
		internal string text;
		internal ICategory client;
		internal object tag;
		internal int picture;
		internal CategoryBar bar;
		internal CategoryState state;
		internal int groupId;
		internal int index;
		internal Rectangle bounds;
		internal IDockableBarMouse mouseHandler;
		internal Size cachedSize;
		#endregion

		#region Constructors
		internal Category(CategoryBar owner)
		{
			// -1 means no image. Image indices start at 0.
			picture = -1;
			bar = owner;
			// New categories start enabled and visible but not active.
			state = CategoryState.Enabled2 | CategoryState.Visible2;
		}
		#endregion

		#region Public Interface
		/// <summary>
		/// Gets a <see cref="ColorButton"/> object representing the colors for the
		/// category area.
		/// </summary>
		/// <value>The <see cref="ColorButton"/> object.</value>
		public ColorButton Colors
		{
			get
			{
				// The colour object is created lazily on first access, so the field can be null
				// until then.
				if (colors == null) colors = new ColorButton();
				return colors;
			}
		} // Colors

		/// <summary>
		/// Gets or sets the text of the category.
		/// </summary>
		/// <value>String with text for the category.</value>
		public string Text
		{
			get
			{
				return text;
			}
			set
			{
				text = value;
			} // set
		} // Text

		/// <summary>
		/// Gets or sets the <see cref="ICategory"/> client associated with the
		/// corresponding category.
		/// </summary>
		/// <value>The <see cref="ICategory"/> object.</value>
		public ICategory Client
		{
			get
			{
				return client;
			}
			set
			{
				// Only a client that is being swapped out while its category is selected gets the
				// Replaced state. That lets the old client hide or dispose its control before the
				// new one is attached.
				bool replaced = false;
				if (bar != null && bar.SelectedCategory == this && client != null)
				{
					replaced = true;
					bar.SetCategoryState(this, CategoryStates.Replaced, false);
				}
				client = value;
				// This is null when the client does not handle mouse input itself, so callers must
				// check it before use.
				mouseHandler = value as IDockableBarMouse;
				// A null value detaches the client, so there is nothing to link back.
				if (client != null)
					client.Category = this;
				// The new client is re-activated only when an old one was replaced on the selected
				// category. A first assignment, or one to an unselected category, leaves
				// activation to the bar.
				if (replaced)
					bar.ActivateCategoryAndRepaint(this, CategoryStates.Active | CategoryStates.Added, false);
			} // set
		} // Client

		/// <summary>
		/// Gets or sets the custom information associated with this category.
		/// </summary>
		/// <value>Custom object.</value>
		public object Tag
		{
			get
			{
				return tag;
			}
			set
			{
				tag = value;
			}
		} // Tag

		/// <summary>
		/// Gets or sets the index of the image to be displayed in this category.
		/// </summary>
		/// <value>Index of image to display.</value>
		public int Picture
		{
			get
			{
				return picture;
			}
			set
			{
				picture = value;
			} // set
		} // Picture

		/// <summary>
		/// Gets or sets the number of the group in which this category will appear.
		/// </summary>
		/// <value>Group number.</value>
		public int Group
		{
			get
			{
				return groupId;
			}
			set
			{
				groupId = value;
			} // set
		} // Group

		/// <summary>
		/// Gets or sets whether or not the category is enabled.
		/// </summary>
		/// <value>Boolean value indicating whether or not the category is
		/// enabled.</value>
		public bool Enabled
		{
			get
			{
				return (state & CategoryState.Enabled2) != 0;
			}
			set
			{
				if (value) state |= CategoryState.Enabled2;
				else state &= ~CategoryState.Enabled2;
			} // set
		} // Enabled

		/// <summary>
		/// Gets or sets whether or not the category is active.
		/// </summary>
		/// <value>Boolean value indicating whether or not the category is
		/// active.</value>
		public bool Active
		{
			get
			{
				return (state & CategoryState.Active2) != 0;
			}
			// Only the bar's dirty flag is set here. No state change or redraw is pushed, so the
			// change shows up on the bar's next layout pass.
			set
			{
				if (value) state |= CategoryState.Active2;
				else state &= ~CategoryState.Active2;
				if (bar != null)
					bar.stateFlags |= CategoryBar.StateFlags.Dirty;
			} // set
		} // Active

		/// <summary>
		/// Gets or sets whether or not the category is visible.
		/// </summary>
		/// <value>Boolean value indicating whether or not the category is
		/// visible.</value>
		public bool Visible
		{
			get
			{
				return (state & CategoryState.Visible2) != 0;
			}
			// Unlike Active, changing visibility makes the bar recompute this category's state and
			// redraw immediately.
			set
			{
				if (value) state |= CategoryState.Visible2;
				else state &= ~CategoryState.Visible2;
				if (bar != null)
				{
					bar.stateFlags |= CategoryBar.StateFlags.Dirty;
					bar.SetCategoryState(this, 0, false);
					bar.Redraw();
				}
			} // set
		} // Visible
		#endregion

		#region IEnumerable Members
		IEnumerator IEnumerable.GetEnumerator()
		{
			// This throws when no client is assigned.
			return client.GetEnumerator();
		} // IEnumerable.GetEnumerator
		#endregion

		#region IUIObject Members
		int IUIObject.GetCommandMenu()
		{
			return -1;
		} // IUIObject.GetCommandMenu

		void IUIObject.OnCommandEvent(object src, CommandsEventArgs e, ref bool handled)
		{
			// Only command id -1 selects this category. All other commands are left unhandled.
			if (e.nID == -1)
			{
				bar.SetSelectedIndex(bar.Categories.IndexOf(this), false, true);
				handled = true;
			}
		} // IUIObject.OnCommandEvent

		string IUIObject.GetString(UIString uis)
		{
			switch(uis)
			{
				// The category text is returned for the help string.
				case UIString.HelpURL: return text;
				// The command name encodes the current position, so it changes if categories
				// before this one are added or cleared. It reads "C,-1" when the category is not
				// in the bar's collection.
				case UIString.CommandName: return "C," + bar.Categories.IndexOf(this).ToString();
			}
			return null;
		} // IUIObject.GetString

		object IUIObject.GetValue(UIValue uiv)
		{
			switch (uiv)
			{
				case UIValue.PostBackValue:
				{
					Link l = new Link();
					l.Init(this, ((ICategoryBar)bar).LinkHost, true);
					l.PostBack = true;
					return l;
				}
				case UIValue.Attributes: return ((ICategoryBar)bar).OwnerExtension;
			}
			return null;
		} // IUIObject.GetValue

		bool IUIObject.MouseTrack(int x, int y)
		{
			return false;
		} // IUIObject.MouseTrack

		#endregion

		#region IHitTestElement Members
		object IHitTestElement.ContextData
		{
			get
			{
				return null;
			}
		} // IHitTestElement.ContextData

		HitType IHitTestElement.HitType
		{
			get
			{
				return HitType.CategoryPanel;
			}
		} // IHitTestElement.HitType
		#endregion

		#region IScrollBarContainer Members
		/// <summary>
		/// Intentionally empty. The category does not react to embedded scroll bar movement.
		/// </summary>
		void IScrollBarContainer.UpdateScrollPosition(EmbeddedScrollBar sb)
		{
		} // IScrollBarContainer.UpdateScrollPosition
		#endregion
	} // class Category

	#region CategoryPaintEventArgs
	/// <summary>
	/// Provides event information about the paint operation for a
	/// <see cref="CategoryBar"/> control. An instance of this class is
	/// passed as a parameter of the <see cref="CategoryBar.CategoryPaint"/>
	/// delegate.
	/// </summary>
	public sealed class CategoryPaintEventArgs : EventArgs
	{
		IGraphicsEx m_gx;
		Rectangle m_rct;
		ICategoryObject m_co;
		CategoryPaint m_paint;
		/// <summary>
		/// The rectangle is passed by ref but only copied, so later changes by the caller do not
		/// affect these event args.
		/// </summary>
		internal CategoryPaintEventArgs(IGraphicsEx gx, ref Rectangle rct, ICategoryObject co, CategoryPaint paint)
		{
			m_gx = gx;
			m_rct = rct;
			m_co = co;
			m_paint = paint;
		} // CategoryPaintEventArgs.CategoryPaintEventArgs

		/// <summary>
		/// Gets the <see cref="Graphics"/> object used to paint the category item.
		/// </summary>
		/// <value>The <see cref="Graphics"/> object used to paint the category
		/// object.</value>
		public IGraphicsEx GraphicsExt
		{
			get
			{
				return m_gx;
			} // get
		} // GraphicsExt

		/// <summary>
		/// Gets a <see cref="Rectangle"/> that represents the part of the form that
		/// needs to be painted.
		/// </summary>
		/// <value>A <see cref="Rectangle"/> that represents the part of the form
		/// that needs to be painted.</value>
		public Rectangle Rectangle
		{
			get
			{
				return m_rct;
			} // get
		} // Rectangle
		
		/// <summary>
		/// Gets the category item associated with the paint event.
		/// </summary>
		/// <value>The category item associated with the paint event.</value>
		public ICategoryObject CategoryObject
		{
			get
			{
				return m_co;
			} // get
		} // CategoryObject

		/// <summary>
		/// Gets the <see cref="CategoryPaint"/> specifying what the
		/// <see cref="CategoryBar"/> control should display.
		/// </summary>
		/// <value>A <see cref="CategoryPaint"/> value specifying what the
		/// <see cref="CategoryBar"/> control should display.
		/// </value>
		public CategoryPaint CategoryPaint
		{
			get
			{
				return m_paint;
			} // get
		} // CategoryPaint
	} // class CategoryPaintEventArgs
	#endregion

	#region CategoryEventArgs
	/// <summary>
	/// Provides information about mouse events that occured in the
	/// <see cref="CategoryBar"/> control.
	/// </summary>
	public sealed class CategoryEventArgs : EventArgs
	{
		#region Variables
		Category m_category;
		ICategoryObject m_co;
		CategoryEvent m_ce;
		/// <summary>
		/// These are internal so the bar can adjust the position without going through the public
		/// setters.
		/// </summary>
		internal int posX, posY;
		#endregion

		#region Constructors
		internal CategoryEventArgs(Category c, 
								  ICategoryObject co, 
								  CategoryEvent ce, 
								  int x, int y)
		{
			m_category = c;
			m_co = co;
			m_ce = ce;
			posX = x;
			posY = y;
		} // CategoryEventArgs.CategoryEventArgs
		#endregion

		#region Public Interface
		/// <summary>
		/// Gets the <see cref="Category"/> associated with the mouse event.
		/// </summary>
		/// <value>The <see cref="Category"/> associated with the mouse
		/// event.</value>
		public Category Category
		{
			get
			{
				return m_category;
			}
		} // Category

		/// <summary>
		/// Gets the item associated with the mouse event.
		/// </summary>
		/// <value>The item associated with the mouse event.</value>
		public ICategoryObject CategoryObject
		{
			get
			{
				return m_co;
			}
		} // CategoryObject

		/// <summary>
		/// Gets the <see cref="CategoryEvent"/> associated with the mouse event.
		/// </summary>
		/// <value>The <see cref="CategoryEvent"/> associated with the mouse
		/// event.</value>
		public CategoryEvent CategoryEvent
		{
			get
			{
				return m_ce;
			}
		} // CategoryEvent

		/// <summary>
		/// Gets or sets the x-coordinate of the mouse event.
		/// </summary>
		/// <value>The x-coordinate of the mouse event.</value>
		public int X
		{
			get
			{
				return posX;
			} // get
			set
			{
				posX = value;
			} // set
		} // X

		/// <summary>
		/// Gets or sets the y-coordinate of the mouse event.
		/// </summary>
		/// <value>The y-coordinate of the mouse event.</value>
		public int Y
		{
			get
			{
				return posY;
			} // get
			set
			{
				posY = value;
			} // set
		} // Y
		#endregion
	} // class CategoryEventArgs
	#endregion

	#region CategoryControl
	/// <summary>
	/// Represents a <see cref="CategoryBar"/> category control able to host a
	/// custom control. This class is abstract.
	/// </summary>
	public abstract class CategoryControl : ICategory
	{
		#region Variables
		Control m_control;
		Category m_category;
		#endregion

		#region Constructors
		/// <summary>
		/// Initializes a new instance of the <see cref="CategoryControl"/> class.
		/// </summary>
		protected CategoryControl()
		{
		} // CategoryControl.CategoryControl
		#endregion

		#region Protected Methods
		/// <summary>
		/// Creates the <see cref="Control"/> object that will be hosted on the
		/// <see cref="CategoryBar"/> object. Derived this method in derived
		/// classes to create the category, which will be displayed on the
		/// <see cref="CategoryBar"/> panel. This method is called each time the
		/// category is activated.
		/// </summary>
		/// <param name="parent">The parent form.</param>
		/// <returns>The control created.</returns>
		protected abstract Control CreateControl(Control parent);

		/// <summary>
		/// Determines whether the category control should be destroying whenever
		/// the state changes. If this method returns true, a new control will be
		/// created each time the category state changes to active.
		/// </summary>
		/// <param name="state">The current state of the category control.</param>
		/// <returns>True if control should be destroyed, false otherwise.</returns>
		/// <seealso cref="CategoryStates">CategoryStates Enumeration.</seealso>
		protected abstract bool ShouldDestroyControl(CategoryStates state);

		/// <summary>
		/// Gets the minimum size of the category item
		/// </summary>
		/// <param name="gx">The <see cref="Graphics"/> object associated with the
		/// category object.</param>
		/// <returns>The minimum size of the category item.</returns>
		protected abstract Size GetMinSize(IGraphicsEx gx);
		#endregion

		#region ICategory Members
		/// <summary>
		/// Activation creates the hosted control lazily on first use. It re-attaches a control that
		/// lost its parent and otherwise just shows it.
		/// </summary>
		void ICategory.Activate(ICategoryBar owner, CategoryStates state, bool requestFocus)
		{
			if ((state & CategoryStates.Active) != 0)
			{
				if (m_control == null)
				{
					// The owner's control is the parent. Only a newly created control takes the
					// bar's inside colour; a reused control keeps whatever colour it has.
					m_control = CreateControl((Control)owner.Control);
					m_control.BackColor = owner.Colors.Inside;
				}
				else if (m_control.Parent == null)
				{
					Control parent = (Control)owner.Control;
					// If the owner has no control, the existing control stays unparented but is
					// still made visible.
					if (parent != null)
						parent.Controls.Add(m_control);
				}
				m_control.Visible = true;
			}
			else if (m_control != null)
			{
				// When deactivating, the derived class decides between disposing the control, in
				// which case it is recreated on the next activation, and merely hiding it.
				if (ShouldDestroyControl(state))
				{
					m_control.Dispose();
					m_control = null;
				}
				else m_control.Visible = false;
			}
		} // ICategory.Activate

		Size ICategory.CalcMinSize(IGraphicsEx gx)
		{
			return GetMinSize(gx);
		} // ICategory.CalcMinSize

		void ICategory.Paint(IGraphicsEx gx, Rectangle rct, ColorButton cb)
		{
			// nothing to do
		} // ICategory.Paint
		
		ICategoryBarPainter ICategory.Painter
		{
			get
			{
				return null;
			}
			set
			{
				// nothing
			}
		} // ICategory.Painter

		Rectangle ICategory.Bounds
		{
			get
			{
				// There is no stored bounds value. Bounds set before the control exists are
				// dropped, and the getter returns Rectangle.Empty until it exists.
				if (m_control != null)
					return m_control.Bounds;
				return Rectangle.Empty;
			}
			set
			{
				if (m_control != null)
					m_control.Bounds = value;
			} // set
		} // ICategory.Bounds

		Font ICategory.Font
		{
			get
			{
				// This is null until a control has been created, so callers must fall back to
				// their own font.
				if (m_control != null)
					return m_control.Font;
				return null;
			}
		} // ICategory.Font

		CategoryFlags ICategory.Flags
		{
			get
			{
				// No category flags are reported for hosted controls.
				return 0;
			}
		} // ICategory.Flags

		IEnumerator IEnumerable.GetEnumerator()
		{
			// A hosted control exposes no bar items. Enumerating a category whose client is this
			// class yields an empty enumerator.
			return new object[0].GetEnumerator();
		} // IEnumerable.GetEnumerator

		Category ICategory.Category
		{
			get
			{
				return m_category;
			}
			set
			{
				m_category = value;
			}
		} // ICategory.Category

		void ICategory.UpdateSize()
		{
			// nothing to do
		} // ICategory.UpdateSize
		#endregion
	} // class CategoryControl
	#endregion
} // namespace DravoTec.WinForms.CategBar
