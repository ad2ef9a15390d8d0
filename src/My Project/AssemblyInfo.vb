Imports System.Reflection
Imports System.Runtime.InteropServices

' General information about the program: the title and version the main window shows and the
' start compares with SmartVerzije (ProvjeriVerziju).

<Assembly: AssemblyTitle("SmartOffice")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyProduct("SmartOffice")>
<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>

' The tests reach the program's modules (myConnection, the globals of the session).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SmartOffice.Tests")>
