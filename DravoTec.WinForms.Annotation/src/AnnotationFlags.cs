using System;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// What the user may do with an annotation object (AnnotationObject.AllowFlags, persisted as
	/// "Enable"). The toolbar's lock command sets Modify alone (locked) or Move | Modify (3).
	/// The resize handles of an arrow and the vertex handles of a polygon follow Move, as the
	/// handles of the other objects do.
	/// </summary>
	[Flags]
	public enum AnnotationFlags
	{
		Move = 1,
		Modify = 2,
		Resize = Move,
		Selected = Move,
	}
}
