/*
 * Persists a GDI+ AdjustableArrowCap by routing each of its properties through a single Serialize
 * method that handles both saving and loading, with a default value for each property.
 */
namespace DravoTec.WinForms.Annotation
{
	using System.Drawing.Drawing2D;
	using DravoTec.WinForms.Internal;

	/// <summary>
	/// Represents the custom line cap style based on the arrow shape.
	/// </summary>
	public sealed class SerializableArrowCap : IPersistable
	{
		internal AdjustableArrowCap arrowCap;

		public SerializableArrowCap()
		{
		}

		public SerializableArrowCap(AdjustableArrowCap adjustableArrow)
		{
			this.arrowCap = adjustableArrow;
		}

		void IPersistable.Serialize(bool saving, IPersistBase pers)
		{
			// Without a cap, a filled 5 by 5 cap is created first, whether saving or loading, so
			// every property has an object to read from and write to.
			if (arrowCap == null) {
				arrowCap = new AdjustableArrowCap(5, 5, true);
			}
			arrowCap.BaseCap = (LineCap)pers.Serialize("BaseCap", arrowCap.BaseCap, LineCap.Triangle);
			// Each value is copied into a local, passed by reference so loading can replace it,
			// then written back, because properties cannot be passed by ref.
			float fltValue = arrowCap.BaseInset;
			pers.Serialize("BaseInset", ref fltValue, 1f);
			arrowCap.BaseInset = fltValue;
			bool blnValue = arrowCap.Filled;
			pers.Serialize("Filled", ref blnValue, true);
			arrowCap.Filled = blnValue;
			fltValue = arrowCap.Height;
			pers.Serialize("Height", ref fltValue, 5f);
			arrowCap.Height = fltValue;
			fltValue =  arrowCap.Width;
			pers.Serialize("Width", ref fltValue, 5f);
			arrowCap.Width = fltValue;
			fltValue = arrowCap.MiddleInset;
			pers.Serialize("MiddleInset", ref fltValue, 0f);
			arrowCap.MiddleInset = fltValue;
			arrowCap.StrokeJoin = (LineJoin)pers.Serialize("StrokeJoin", arrowCap.StrokeJoin, LineJoin.Miter);
			fltValue = arrowCap.WidthScale;
			pers.Serialize("WidthScale", ref fltValue, 1f);
			arrowCap.WidthScale = fltValue;
		}
	}
}
