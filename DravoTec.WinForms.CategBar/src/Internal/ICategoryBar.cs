using System.Drawing;
using System.ComponentModel;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// Interface for the CategoryBar
	/// </summary>
	public interface ICategoryBar
	{
		///<summary>UIPaint for icons of normal size (big)</summary>
		IUIPaint UIPaintBig
		{
			// Icon painter for large icons; UIPaintSmall serves small ones.
			get;
		}

		///<summary>UIPaint for icons of small size</summary>
		IUIPaint UIPaintSmall
		{
			get;
		}

		///<summary>The font for text in the bar</summary>
		Font Font
		{
			get;
			set;
		}

		///<summary>The currently selected category detail</summary>
		Category SelectedCategory
		{
			// Read-only here; selection changes come through the bar itself.
			get;
		}

		///<summary>Notify container about category events</summary>
		void SendClick(
			Category category,
			ICategoryObject categoryDetail,
			CategoryEvent categEvent,
			int x,
			int y
			);

		///<summary>Notify container that an item should be painted</summary>
		void SendPaint(
			IGraphicsEx gx,
			Rectangle r,
			ICategoryObject categoryDetail,
			CategoryPaint catPaint
			);

		///<summary>The current cursor</summary>
		object Cursor
		{
			// Typed as object so the interface does not bind to a cursor type.
			set;
			get;
		}

		/// <summary>Capture or release mouse capture </summary>
		/// <remarks>
		/// Capture should be called before a rich text control is to be
		/// shown. This will release the capture. Category param is currently
		/// unused.
		/// </remarks>
		void CaptureChild(
			bool capture,
			Category category // not used currently
			);

		///<summary>Create an IGraphicsEx object</summary>
		IGraphicsEx CreateGraphicsExt(
			Category category
			);

		///<summary>The standard color for backgrounds</summary>
		Color BackColor
		{
			// Used by categories for their default fill.
			get;
		}
		///<summary>The standard color for outline</summary>
		Color InsideColor
		{
			get;
		}

		///<summary>Invalidate a rectangle</summary>
		void InvalidateRect(
			Rectangle r
			);

		///<summary>Update</summary>
		void Update();

		///<summary>Some control or other.</summary>
		object Control
		{
			// Typed as object; callers cast to the control type they expect.
			get;
		}

		///<summary>Colors of the dockform.</summary>
		ColorButton Colors
		{
			get;
		}

		///<summary>Channel for pumping mouse messages</summary>
		IDockableBarMouse MouseListener
		{
			// Settable so the mouse message channel can be swapped.
			get;set;
		}

		///<summary>Painter</summary>
		ICategoryBarPainter Painter
		{
			// Categories may install their own painter and restore it later.
			set; get;
		}

		///<summary>Update the scroll buttons</summary>
		void UpdateScroll(
			bool repaint
			);

		///<summary>Get the link host</summary>
		ILinkHost LinkHost
		{
			// Read-only host for link handling.
			get;
		}

		///<summary>Get the extension form</summary>
		IExtensionX OwnerExtension
		{
			get;set;
		}

		///<summary>Sizes changed re-calculate...</summary>
		void UpdateSize();
	}
}
