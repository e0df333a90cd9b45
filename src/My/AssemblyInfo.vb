' Assembly attributes of Financeiro.NET (the repository turns off the generated ones): the version
' frmPrincipal shows and compares with sistema.versaoExecutavel, and access for the tests.
Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: AssemblyTitle("Financeiro.NET")>
<Assembly: AssemblyProduct("Financeiro.NET")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: InternalsVisibleTo("Financeiro.NET.Tests")>
