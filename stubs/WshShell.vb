' Stand-in for Windows Script Host's WshShell COM class (there is no COM here). CreateShortcut
' returns a shortcut whose Save writes an executable shell script at FullName that starts
' TargetPath in WorkingDirectory, so that starting the "shortcut" starts its target.
Namespace IWshRuntimeLibrary
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly strFullName As String

        Public Sub New(ByVal PathLink As String)
            strFullName = PathLink
        End Sub

        Public ReadOnly Property FullName() As String Implements IWshShortcut.FullName
            Get
                Return strFullName
            End Get
        End Property
        Public Property Description() As String Implements IWshShortcut.Description
        Public Property TargetPath() As String Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory() As String Implements IWshShortcut.WorkingDirectory

        ''' <summary>
        ''' Windows takes both separators, so "\" in the paths is written as "/".
        ''' </summary>
        Public Sub Save() Implements IWshShortcut.Save
            Dim strFile As String = strFullName.Replace("\", "/")
            IO.File.WriteAllText(strFile, "#!/bin/sh" & vbLf & "# " & Description & vbLf &
                                 "cd '" & WorkingDirectory.Replace("\", "/") & "' && exec '" & TargetPath.Replace("\", "/") & "' ""$@""" & vbLf)
            Process.Start("chmod", "+x '" & strFile & "'").WaitForExit()
        End Sub
    End Class
End Namespace
