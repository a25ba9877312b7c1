using System;
using System.Drawing;
using System.ComponentModel;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// The painter flags
	/// </summary>
	[Flags]
	public enum PainterFlags
	{
		/// <summary>
		/// Lets the bar skip background painting.
		/// </summary>
		NoBackground = 1, // no background to paint
		SimpleSeparator = 2, // separator should be just a plain line
	}
	
	/// <summary>
	/// Painter Rectangles
	/// </summary>
	public enum PainterRect
	{
		/// <summary>
		/// Selects which painter margin AdjustRect applies.
		/// </summary>
		Child,
		Bottom,
		ChildToBorder,
		Scroll,
	}
	/// <summary>
	/// Painter states for calling PaintItem with
	/// </summary>
	[Flags]
	public enum PainterItemStates
	{
		/// <summary>
		/// Bit flags; several states can be passed to PaintItem together.
		/// </summary>
		Normal       = 0x00,
		Active       = 0x01,
		Current      = 0x02,
		HotTrack     = 0x04,
		PrevActive   = 0x08,
	}

		/// <summary>
	///  Structure to output painter size, distance, etc
	/// </summary>
	public struct PainterSizes
	{
		/// <summary>
		/// Pixels high that a single category item takes
		/// </summary>
		public int ItemHeight;
		/// <summary>
		/// Distance from text to end of item
		/// </summary>
		public int ExtraSpace;
	}

	/// <summary>
	/// Repsonsible for painting a category bar
	/// </summary>
	public interface ICategoryBarPainter : System.IDisposable
	{

		/// <summary>
		/// Paint the background interface - included in CategoryBar Screen Paint
		/// Returns pane panel size (Overlap) if applicable
		/// </summary>
		Rectangle PaintExternal(
			IGraphicsEx gx,
			Rectangle r,
			Size sizeBtn,
			ColorButton clrButton
			);

		/// <summary>
		/// Paints one category header; categ may be null.
		/// </summary>
		void PaintItem(
			IGraphicsEx gx,
			Rectangle r,
			Rectangle rClient,
			Category categ, // optional
			ColorButton clrButton,
			PainterItemStates state,
			Size sizeBtn
			);

		/// <summary>
		/// Paint a seperator line
		/// </summary>
		/// <returns>The pixels used by the seperator</returns>
		int PaintSeparator(
			IGraphicsEx gx,
			ColorButton clrButton,
			Rectangle r,
			int pos,
			bool horizontal
			);

		/// <summary>
		/// Recalculate sizes and metrics
		/// </summary>
		void Recalculate(
			int fontHeight,
			ref PainterSizes painterSizes
			);

		/// <summary>
		/// Adjust a rectangle to account for a painter's size thus creating the new rectange
		/// </summary>
		/// <param name="painterRect">The rectangle type to use as a size master</param>
		/// <param name="r">The rectange to adjust</param>
		/// <returns>The adjusted rectangle</returns>
		Rectangle AdjustRect(
			PainterRect painterRect,
			Rectangle r
			);

		/// <summary>
		/// Calculate the size of a category item with extra space
		/// </summary>
		Size CalcMinSize(
			IGraphicsEx gx,
			string s,
			Font font
			);

		/// <summary>
		/// Access flags which specify properties
		/// </summary>
		PainterFlags Flags
		{
			// Queried by the bar before painting background and separators.
			get;
		}

		/// <summary>
		/// Size of the separator, including color
		/// </summary>
		Size SeparatorSize
		{
			// Space taken by a separator, used in layout.
			get;
		}

		/// <summary>
		/// Color of the separator
		/// </summary>
		Color SeparatorColor(
			ColorButton clrButton
			);
		/// <summary>
		/// The category bar is restoring it's saved painter, which you may have
		/// modified.  Clean up and restore your modifications.
		/// </summary>
		void RestoreCategoryBar();
	}
}
