' General information about the program: the title and version the main window shows and the
' start compares with SmartVerzije (ProvjeriVerziju).

<Assembly: System.Reflection.AssemblyTitle("SmartOffice")>
<Assembly: System.Reflection.AssemblyDescription("")>
<Assembly: System.Reflection.AssemblyProduct("SmartOffice")>
<Assembly: System.Runtime.InteropServices.ComVisible(False)>

<Assembly: System.Reflection.AssemblyVersion("1.0.0.0")>
<Assembly: System.Reflection.AssemblyFileVersion("1.0.0.0")>

' The tests reach the program's modules (myConnection, the globals of the session).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SmartOffice.Tests")>
