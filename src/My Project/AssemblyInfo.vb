Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("CYLEVO")>
<Assembly: AssemblyDescription("차량번호인식 출입관리")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("CYLEVO")>
<Assembly: AssemblyCopyright("")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("CYLEVO.Tests")>
