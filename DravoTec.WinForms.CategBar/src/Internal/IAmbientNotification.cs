using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.CategBar.Internal
{
	/// <summary>
	/// Ambient Color Notification.
	/// </summary>
	public interface IAmbientNotification
	{
		/// <summary>
		/// Update the color ambients of the category.
		/// </summary>
		void UpdateColors(
			IAmbientDisplay ambient
			);
	}
}
