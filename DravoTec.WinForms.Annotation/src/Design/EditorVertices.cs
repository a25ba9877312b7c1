using System.Drawing.Design;

namespace DravoTec.WinForms.Design
{
	/// <summary>
	/// Design-time editor named by the vertices of AnnotationPolygon; it offers the default editing.
	/// </summary>
	public class EditorVertices : UITypeEditor
	{
	}
}
