' Declares sequential structures with no padding (Pack 1) that mirror the Windows token-privilege
' layout. TOKEN_PRIVILEGES holds a count and a single LUID_AND_ATTRIBUTES, which wraps a LUID's
' two 32-bit halves and an attributes value.
Imports System.Runtime.InteropServices
<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure LUID
    Public LowPart As Integer
    Public HighPart As Integer
End Structure

<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure LUID_AND_ATTRIBUTES
    Public pLuid As LUID
    Public Attributes As Integer
End Structure

<StructLayout(LayoutKind.Sequential, Pack:=1)> Friend Structure TOKEN_PRIVILEGES
    Public PrivilegeCount As Integer
    Public Privileges As LUID_AND_ATTRIBUTES
End Structure
