Imports System

' General Information about an assembly is controlled through the following 
' set of attributes. Change these attribute values to modify the information
' associated with an assembly.

' Review the values of the assembly attributes

<Assembly: System.Reflection.AssemblyTitle("CR.vbproj")> 
<Assembly: System.Reflection.AssemblyProduct("CR")> 
