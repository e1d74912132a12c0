Imports System.Reflection

' Read by the splash screen and the About box (My.Application.Info)
<Assembly: AssemblyTitle("VELLENO Terminal")>
<Assembly: AssemblyProduct("VELLENO Terminal")>
<Assembly: AssemblyCompany("Calraro VELLENO")>
<Assembly: AssemblyCopyright("Copyright © Calraro VELLENO")>
<Assembly: AssemblyVersion("5.0.0.0")>
<Assembly: AssemblyFileVersion("5.0.0.0")>
