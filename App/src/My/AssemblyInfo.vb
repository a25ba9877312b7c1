Imports System.Reflection

' The program's assembly information, read by Help > About (My.Application.Info) and stored as a new entity's version.
<Assembly: AssemblyTitle("Manage Invest")>
<Assembly: AssemblyProduct("Manage Invest")>
<Assembly: AssemblyVersion("2.0.0.75")>
<Assembly: AssemblyFileVersion("2.0.0.75")>
