using System.Runtime.CompilerServices;

// The part's tests drive the annotation list and the mouse handlers directly.
[assembly: InternalsVisibleTo("DravoTec.WinForms.Annotation.Tests")]
