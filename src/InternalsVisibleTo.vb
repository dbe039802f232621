Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: InternalsVisibleTo("Managers")> 
