namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// A custom command handed to AnnotationObject.ProcessCustomCommand; no object of the part
	/// handles one (the method answers -1).
	/// </summary>
	internal enum AnnObjCustCmd
	{
	}
}
