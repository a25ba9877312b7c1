namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// Passed to AnnotationToolbar.ShowContextMenu; the code names one value, the one used when the
	/// menu of the selection is shown.
	/// </summary>
	internal enum AnnotationMode
	{
		Selection,
	}
}
