' Declares platform-invoke entry points for five kernel32 functions that are visible only inside
' this assembly; each empty body is bound at runtime to the export named in EntryPoint.
Namespace Kernel32Interop
Friend Class Kernel32Native
<System.Runtime.InteropServices.DllImportAttribute("kernel32.DLL", EntryPoint:="GetLastError", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>Public Shared Function GetLastError() As Integer
End Function
''' <summary>
''' CharSet.Auto lets the runtime bind the W export on Windows, so Name is passed as a Unicode
''' string.
''' </summary>
<System.Runtime.InteropServices.DllImportAttribute("kernel32.DLL", EntryPoint:="LoadLibrary", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>Public Shared Function LoadLibrary(ByVal Name As String) As System.IntPtr
End Function
<System.Runtime.InteropServices.DllImportAttribute("kernel32.DLL", EntryPoint:="FreeLibrary", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>Public Shared Function FreeLibrary(ByVal hModule As System.IntPtr) As Boolean
End Function
''' <summary>
''' The returned pseudo-handle refers to whichever thread uses it and does not need to be closed.
''' </summary>
<System.Runtime.InteropServices.DllImportAttribute("kernel32.DLL", EntryPoint:="GetCurrentThread", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>Public Shared Function GetCurrentThread() As System.IntPtr
End Function
<System.Runtime.InteropServices.DllImportAttribute("kernel32.DLL", EntryPoint:="GetCurrentThreadId", CharSet:=System.Runtime.InteropServices.CharSet.Auto)>Public Shared Function GetCurrentThreadId() As UInteger
End Function
End Class
End Namespace
