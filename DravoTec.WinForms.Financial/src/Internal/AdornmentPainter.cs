using System.Drawing;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Financial.Internal
{
	/// <summary>
	/// Provides access methods for painting of background adornments on any control.
	/// </summary>
	public class AdornmentPainter
	{
		#region methods

		/// <summary>
		/// Paints background adornment onto rectangle region.
		/// </summary>
		/// <param name="g">A Graphics object where painting should performed.</param>
		/// <param name="r">A Rectangle specifying area where painting should be performed.</param>
		/// <param name="chart">A chart object whose background props should be used.</param>
		public static void Draw(Graphics g, Rectangle r, Chart chart)
		{
			Draw(g, r, chart, null);
		}

		/// <summary>
		/// Paints background adornment onto rectangle region.
		/// </summary>
		/// <param name="g">A Graphics object where painting should performed.</param>
		/// <param name="r">A Rectangle specifying area where painting should be performed.</param>
		/// <param name="chart">A chart object whose background props should be used.</param>
		/// <param name="backgoundBrush">A Brush object which should be used to draw background.
		/// A brush created by this method is disposed at the method end.</param>
		public static void Draw(Graphics g, Rectangle r, Chart chart, Brush backgoundBrush)
		{
			GraphicsEx gx = new GraphicsEx(g);
			AdornmentInfo info = new AdornmentInfo();
			info.clrExternal = Color.Transparent;
			// A background that does not implement IAdornment falls through to a plain fill.
			IAdornment adornment = chart.Background as IAdornment;
			PaintInfo paintInfo = new PaintInfo();
			paintInfo.adornment = adornment;
			paintInfo.gx = gx;

			// The chart's window must be a Control; the offset places the rectangle in the
			// control's parent coordinates so the adornment lines up with the chart's own
			// painting.
			Control ctrl = (Control)((IContainerX)chart).Window;
			info.ptOffset.X = ctrl.Left + r.Left; info.ptOffset.Y = ctrl.Top + r.Top;
			info.host = chart;

			// Painting uses a zero-based rectangle of the same size; the position is carried only
			// by the offset.
			Rectangle rect = new Rectangle(new Point(0, 0), r.Size);

			if (adornment != null)
			{
				// Bit 1 of the result means the adornment painted everything, so the solid fill is
				// skipped.
				if ((adornment.Draw(AdornmentItem.Control, gx, ref rect, ref info, ref paintInfo) & 1) != 0)
				{
					return;
				}
			}

			// Only a brush created here is disposed; a caller's brush is left for the caller.
			bool ownBrush = false;
			if (backgoundBrush == null)
			{
				backgoundBrush = new SolidBrush(ctrl.BackColor);
				ownBrush = true;
			}

			gx.FillRectangle(backgoundBrush, rect);
			if (ownBrush)
			{
				backgoundBrush.Dispose(); backgoundBrush = null;
			}
			// Detaches the wrapper from the caller's Graphics, which stays owned by the caller.
			gx.Graphics = null;
		}
		#endregion
	} // AdornmentPainter
}
