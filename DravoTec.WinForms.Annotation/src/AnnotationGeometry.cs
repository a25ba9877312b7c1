/*
 * Static helpers for annotation geometry: flag set/clear, inflating or testing rectangles,
 * clipping a line to a rectangle, reading or writing bounds through one serializer, and integer
 * rescaling. ClipLine finds edge crossings with two private intersection helpers.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Annotation
{
	internal class AnnotationGeometry
	{
		/// <summary>
		/// Sets the bits of lwAddRemove when bAdd is true, otherwise clears them from lwInitial.
		/// </summary>
		internal static AnnotationFlags SetFlags(AnnotationFlags lwInitial, AnnotationFlags lwAddRemove, bool bAdd)
		{
			if (bAdd)
				return lwInitial | lwAddRemove;
			else
				return lwInitial & ~lwAddRemove;
		}

		internal static void InflateRectangle(ref Rectangle rect, int dx, int dy)
		{
			// Flipping the sign for an inverted axis (Left greater than Right) makes a positive
			// amount still grow the rectangle's magnitude instead of shrinking it.
			rect.Inflate(rect.Left <= rect.Right ? dx : -dx, rect.Top <= rect.Bottom ? dy : -dy);
		}
		internal static bool HasNoArea(Rectangle rect)
		{
			return rect.Width == 0 || rect.Height == 0;
		}

		internal static bool ClipLine(ref Point ptOrigin, ref Point ptEnd, ref Rectangle rectClip)
		{
			Point	ptIntersect;

			// Lines with both endpoints outside are rejected outright, even if they pass through
			// the rectangle.
			if (!rectClip.Contains(ptOrigin) && !rectClip.Contains(ptEnd))
				return false;								// neither end is inside the clip rectangle

			// clip against the left edge
			if (ptOrigin.X < rectClip.Left || ptEnd.X < rectClip.Left)
			{
				ptIntersect = ClipIntersectX(ref ptOrigin, ref ptEnd, ref rectClip, rectClip.Left);
				if (!ptIntersect.IsEmpty)
				{
					// The endpoint with the smaller X is the one outside the left edge, so that
					// endpoint is the one replaced.
					if (ptOrigin.X >= ptEnd.X)
						ptEnd = ptIntersect;
					else
						ptOrigin = ptIntersect;
				}
			}

			// clip against the right edge
			if (ptOrigin.X > rectClip.Right || ptEnd.X > rectClip.Right)
			{
				ptIntersect = ClipIntersectX(ref ptOrigin, ref ptEnd, ref rectClip, rectClip.Right);
				if (!ptIntersect.IsEmpty)
				{
					if (ptOrigin.X >= ptEnd.X)
						ptOrigin = ptIntersect;
					else
						ptEnd = ptIntersect;
				}
			}

			// clip against the top edge
			if (ptOrigin.Y < rectClip.Top || ptEnd.Y < rectClip.Top)
			{
				ptIntersect = ClipIntersectY(ref ptOrigin, ref ptEnd, ref rectClip, rectClip.Top);
				if (!ptIntersect.IsEmpty)
				{
					if (ptOrigin.Y >= ptEnd.Y)
						ptEnd = ptIntersect;
					else
						ptOrigin = ptIntersect;
				}
			}

			// clip against the bottom edge
			if (ptOrigin.Y > rectClip.Bottom || ptEnd.Y > rectClip.Bottom)
			{
				ptIntersect = ClipIntersectY(ref ptOrigin, ref ptEnd, ref rectClip, rectClip.Bottom);
				if (!ptIntersect.IsEmpty)
				{
					if (ptOrigin.Y >= ptEnd.Y)
						ptOrigin = ptIntersect;
					else
						ptEnd = ptIntersect;
				}
			}

			return true;
		}

		private static Point ClipIntersectX(ref Point pt1, ref Point pt2, ref Rectangle rect, int x)
		{
			int		y;

			// Linear interpolation with integer division: pt1 (0,0), pt2 (10,20), x 5 gives y 10.
			// A vertical segment or a crossing beyond Top or Bottom returns Point.Empty.
			if (pt2.X != pt1.X && (y = pt1.Y + ((pt2.Y - pt1.Y) * (x - pt1.X) / (pt2.X - pt1.X))) >= rect.Top && y <= rect.Bottom)
				return new Point(x, y);

			return Point.Empty;
		}
		private static Point ClipIntersectY(ref Point pt1, ref Point pt2, ref Rectangle rect, int y)
		{
			int		x;

			if (pt2.Y != pt1.Y && (x = pt1.X + ((pt2.X - pt1.X) * (y - pt1.Y) / (pt2.Y - pt1.Y))) >= rect.Left && x <= rect.Right)
				return new Point(x, y);

			return Point.Empty;
		}

		/// <summary>
		/// The same four Serialize calls serve both directions: on save they carry the rectangle's
		/// values, on load they fill the locals copied back afterwards.
		/// </summary>
		internal static void SerializeBounds(bool bSave, IPersistBase aw, string szAlt, ref Rectangle rect)
		{
			int		x = 0;
			int		y = 0;
			int		w = 0;
			int		h = 0;

			if (bSave)
			{
				x	 = rect.X;
				y	 = rect.Y;
				w	 = rect.Width;
				h	 = rect.Height;
			}

			aw.Serialize(szAlt + "Left", ref x, 0);
			aw.Serialize(szAlt + "Top", ref y, 0);
			aw.Serialize(szAlt + "Width", ref w, 0);
			aw.Serialize(szAlt + "Height", ref h, 0);

			if (!bSave)
			{
				rect.X		 = x;
				rect.Y		 = y;
				rect.Width	 = w;
				rect.Height	 = h;
			}
		}

		internal static void ScaleRectangle(ref Rectangle rect, Point ptNewSize, Point ptOldSize)
		{
			if (ptNewSize.IsEmpty || ptOldSize.IsEmpty)
				return;

			// Integer scaling: old size (100,100), new size (200,50) turns (10,10,30,40) into
			// (20,5,60,20).
			rect.X		 = rect.X * ptNewSize.X / ptOldSize.X;
			rect.Width	 = rect.Width * ptNewSize.X / ptOldSize.X;
			rect.Y		 = rect.Y * ptNewSize.Y / ptOldSize.Y;
			rect.Height	 = rect.Height * ptNewSize.Y / ptOldSize.Y;
		}
	}
}
