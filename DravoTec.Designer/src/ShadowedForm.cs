/*
 * Base for forms that draw their own non-client area: a thin frame, an optional caption bar and a
 * gradient client background. WndProc shrinks the client rectangle to leave room for the caption
 * and frame. It also answers hit tests so that, when Moveable is set, only the top strip drags the
 * window, and it paints the frame in place of the system one. Subclasses supply CaptionFont and
 * tune behaviour through the protected Moveable, CaptionVisible and MovingHandleHeight properties.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;

namespace DravoTec.Designer
{
	public abstract class ShadowedForm : Form
	{
		const int SHADOW_SIZE = 0;
		bool moveable = false;
		bool captionVisible = true;
		/// <summary>
		/// -1 makes the drag strip follow CaptionHeight, while any non-negative value replaces it
		/// during hit testing.
		/// </summary>
		int movingHandleHeight = -1;

		protected abstract Font CaptionFont {get;}

		public ShadowedForm()
		{
			// AllPaintingInWmPaint skips the separate background erase, so the gradient from
			// OnPaint is the only fill, and ResizeRedraw repaints it whole after a resize.
			SetStyle(ControlStyles.UserPaint | ControlStyles.ResizeRedraw
				| ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);	
		}
		Color ColorCaption
		{
			get
			{
				return NativeMethods.Lighten(SystemColors.Highlight,64);
			}
		}
		int CaptionHeight
		{
			get
			{
				// Font height plus 4 pixels, so a 13-pixel font gives a 17-pixel caption; 0 when
				// hidden collapses the caption in both sizing and painting.
				return captionVisible ? CaptionFont.Height + 4 : 0;
			}
		}
		public static Brush CreateBackgroundBrush(Rectangle clientArea)
		{
			Color bkForeColor = SystemColors.ButtonFace;
			// Each channel moves three quarters of the way toward white under integer division:
			// 240 becomes 240 + 15*3/4 = 240 + 11 = 251.
			Color bkBackColor = Color.FromArgb(bkForeColor.R + (255 - bkForeColor.R)*3/4,
				bkForeColor.G + (255 - bkForeColor.G)*3/4,
				bkForeColor.B + (255 - bkForeColor.B)*3/4);
			return new LinearGradientBrush(clientArea, bkBackColor, bkForeColor, LinearGradientMode.Horizontal); 
		}
		protected override void OnPaint(PaintEventArgs e)
		{
			Brush brush = CreateBackgroundBrush(ClientRectangle);
			// Only the clip region is filled, but the brush spans the whole client rectangle, so
			// the gradient stays aligned across partial repaints.
			e.Graphics.FillRectangle(brush, e.ClipRectangle);
			brush.Dispose();
		}
		const int WM_NCCALCSIZE = 0x83;
		const int WM_NCHITTEST = 0x84;
		const int WM_NCPAINT = 0x85;
		const int HTCAPTION = 2;
		const int HTBORDER = 18;
		const int WVR_VALIDRECTS = 0x300;

		protected override void WndProc(ref Message m)
		{
			switch (m.Msg)
			{
				case WM_NCCALCSIZE:
				{
					// With WParam zero there is no NcCalcSizeParams to adjust, and the proposed
					// rectangle is left as it is.
					if (m.WParam == IntPtr.Zero)
					{
						m.Result = new IntPtr(0);
						return;
					}
					NcCalcSizeParams nc = (NcCalcSizeParams) Marshal.PtrToStructure(m.LParam, typeof(NcCalcSizeParams));
					int originalTop = nc.Proposed.Top; 
					int vcHeight = CaptionHeight;
					int ofs = captionVisible ? 2 : 1;
					// The top moves down by the caption height plus 2, or by 1 when the caption is
					// hidden; a 17-pixel caption moves it down 19.
					nc.Proposed.Top = originalTop + (vcHeight + ofs);
					// One pixel is taken from the bottom, left and right for the frame line drawn
					// in WM_NCPAINT.
					--nc.Proposed.Bottom;
					++nc.Proposed.Left;
					--nc.Proposed.Right;
					// The edits only take effect once copied back into the buffer Windows passed
					// in.
					Marshal.StructureToPtr(nc, m.LParam, false);
					m.Result = new IntPtr(WVR_VALIDRECTS);
					return;
				}
				case WM_NCHITTEST:
				{
					int vcHeight = movingHandleHeight < 0 ? CaptionHeight : movingHandleHeight;
					uint pointAsInt = (uint) m.LParam.ToInt32();
					// The screen point arrives as two signed 16-bit halves, and the short casts
					// keep negative coordinates on monitors left of or above the primary one.
					int x = (short) (pointAsInt & 0xFFFF);
					int y = (short) ((pointAsInt>>16) & 0xFFFF);

					Point formRelativePoint = PointToClient(new Point(x,y)); 
					if (moveable )
					{
						// PointToClient measures from the top of the client area, which sits below
						// the caption, so the caption itself has negative Y and also passes this
						// test.
						if ( formRelativePoint.Y < vcHeight )
						{
							m.Result = (IntPtr) HTCAPTION;
							return;
						}
					}
					// Every other point, the client area included, is reported as a border that is
					// not sizable.
					m.Result = (IntPtr) HTBORDER;
					return;
				}
				case WM_NCPAINT:
				{
					// The window DC reaches the non-client area that a client DC cannot, and it is
					// released at the end of this case.
					IntPtr wndDC = NativeMethods.GetWindowDC(m.HWnd); 
					Graphics g = Graphics.FromHdc(wndDC);
					Pen lines = new Pen(SystemColors.ControlDark, 1);
					lines.Alignment = PenAlignment.Inset;
					Brush captionBrush = new SolidBrush(ColorCaption);
					Rectangle unused = new Rectangle(0,0,Width-1,Height-1); 

					if (captionVisible)
					{
						// The caption is drawn off-screen and copied in one call to avoid flicker.
						Bitmap backBuffer = new Bitmap(unused.Width, CaptionHeight+1, g);
						Graphics buffered = Graphics.FromImage(backBuffer); 
						Rectangle captionRect = new Rectangle ( 1, 1, this.Width - 1, CaptionHeight + 1 ); 
						buffered.FillRectangle(captionBrush,captionRect);
						buffered.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault;
						StringFormat captionFormat = new StringFormat();
						captionFormat.LineAlignment = StringAlignment.Center;
						buffered.DrawString(Text, CaptionFont, Brushes.Black, captionRect, captionFormat);
						g.DrawImageUnscaled(backBuffer, 0, 0);
						backBuffer.Dispose();
						captionBrush.Dispose();

						// Outlines the caption band, which forms the divider between caption and
						// client.
						g.DrawRectangle(lines,0,0,unused.Width, CaptionHeight+1);
					}

					g.DrawRectangle(lines,0,0,unused.Width, unused.Height); 
					lines.Dispose();

					int shadowOffset = 0;

					// Each pass adds a one-pixel right and bottom shadow strip, with alpha falling
					// 115, 83, 51; with SHADOW_SIZE at 0 no pass runs.
					while (shadowOffset < SHADOW_SIZE)
					{
						LinearGradientBrush shadowBrush = new LinearGradientBrush(unused, Color.Transparent, 
							Color.FromArgb(115-32*shadowOffset, 0,0,0), LinearGradientMode.Vertical);
						// The gradient stays transparent over the first tenth, then holds the full
						// shadow colour to the end.
						Blend blend = new Blend(3);
						blend.Factors[0] = 0;
						blend.Factors[1] = 1;
						blend.Factors[2] = 1;
						blend.Positions[0] = 0;
						blend.Positions[1] = 0.1f;
						blend.Positions[2] = 1;
						shadowBrush.Blend = blend;
						g.FillRectangle(shadowBrush, unused.Width+1+shadowOffset,0, 1, unused.Height+2+shadowOffset);
						shadowBrush.Dispose();

						shadowBrush = new LinearGradientBrush(unused, Color.Transparent, 
							Color.FromArgb(115-32*shadowOffset, 0,0,0), LinearGradientMode.Horizontal);
						shadowBrush.Blend = blend;
						g.FillRectangle(shadowBrush, 0, unused.Height+1+shadowOffset, unused.Width+1+shadowOffset, 1);
						shadowBrush.Dispose();
						++shadowOffset;
					}
					NativeMethods.ReleaseDC(m.HWnd, wndDC);
					// Returning without calling base keeps Windows from drawing its own frame over
					// this one.
					m.Result = new IntPtr(0);
					return;
				}
			}
			base.WndProc(ref m);
		}

		protected bool Moveable
		{
			get
			{
				return this.moveable;
			}
			set
			{
				this.moveable = value;
			}
		}
		/// <summary>
		/// The setter only stores the flag; sizing and painting read it the next time those
		/// messages arrive.
		/// </summary>
		protected bool CaptionVisible
		{
			get
			{
				return this.captionVisible;
			}
			set
			{
				this.captionVisible = value;
			}
		}
		protected int MovingHandleHeight
		{
			get
			{
				return this.movingHandleHeight;
			}
			set
			{
				this.movingHandleHeight = value;
			}
		}
	}
}
