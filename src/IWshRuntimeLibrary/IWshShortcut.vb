' Declares the COM interface for a shell shortcut object: read its full name, set description,
' target and working directory, then persist them with Save.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary
<ComImport(), System.Reflection.DefaultMember("FullName"), Guid("F935DC23-1CF0-11D0-ADB9-00C04FD58A0B"), TypeIdentifier()> _
Public Interface IWshShortcut
    ''' <summary>
    ''' DispId 0 makes FullName the default member, which matches the DefaultMember attribute above.
    ''' </summary>
    <DispId(0)> ReadOnly Property FullName() As String
    <DispId(1001)> Property Description() As String
    <DispId(1005)> Property TargetPath() As String
    <DispId(1007)> Property WorkingDirectory() As String

    <DispId(2001)> Sub Save()
End Interface
End Namespace
