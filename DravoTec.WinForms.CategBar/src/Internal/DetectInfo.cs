using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// Holds the result of a hit test.
	/// </summary>

	[ComVisible(false)]
	public struct DetectInfo
	{
		internal CategoryItem.Click ClickAction;		// Detected click
		internal int LocationIndex;			// Location of the detected item

		internal int DetectedIndex;						// Type of object detected

		/// <summary>
		/// The programmed click that was detected, if any.
		/// </summary>

		public CategoryItem.Click Click
		{
			get {return ClickAction;}
			set {ClickAction = value;}
		}

		/// <summary>
		/// The programmed object that was detected, if any.
		/// </summary>

		public int ItemLocation
		{
			get {return LocationIndex;}
			set {LocationIndex = value;}
		}


		/// <summary>
		/// Indicates type of object that was detected.
		/// </summary>

		public int ItemDetected
		{
			get {return DetectedIndex;}
			set {DetectedIndex = value;}
		}


		/// <summary>
		/// Equality is the default field-by-field struct comparison, while the hash uses only
		/// LocationIndex, which stays consistent since equal values share it.
		/// </summary>
		public override bool Equals(object obj)
		{
			return base.Equals(obj);
		}
		public override int GetHashCode()
		{
			return LocationIndex;
		}
		public static bool operator == (DetectInfo det1, DetectInfo det2)
		{
			return det1.Equals(det2);
		}

		public static bool operator != (DetectInfo det1, DetectInfo det2)
		{
			return !det1.Equals(det2);
		}

		/// <summary>
		/// Returns 0 when equal and 1 otherwise; it gives no ordering.
		/// </summary>
		public int Compare(DetectInfo det2)
		{
			return Equals(det2) ? 0 : 1;
		}
	}
}
