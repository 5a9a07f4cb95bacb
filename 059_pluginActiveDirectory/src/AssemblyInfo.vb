Imports System.Reflection
Imports System.Runtime.InteropServices

' General Information about an assembly is controlled through the following 
' set of attributes. Change these attribute values to modify the information
' associated with an assembly.

' Review the values of the assembly attributes

<Assembly: AssemblyTitle("Active Directory")>
<Assembly: AssemblyDescription("Active Directory Plugin Pack")>
<Assembly: AssemblyCompany("BranoNix Software Development")>
<Assembly: AssemblyProduct("Active Directory")>
<Assembly: AssemblyCopyright("Copyright (c) BranoNix Software Development 2004-2018")>
<Assembly: AssemblyTrademark("BranoNix (R)")>

' The following GUID is for the ID of the typelib if this project is exposed to COM
<Assembly: Guid("dc3d0677-0e3c-417e-a28e-dc2c1719e679")>

<Assembly: AssemblyVersion("5.18.0.0")>
