using System.Drawing.Design;

namespace DravoTec.WinForms.Design
{
	/// <summary>
	/// Design-time editor named by AnnotationPolygon; it offers the default editing.
	/// </summary>
	public class EditorAnnotationPolygon : UITypeEditor
	{
	}
}
