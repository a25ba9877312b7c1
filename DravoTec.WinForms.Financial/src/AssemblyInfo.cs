using System.Runtime.CompilerServices;

// The part's tests drive the studies, price displays and data objects directly.
[assembly: InternalsVisibleTo("DravoTec.WinForms.Financial.Tests")]
