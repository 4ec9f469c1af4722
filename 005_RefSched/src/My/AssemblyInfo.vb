Imports System.Reflection
Imports System.Runtime.InteropServices

' General Information about an assembly is controlled through the following
' set of attributes. Change these attribute values to modify the information
' associated with an assembly. formChapters and clsItems show the file version
' (major.minor) in their Limited Version messages.

<Assembly: AssemblyTitle("Ref Scheduler")>
<Assembly: AssemblyDescription("Referee and game scheduler")>
<Assembly: AssemblyCompany("Sample Softworks")>
<Assembly: AssemblyProduct("Ref Scheduler")>
<Assembly: AssemblyCopyright("")>
<Assembly: AssemblyTrademark("")>

<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.61.0.0")>
<Assembly: AssemblyFileVersion("1.61.0.0")>
