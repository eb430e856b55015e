Imports System.Reflection
Imports System.Runtime.InteropServices

' Information about this assembly is defined by the following
' attributes.
'
' change them to the information which is associated with the assembly
' you compile.

<Assembly: AssemblyTitle("NetFxWrapper")> 
<Assembly: AssemblyDescription("")> 
<Assembly: AssemblyCompany("")> 
<Assembly: AssemblyProduct("NetFxWrapper")> 
<Assembly: AssemblyCopyright("Copyright ©  2009")> 
<Assembly: AssemblyTrademark("")> 
<Assembly: CLSCompliant(False)> 'The following GUID is for the ID of the typelib if this project is exposed to COM
<Assembly: Guid("ad405113-a333-4fb7-fd0c-b5054382a0bc")> 
' Version information for an assembly consists of the following four values:
'
'      Major Version
'      Minor Version 
'      Build Number
'      Revision
'
' You can specify all the values or you can default the Revision and Build Numbers 
' by using the '*' as shown below:

<Assembly: AssemblyVersion("1.0.0.0")> 
<Assembly: AssemblyFileVersion("1.0.0.0")> 

#If DEBUG Then
<Assembly: ComVisible(True)>
#Else
<Assembly: ComVisible(False)>
#End If
