using System.Runtime.CompilerServices;

[assembly: InternalsVisibleTo("DravoTec.Designer.Tests")]
