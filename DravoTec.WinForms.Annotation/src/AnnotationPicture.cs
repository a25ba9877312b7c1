/*
 * Draws an image inside the annotation's rectangle in one of three ways: stretched to fit, tiled
 * across the display rectangle, or at its own pixel size cut to the free area. The Picture setter
 * owns the image. Replacing it disposes the previous image and closes any stream that image came
 * from. The setter also caches the image's width and height in picW and picH, which painting and
 * SizeToFit rely on. Serialize writes the image field directly, so it refreshes those cached sizes
 * itself after loading.
 */
namespace DravoTec.WinForms.Annotation
{
	using System;
	using System.Drawing;
	using System.Drawing.Imaging;
	using System.IO;
	using DravoTec.WinForms.Internal;

	/// <summary>
	/// Represents the AnnotationPicture annotation.
	/// </summary>
	public sealed class AnnotationPicture : AnnotationObject
	{
		/// <summary>
		/// picture and inStream are released together by DisposePicture; inStream is only set for
		/// images created by LoadFromStream.
		/// </summary>
		private Image picture; private Stream inStream;
		private int picW; private int picH;
		private AnnImageMode mode = AnnImageMode.Original;

		/// <summary>
		/// Initializes a new instance of the <see cref="AnnotationPicture"/> class.
		/// </summary>
		public AnnotationPicture() : base()
		{
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="AnnotationPicture"/> class with a specified size and picture.
		/// </summary>
		/// <param name="pic">Specifies the picture.</param>
		public AnnotationPicture(Image pic) : this()
		{
			Picture = pic;
			SizeToFit();
		}

		#region Overrides
		protected override void IntPaint(IGraphicsEx gx, bool hitTest, Rectangle r)
		{
			Rectangle pr = NormalizeRectangle(r);
			// In hit-test mode the whole rectangle is filled solid, so any point inside it counts
			// as a hit, not only points on the image.
			if (hitTest) {
				gx.FillRectangle(Brushes.Black, pr);
				return;
			}
			gx.FillRectangle(FillBrush, pr.X, pr.Y, pr.Width, pr.Height);
			gx.DrawRectangle(OutlinePen, pr.Left, pr.Top, pr.Width, pr.Height);

			if (picture == null)
				return;

			int dw = 0, dh = 0, srcW = 0, srcH = 0;
			bool tile = false;
			double dpix = 0, dpiy = 0;
			Graphics grDest = gx.Graphics;
			Size sz = Size;
			Color cBorder = BorderLine.Color;
			// A visible border takes space from the drawable size: with a 3-pixel border, the
			// width and height each shrink by 5.
			if (cBorder.A != 0) {
				int wd = BorderLine.Width * 2 - 1;
				sz.Width -= wd;
				sz.Height -= wd;
			}

			if (mode == AnnImageMode.Stretch) {
				dw = sz.Width;
				dh = sz.Height;
				srcW = picW;
				srcH = picH;
			} else {
				if (mode == AnnImageMode.Tile)
					tile = true;
				dpix = 1 / 2540.0 * grDest.DpiX;
				dpiy = 1 / 2540.0 * grDest.DpiY;
				dw = picW;
				dh = picH;
				// Outside stretch mode the image keeps its pixel size but is cut to the free area,
				// so a 300-pixel-wide image in a 200-pixel area draws only its first 200 columns.
				dw = Math.Min(dw, sz.Width);
				dh = Math.Min(dh, sz.Height);
				srcW = (int)(dw / dpix);
				srcH = (int)(dh / dpiy);
			}

			// A rectangle dragged right-to-left or bottom-to-top gives negative source sizes that
			// start from the image's far edge, which mirrors the image.
			bool xNeg = r.Left > r.Right, yNeg = r.Top > r.Bottom;
			int x = pr.Left + BorderLine.Width, y = pr.Top + BorderLine.Width;
			do {
				int ww = (mode == AnnImageMode.Stretch) ? srcW : dw;
				int hh = (mode == AnnImageMode.Stretch) ? srcH : dh;
				gx.DrawImage(picture,
					new Rectangle(x, y, dw, dh),
					xNeg ? picW : 0, yNeg ? picH : 0, xNeg ? -ww : ww, yNeg ? -hh : hh, GraphicsUnit.Pixel, null);

				if (!tile)
					return;

				// Tiling moves right one tile at a time and wraps to the display rectangle's left
				// edge on a new row. It stops once a row would start at or below the bottom, and
				// it trims the last tile in each row and column to the space left.
				x += dw;
				Rectangle rc = DisplayRect;
				if (x >= rc.Right) {
					x = rc.Left;
					y += dh;
					if (y >= rc.Bottom)
						return;
				}

				dw = picW;
				dw = Math.Min(dw, rc.Right - x);
				srcW = (int)(dw / dpix);
				dh = picH;
				dh = Math.Min(dh, rc.Bottom - y);
				srcH = (int)(dh / dpiy);
			} while (true);
		}
		#endregion

		/// <summary>
		/// Picture is assigned before inStream so that the setter's disposal closes the previous
		/// stream, not this one; the stream stays open because GDI+ may read from it for as long as
		/// the image lives.
		/// </summary>
		internal void LoadFromStream(Stream stream)
		{
			Picture = Image.FromStream(stream);
			inStream = stream;
		}

		/// <summary>
		/// Gets or sets a mode to stretch the picture with.
		/// </summary>
		public AnnImageMode Mode
		{
			get { return mode; }
			set { this.mode = value; }
		}

		/// <summary>
		/// Gets or sets the picture.
		/// </summary>
		public Image Picture
		{
			get
			{
				if (picture != null)
					return picture;
				return null;
			}
			set {
				// Reassigning the same image keeps it alive; any other value, null included,
				// disposes the old image and stream first.
				if (!ReferenceEquals(value, picture))
					DisposePicture();
				picture = value;
				if (value == null)
					return;
				this.picW = picture.Width;
				this.picH = picture.Height;
			}
		}

		/// <summary>
		/// Fits the annotation to the bitmap size.
		/// </summary>
		public void SizeToFit()
		{
			Rectangle r = LogicalBounds;
			// The position is kept and the bounds are sized to the image plus the border on both
			// sides: a 100x50 image with a 2-pixel border gives 104x54.
			r.Width = picW + BorderLine.Width * 2;
			r.Height = picH + BorderLine.Width * 2;
			LogicalBounds = r;
			RefreshBounds();
		}

		protected override void Serialize(bool saving, IPersistBase pers)
		{
			base.Serialize(saving, pers);
			mode = (AnnImageMode)pers.Serialize("Mode", mode, AnnImageMode.Original);
			pers.Serialize("Picture", ref picture);
			// Loading writes the image straight into the field and bypasses the setter, so the
			// cached size is refreshed here whenever an image was loaded.
			if (saving || picture == null)
				return;
			picW = picture.Width;
			picH = picture.Height;
		}

		private void DisposePicture()
		{
			if (picture != null) {
				picture.Dispose();
				picture = null;
			}
			if (inStream != null) {
				inStream.Close();
				inStream = null;
			}
		}

		/// <summary>
		/// Releases resources used by this object.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			DisposePicture();
			base.Dispose(disposing);
		}
	}
}
