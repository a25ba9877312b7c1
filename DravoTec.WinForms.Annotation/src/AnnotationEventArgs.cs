using System;

namespace DravoTec.WinForms.Annotation
{
	/// <summary>
	/// Data of the Annotations events about one annotation object (ObjectCreated, Click).
	/// </summary>
	public class AnnotationEventArgs : EventArgs
	{
		private AnnotationObject annotationObject;

		public AnnotationEventArgs(AnnotationObject annotationObject)
		{
			this.annotationObject = annotationObject;
		}

		/// <summary>The annotation object the event is about.</summary>
		public AnnotationObject Object
		{
			get { return annotationObject; }
		}
	}

	public delegate void AnnotationEventHandler(object sender, AnnotationEventArgs e);
}
