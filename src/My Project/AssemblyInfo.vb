<Assembly: Reflection.AssemblyTitle("QuadeTo")>
<Assembly: Reflection.AssemblyProduct("QuadeTo")>
<Assembly: Runtime.InteropServices.ComVisible(False)>
<Assembly: Reflection.AssemblyVersion("1.0.0.0")>
<Assembly: Reflection.AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("QuadeTo.Tests")>
