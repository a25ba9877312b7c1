using System;
using System.Drawing;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// A collection of <see cref="TextAdornment"/> objects drawn as a label strip.
	/// </summary>
	internal class AdornmentCollection : System.Collections.CollectionBase
	{
		// members
		Font m_labelFont;
		SolidBrush m_labelBrush;
		SolidBrush m_shadowBrush;
		int m_height;
		int m_width;
		private Chart m_chart;

		/// <summary>
		/// AdornmentCollection constructor.
		/// </summary>
		internal AdornmentCollection(Font labelFont, Color labelColor, Color shadowColor, Chart chart):
			base()
		{
			// Copies the caller's font so this collection owns and may dispose its own instance.
			m_labelFont=new Font(labelFont.FontFamily, labelFont.Size, labelFont.Style);
			m_labelBrush=new SolidBrush(labelColor);
			m_shadowBrush=new SolidBrush(shadowColor);
			m_height=0;
			m_width=0;
			m_chart = chart;
		}

		public Font Font
		{
			get
			{
				return m_labelFont;
			}
			set
			{
				// The setter disposes the previous font and keeps the given object, so the caller
				// passes ownership.
				if (m_labelFont!=null)
					m_labelFont.Dispose();
				m_labelFont=value;
			}
		}

		public SolidBrush PositiveBrush
		{
			get
			{
				return m_labelBrush;
			}
			set
			{
				if (m_labelBrush!=null)
					m_labelBrush.Dispose();
				// A fresh brush is created from the given color; the passed brush remains the
				// caller's to dispose.
				m_labelBrush=new SolidBrush(value.Color);
			}
		}

		public SolidBrush NegativeBrush
		{
			get
			{
				return m_shadowBrush;
			}
			set
			{
				if (m_shadowBrush!=null)
					m_shadowBrush.Dispose();
				m_shadowBrush=new SolidBrush(value.Color);
			}
		}

		/// <summary>
		/// Gets or set the label height.
		/// </summary>
		public int Height
		{
			get
			{
				return m_height;
			}
			// Any size change clears every non-drawer element's cached width so it is measured
			// again on the next draw.
			set
			{
				m_height=value;
				foreach (TextAdornment adornment in List)
				{
					if (!adornment.HasDrawer)
						adornment.ResetMeasuredWidth = true;
				}
			}
		}

		/// <summary>
		/// Gets or sets the label width.
		/// </summary>
		public int Width
		{
			get
			{
				return m_width;
			}
			set
			{
				m_width=value;
				foreach (TextAdornment adornment in List)
				{
					if (!adornment.HasDrawer)
						adornment.ResetMeasuredWidth = true;
				}
			}
		}

		/// <summary>
		/// Adds an adornment to the end of the collection.
		/// </summary>
		/// <param name="adornment">The <see cref="TextAdornment"/> to add.</param>
		public void Add(TextAdornment adornment)
		{
			this.List.Add(adornment);
		}

		/// <summary>
		/// Inserts a study into the collection at the specified index.
		/// </summary>
		/// <param name="index">the zero-based index where value should be inserted.</param>
		/// <param name="value">The <see cref="Study"/> to insert.</param>
		public void Insert(int index, Study value)
		{
			this.List.Insert(index, value);
		}

		/// <summary>
		/// Removes a specific study from the collection.
		/// </summary>
		/// <param name="value">The <see cref="Study"/> to remove from the collection.</param>
		public void Remove(Study value)
		{
			this.List.Remove(value);
		}

		/// <summary>
		/// Determines whether a specific study is in the collection.
		/// </summary>
		/// <param name="value">The <see cref="Study"/> to locate in the collection.</param>
		/// <returns>true if study is found in the collection; otherwise, false.</returns>
		public bool Contains(Study value)
		{
			return this.List.Contains(value);
		}

		/// <summary>
		/// Copies the entire collection to a one-dimensional array, starting at the specified index of the target array.
		/// </summary>
		/// <param name="array">The one-dimensional array that is the destination of the elements copied from the collection. The array must have zero-based indexing.</param>
		/// <param name="index">The zero-based index in array at which copying begins.</param>
		public void CopyTo(Study[] array, int index)
		{
			this.List.CopyTo(array, index);
		}

		/// <summary>
		/// Returns the zero-based index of the first occurrence of a study in the collection.
		/// </summary>
		/// <param name="value">The <see cref="Study"/> to locate in the collection.</param>
		/// <returns>The zero-based index of the first occurrence of value in the collection, if found; otherwise, -1.</returns>
		public int IndexOf(Study value)
		{
			return this.List.IndexOf(value);
		}

		/// <summary>
		/// Paints the adornments in the collection.
		/// </summary>
		/// <param name="g"></param>
		/// <param name="left"></param>
		/// <param name="top"></param>
		public void Draw(Graphics g, int left, int top)
		{
			int cur_left;
			Bitmap studyLabels;
			Graphics sg;
			Rectangle rct;

			// A zero height draws nothing and skips creating the bitmap.
			if (this.Height==0)
				return;
			cur_left = 0;
			// Labels are drawn into an off-screen bitmap of Width by Height and copied to g in one
			// step at left, top.
			studyLabels = new Bitmap(this.Width, this.Height, g);
			sg = Graphics.FromImage(studyLabels);
			// The clip keeps element drawing inside the strip bounds.
			sg.SetClip(new Rectangle(0, 0, m_width, m_height));
			rct = new Rectangle(left, top, this.Width, this.Height);
			AdornmentPainter.Draw(sg, rct, m_chart, this.PositiveBrush);
			foreach (TextAdornment adornment in List)
			{
				// Each element advances cur_left by its own width, so elements are laid out left
				// to right in collection order.
				adornment.Draw(sg, rct.Width, rct.Height, ref cur_left, this.Font, this.PositiveBrush, this.NegativeBrush);
			}
			g.DrawImage(studyLabels, rct);
			sg.Dispose();
			studyLabels.Dispose();
		}
	}	// AdornmentCollection

	/// <summary>
	/// A single text element of the label strip.
	/// It shows either a static text, a text supplied by a formatter, or is drawn by a custom drawer.
	/// </summary>
	internal class TextAdornment
	{
		private string m_itemText;
		private System.Drawing.StringAlignment m_alignment;
		private TextStyleProvider m_formatter;
		private DrawTextHandler m_drawer;
		private string m_caption;
		private System.Drawing.FontStyle m_fontStyle;

		/// <summary>
		/// -1 means the width is not yet known and is measured from the caption on the next draw.
		/// </summary>
		private int m_width = -1;

		internal TextAdornment()
		{
			m_caption = m_itemText = string.Empty;
			m_alignment = System.Drawing.StringAlignment.Near;
			m_fontStyle = System.Drawing.FontStyle.Regular;
			m_formatter = null;
			m_drawer = null;
		}

		internal TextAdornment(string itemText, System.Drawing.FontStyle fontStyle)
		{
			m_caption = m_itemText = itemText;
			m_alignment = System.Drawing.StringAlignment.Near;
			m_fontStyle = fontStyle;
			m_formatter = null;
			m_drawer = null;
		}

		internal TextAdornment(string itemText, string caption, System.Drawing.StringAlignment itemAlignment, TextStyleProvider formatter,
			System.Drawing.FontStyle fontStyle) :
		this(itemText, fontStyle)
		{
			m_alignment = itemAlignment;
			m_formatter = formatter;
			m_caption = caption;
		}

		/// <summary>
		/// Drawer elements keep the given fixed width; a -1 width would still be measured from the
		/// empty caption.
		/// </summary>
		internal TextAdornment(int width, DrawTextHandler drawer):
			this()
		{
			m_width = width;
			m_drawer = drawer;
		}

		/// <summary>
		/// Gets the function that returns the text, color and style of this element.
		/// </summary>
		public TextStyleProvider Formatter
		{
			get
			{
				return m_formatter;
			}
		}

		/// <summary>
		/// Gets a value indicating whether a formatter is set.
		/// </summary>
		public bool HasFormatter
		{
			get
			{
				return !(m_formatter==null);
			}
		}

		/// <summary>
		/// Gets the function that draws this element.
		/// </summary>
		public DrawTextHandler Drawer
		{
			get
			{
				return m_drawer;
			}
		}

		/// <summary>
		/// Gets a value indicating whether a drawer is set.
		/// </summary>
		internal bool HasDrawer
		{
			get
			{
				return !(m_drawer==null);
			}
		}

		/// <summary>
		/// Gets or sets the text to be displayed in this element.
		/// </summary>
		public string Text
		{
			get
			{
				return m_itemText;
			}
			set
			{
				m_itemText=value;
			}
		}

		/// <summary>
		/// Gets or sets a value indicating the alignment of the text of this element in the boundaries of the element.
		/// </summary>
		public System.Drawing.StringAlignment Alignment
		{
			get
			{
				return m_alignment;
			}
			set
			{
				m_alignment=value;
			}
		}

		/// <summary>
		/// Gets or sets the font style in which the text of this element is displayed.
		/// </summary>
		public System.Drawing.FontStyle Style
		{
			get
			{
				return m_fontStyle;
			}
			set
			{
				m_fontStyle=value;
			}
		}

		/// <summary>
		/// Gets or sets the text used to measure the width of the element.
		/// </summary>
		public string Caption
		{
			get
			{
				return m_caption;
			}
			set
			{
				m_caption=value;
			}
		}

		/// <summary>
		/// Gets a value indicating whether the width of the element is known.
		/// </summary>
		public bool HasMeasuredWidth
		{
			get
			{
				return !(m_width==-1);
			}
		}

		/// <summary>
		/// Clears the width of the element so that it is measured again.
		/// </summary>
		public bool ResetMeasuredWidth
		{
			set
			{
				m_width=-1;
			}
		}

		/// <summary>
		/// Draws the element using the graphical context.
		/// </summary>
		/// <param name="g">The graphical context.</param>
		/// <param name="maxWidth">The available width.</param>
		/// <param name="height">The available height.</param>
		/// <param name="left">The current horizontal position, advanced by the width of the element.</param>
		/// <param name="font">The font in which to display the text.</param>
		/// <param name="backBrush">The background brush handed to the drawer.</param>
		/// <param name="textBrush">The brush with which to draw the text.</param>
		internal void Draw(System.Drawing.Graphics g, int maxWidth, int height, ref int left, System.Drawing.Font font, System.Drawing.Brush backBrush, System.Drawing.Brush textBrush)
		{
			string itemText;
			System.Drawing.Color color;
			bool removeTextBrush, removeModifiedFont;
			SizeF sz;
			int off;
			FontStyle fontStyle;

			itemText=this.Text;

			removeTextBrush=removeModifiedFont=false;

			// The element style overrides the shared font; the derived font is disposed at the end
			// of this call.
			if (font.Style!=this.Style)
			{
				font=new System.Drawing.Font(font, this.Style);
				removeModifiedFont=true;
			}
			// The width is measured from Caption, not from the shown text, so a caption sized for
			// the longest text keeps columns steady.
			if (m_width==-1)
				m_width=(int)g.MeasureString(m_caption, font).Width;

			if (this.HasDrawer)
			{
				// A custom drawer always advances by the full width, with no check against
				// maxWidth.
				this.Drawer.Invoke(g, new Rectangle(left, 0, m_width, height), backBrush, textBrush, font, itemText, m_alignment);
				left+=m_width;
			}
			else
			{
				if (this.HasFormatter)
				{
					fontStyle=font.Style;
					color=System.Drawing.Color.Empty;
					// The formatter may replace the text, color and style; Color.Empty means keep
					// the supplied text brush.
					this.Formatter.Invoke(this.Text, out itemText, out color, out fontStyle);
					if (!color.Equals(System.Drawing.Color.Empty))
					{
						textBrush=new System.Drawing.SolidBrush(color);
						removeTextBrush=true;
					}
					if (fontStyle!=font.Style)
					{
						// Disposes the style-adjusted font once its replacement is built so only one
						// derived font is kept.
						System.Drawing.Font styledFont=new System.Drawing.Font(font, fontStyle);
						if (removeModifiedFont)
							font.Dispose();
						font=styledFont;
						removeModifiedFont=true;
					}
				}
				sz=g.MeasureString(itemText, font);
				// Elements with a width of zero or less are measured but not drawn and do not
				// advance left.
				if (m_width>0)
				{
					// Text that would overrun the strip stops this element without advancing left;
					// any brush or font created above is not disposed on this path.
					if (left+sz.Width>maxWidth)
						return;
					off=0;
					switch (m_alignment)
					{
						case StringAlignment.Center:
							// Centring offset, e.g. width 80 and text 50 wide gives 15; it goes
							// negative when the text is wider.
							off=(m_width-(int)sz.Width)/2;
							break;
						case StringAlignment.Far:
							if (sz.Width<m_width)
								off=(m_width-(int)sz.Width);
							break;
					}
					g.DrawString(itemText, font, textBrush, new RectangleF(left+off, -1, sz.Width, sz.Height), StringFormat.GenericDefault);
					left+=m_width;
				}
			}
			// Only objects created in this call are disposed; the caller's font and brushes are
			// left alone.
			if ((textBrush!=null) && removeTextBrush)
				textBrush.Dispose();
			if ((font!=null) && removeModifiedFont)
				font.Dispose();
		}
	}
}
