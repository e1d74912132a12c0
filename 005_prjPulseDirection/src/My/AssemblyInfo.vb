Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("Pulse Direction Interface")>
<Assembly: AssemblyDescription("Reads and writes the settings of a pulse/direction drive over a serial port.")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("Pulse Direction Interface")>
<Assembly: AssemblyCopyright("Copyright ©")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.2.0.0")>
<Assembly: AssemblyFileVersion("1.2.0.0")>
