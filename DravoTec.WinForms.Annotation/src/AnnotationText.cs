/*
 * A bordered text annotation that draws its string turned in quarter turns, and while active shows
 * a live TextBox over the text area for editing. Setting Text or Font calls SizeToFit, which
 * measures the string and resizes the logical bounds; without a container the resize is deferred
 * through SizePending and replayed in SetOwner. OnSelectedChanged(true) creates the editor and
 * parents it to the container window, and OnSelectedChanged(false) copies its text back into
 * TextContent and removes it. TryScale rescales the font during a scale drag, and ResetBounds
 * restores the font saved before the first scale step.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Security;

using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation
{
	public class AnnotationText : AnnotationObject
	{
		internal Font TextFont;
		/// <summary>
		/// TextFont as it stood before the first font change in TryScale, put back by ResetBounds.
		/// </summary>
		internal Font PreviousFont;
		internal TextBox Editor;
		internal string TextContent;
		/// <summary>
		/// Count of quarter turns; RotateBounds keeps it in 0 to 3, and odd values swap width and
		/// height in SizeToFit.
		/// </summary>
		internal int OrientationValue;
		internal Color TextColorValue;
		internal StringAlignment LineAlignmentValue;
		internal StringAlignment AlignValue;
		/// <summary>
		/// Set when a resize to fit was asked for with no container to measure with.
		/// </summary>
		internal bool SizePending;
		private DrawTextStyles tst;
		/// <summary>
		/// True once PreviousFont holds the pre-scale font, so later scale steps do not overwrite
		/// it.
		/// </summary>
		private bool fontScaled;

		public AnnotationText()
		{
			Editor = null;
			tst = DrawTextStyles.WordWrap;
			OrientationValue = 0;
			AlignValue = StringAlignment.Near;
			LineAlignmentValue = StringAlignment.Near;
			TextContent = "Text";
			TextColorValue = Color.Black;
			SizePending = false;
		}

		public AnnotationText(string text) : this()
		{
			TextContent = text;
			// With no container attached yet, this only sets SizePending and the real sizing
			// happens in SetOwner.
			SizeToFit();
		}

		virtual protected Rectangle TextRect {
			get {
				Rectangle rect = DisplayRect;
				// Inset by the border width on every side, so text and editor stay inside the
				// outline.
				rect.Inflate(-BorderLine.Width, -BorderLine.Width);
				return rect;
			}
		}

		protected override void CommitBounds(bool reAttach)
		{
			base.CommitBounds(reAttach);
			UpdateEditorBounds();
		}

		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r)
		{
			Rectangle rect;

			rect = NormalizeRectangle(r);
			gx.FillRectangle(FillBrush, rect.X, rect.Y, rect.Width, rect.Height);
			gx.DrawRectangle(OutlinePen, rect.X, rect.Y, rect.Width, rect.Height);
			RenderText(gx);
		}

		protected virtual void SizeToFit(IGraphicsEx gx)
		{
			Size size;
			int i;
			Rectangle rect;
			// The do/while(false) lets break skip the swap for even orientations; at orientation 1
			// a measured 120x20 becomes 20x120.
			do
			{
				SizeF sizeF = gx.MeasureString(this.TextContent, MyFont);
				size = sizeF.ToSize();
				if ((this.OrientationValue & 1) != 1)
				{
					break;
				}
				i = size.Width;
				size.Width = size.Height;
				size.Height = i;
			}
			while (false);
			rect = LogicalBounds;
			// Border on both sides plus one pixel: text 120 wide with border 2 gives 125.
			rect.Width = size.Width + BorderLine.Width * 2 + 1;
			rect.Height = size.Height + BorderLine.Width * 2 + 1;
			LogicalBounds = rect;

			this.SizePending = false;

			// The override of CommitBounds also moves any open editor to the new text area.
			CommitBounds(false);
		}

		internal void RenderText(IGraphicsEx g)
		{
			Rectangle rect;
			Point point;

			rect = TextRect;
			// Center of the text rectangle, rounded up for odd sizes. The rectangle is moved so
			// this point is the origin, turned 90 degrees once per quarter turn of
			// OrientationValue, then moved back.
			point = new Point((rect.Left + rect.Right + 1) / 2, (rect.Top + rect.Bottom + 1) / 2);
			rect.Offset(-point.X, -point.Y);

			for (int j = 0; j < this.OrientationValue; j++)
			{
				// Maps (l,t,r,b) to (-t,l,-b,r), a 90 degree turn about the origin; -50,-10,50,10
				// becomes 10,-50,-10,50, whose width is negative, hence the normalize below.
				rect = Rectangle.FromLTRB(-rect.Top, rect.Left, -rect.Bottom, rect.Right);
			}
			rect.Offset(point.X, point.Y);

			rect = NormalizeRectangle(rect);

			// OrientationValue counts quarter turns, and the angle is passed in tenths of a
			// degree, so 1 gives 900 and 3 gives 2700.
			DrawText drawString = new DrawText(TextColorValue, this.AlignValue, this.LineAlignmentValue, this.tst, (OrientationValue * 900), true);
			drawString.DrawString(g, this.MyFont, this.TextContent, ref rect);
			// A DrawText is built and disposed on every paint.
			drawString.Dispose();
		}

		internal override void Resize(int x, int y, bool commitChanges, HitFlag flags, bool reAttach)
		{
			base.Resize(x, y, commitChanges, flags, reAttach);
			// A manual resize cancels any pending fit, so SetOwner will not overwrite the user's
			// size.
			SizePending = false;
		}

		internal void UpdateEditorBounds()
		{
			if (this.Editor != null)
			{
				Rectangle rect = this.TextRect;
				this.Editor.Location = new Point(rect.X, rect.Y);
				this.Editor.Width = rect.Width;
				this.Editor.Height = rect.Height;
				this.Editor.Refresh();
			}
		}

		internal void FocusEditor()
		{
			// A SecurityException from focusing is ignored; the editor stays shown.
			try
			{
				if (this.Editor != null)
				{
					this.Editor.Focus();
					this.Editor.SelectAll();
				}
			}
			catch (SecurityException)
			{
			}
		}

		internal override void SetOwner(Annotations ann)
		{
			base.SetOwner(ann);
			if (this.SizePending)
			{
				this.SizeToFit();
			}
			// With no container, editing is turned off and any open editor's text is copied back.
			if (Container == null)
			{
				this.OnSelectedChanged(false);
			}
		}

		protected Font MyFont {
			get {
				if (TextFont != null)
				{
					return TextFont;
				}
				if (Container != null)
				{
					return Container.DefaultFont();
				}
				return null;
			}
		}

		internal override HitFlag HitTest(Point p)
		{
			Rectangle rect;
			HitFlag hit;
			if (!IsVisible)
			{
				return HitFlag.NoHit;
			}
			// Handles win over the body of the annotation.
			if ((hit = HitTestHandles(p)) > HitFlag.NoHit)
			{
				return hit;
			}
			// When editing is allowed and not yet active, a click on the text area starts editing;
			// while editing, clicks fall through to selection.
			if (Editor == null && (AllowFlags & AnnotationFlags.Modify) == AnnotationFlags.Modify)
			{
				rect = TextRect;
				if (rect.Contains(p))
				{
					return HitFlag.EditText;
				}
			}
			rect = DisplayRect;
			// Three pixels of slack around the display rectangle.
			rect.Inflate(3, 3);
			if (!rect.Contains(p))
			{
				return HitFlag.NoHit;
			}
			hit = HitFlag.Select;
			if ((AllowFlags & AnnotationFlags.Move) == AnnotationFlags.Move)
			{
				// Select is already set, so this in effect adds Drag.
				hit |= HitFlag.Select | HitFlag.Drag;
			}
			if ((AllowFlags & AnnotationFlags.Modify) == AnnotationFlags.Modify)
			{
				hit |= HitFlag.Modify;
			}
			return hit;
		}

		internal override void OnSelectedChanged(bool active)
		{
			Control control;
			if (active)
			{
				if (this.Editor != null)
				{
					// Already editing, so there is nothing to create.
					return;
				}
				this.Editor = new TextBox();
				Editor.Font = MyFont;
				this.Editor.Location = new Point(0, 0);
				this.Editor.Text = this.TextContent;
				this.Editor.BorderStyle = BorderStyle.None;
				this.Editor.AcceptsReturn = true;
				this.Editor.Multiline = true;
				// A TextBox cannot take a transparent back colour, so a transparent fill shows
				// white and any other fill is made fully opaque.
				if (this.FillColor == Color.Transparent)
				{
					this.Editor.BackColor = Color.White;
				}
				else
				{
					this.Editor.BackColor = Color.FromArgb(255, this.FillColor);
				}
				// Without word wrap, scroll bars let long lines be reached.
				if ((this.tst & DrawTextStyles.WordWrap) != 0)
				{
					this.Editor.WordWrap = true;
				}
				else
				{
					this.Editor.ScrollBars = ScrollBars.Both;
				}
				this.UpdateEditorBounds();
				// Parenting to the container window places the editor over the drawing surface.
				this.Editor.Parent = (Control)Container.Window;
				this.Editor.Show();
				this.FocusEditor();
			}
			else
			{
				if (this.Editor == null)
				{
					return;
				}
				// Selecting all and reading SelectedText copies the whole edited text into
				// TextContent.
				this.Editor.SelectAll();
				this.TextContent = this.Editor.SelectedText;
				try
				{
					this.Editor.Hide();
					this.Editor.Parent.Controls.Remove(this.Editor);
				}
				catch (SecurityException)
				{
				}
				// Cleared even if removal threw, so Active reports false afterwards.
				this.Editor = null;
				try
				{
					control = (Control)Container.Window;
					// Focus moves to the window's parent so keystrokes no longer go to the removed
					// editor.
					control.Parent.Focus();
				}
				catch (SecurityException)
				{
				}
			}
			// Redrawn in both directions, showing either the editor area or the rendered text.
			Invalidate();
		}

		internal override void RotateBounds(bool clockWise, Point center)
		{
			// Adding 3 is subtracting 1 modulo 4: clockwise from 0 gives 3, counterclockwise from
			// 3 gives 0.
			this.OrientationValue = (this.OrientationValue + (clockWise ? 3 : 1)) % 4;
			base.RotateBounds(clockWise, center);
		}

		internal override bool TryScale(Point pp, Point np)
		{
			bool result = base.TryScale(pp, np);
			if (result)
			{
				if (pp.Y < np.Y)
				{
					Font currentFont = this.MyFont;
					// Points times 96/72 gives pixels at 96 dpi, scaled by pp.Y/np.Y; a 12pt font
					// (16px) with pp.Y 50 and np.Y 100 becomes 8px.
					Font scaledFont = new Font(currentFont.FontFamily, (((currentFont.SizeInPoints * 96.0F) / 72.0F) * pp.Y) / np.Y, currentFont.Style, GraphicsUnit.Pixel, currentFont.GdiCharSet, currentFont.GdiVerticalFont);
					// Saved only on the first step, so ResetBounds gets back the font from before
					// scaling, not an in-between one.
					if (!this.fontScaled)
					{
						this.PreviousFont = this.TextFont;
						this.fontScaled = true;
					}
					this.TextFont = scaledFont;
				}
			}
			return result;
		}

		internal override void ResetBounds()
		{
			base.ResetBounds();
			if (this.fontScaled)
			{
				this.TextFont = this.PreviousFont;
				this.PreviousFont = null;
				this.fontScaled = false;
			}
		}

		protected override void Serialize(bool saving, IPersistBase pers)
		{
			base.Serialize(saving, pers);

			pers.Serialize("Orientation", ref this.OrientationValue, 0);

			tst = (DrawTextStyles)pers.Serialize("TextStyle", tst, DrawTextStyles.WordWrap);
			pers.Serialize("Text", ref TextContent);
			pers.Serialize("TextColor", ref TextColorValue);
			pers.Serialize("Font", ref TextFont);
			this.AlignValue = (StringAlignment)pers.Serialize("Align", this.AlignValue, StringAlignment.Near);
			this.LineAlignmentValue = (StringAlignment)pers.Serialize("LineAlignment", this.LineAlignmentValue, StringAlignment.Near);
		}

		protected override void Dispose(bool disposing)
		{
			// The Font setter stores the caller's Font as is, so disposing this annotation also
			// disposes that Font.
			if (this.TextFont != null)
			{
				this.TextFont.Dispose();
				this.TextFont = null;
			}

			base.Dispose(disposing);
		}

		public string Text {
			get {
				return TextContent;
			}
			set {
				TextContent = value;
				// Resizes the bounds to the new text, or defers that until a container is set.
				this.SizeToFit();
			}
		}

		public Font Font {
			get {
				return this.TextFont;
			}
			set {
				this.TextFont = value;
				this.SizeToFit();
			}
		}

		public Color TextColor {
			get {
				return TextColorValue;
			}
			set {
				TextColorValue = value;
			}
		}

		public StringAlignment Align {
			get {
				return this.AlignValue;
			}
			set {
				this.AlignValue = value;
			}
		}

		public StringAlignment LineAlignment {
			get {
				return this.LineAlignmentValue;
			}
			set {
				this.LineAlignmentValue = value;
			}
		}

		public int Orientation {
			get {
				return this.OrientationValue;
			}
			set {
				// Only the drawing angle changes; the bounds are neither rotated nor refitted.
				this.OrientationValue = value;
			}
		}

		public void SizeToFit()
		{
			if (this.Container != null)
			{
				// A temporary graphics from the container is used only to measure, then disposed.
				GraphicsEx gx = new GraphicsEx(Container.CreateGraphics());
				SizeToFit(gx);
				gx.Dispose();
			}
			else
			{
				this.SizePending = true;
			}
		}

		public bool WordWrap {
			get {
				// Besides drawing, this flag picks wrapping or scroll bars for the editor when it
				// is created.
				return (this.tst & DrawTextStyles.WordWrap) != 0;
			}
			set {
				if (value)
				{
					this.tst |= DrawTextStyles.WordWrap;
				}
				else
				{
					this.tst &= ~DrawTextStyles.WordWrap;
				}
			}
		}

		public bool Clip {
			get {
				// Clip is true while the DisableClipping flag is clear.
				return (this.tst & DrawTextStyles.DisableClipping) == 0;
			}
			set {
				if (value == false)
				{
					this.tst |= DrawTextStyles.DisableClipping;
				}
				else
				{
					this.tst &= (~DrawTextStyles.DisableClipping);
				}
			}
		}

		public bool Active {
			get {
				return (this.Editor != null);
			}
			set {
				// Acts only on a real change, since Active means an editor exists.
				if (value != this.Active)
				{
					OnSelectedChanged(value);
				}
			}
		}
	}
}
