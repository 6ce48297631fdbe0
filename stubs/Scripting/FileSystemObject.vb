' Stand-in for the Microsoft Scripting Runtime (COM, scrrun.dll: Scripting.FileSystemObject),
' which can't be had here: only the members ConvertToUNC calls, working on this machine's paths.
' Drive letters and mapped network drives don't exist here: a path's drive is its root, which is
' local, so it has no share (ShareName is Nothing); a \\server\share name is its own share.
Imports System.IO

Public Class FileSystemObject

    Public Function GetAbsolutePathName(ByVal Path As String) As String
        Return System.IO.Path.GetFullPath(Path)
    End Function

    ''' <summary>"C:" for a drive-letter path, "\\server\share" for a UNC path, else the path's root.</summary>
    Public Function GetDriveName(ByVal Path As String) As String
        If Path.Length >= 2 AndAlso Path(1) = ":"c AndAlso Char.IsLetter(Path(0)) Then Return Path.Substring(0, 2)
        If Path.StartsWith("\\") Then
            Dim parts() As String = Path.Substring(2).Split("\"c)
            If parts.Length >= 2 Then Return "\\" & parts(0) & "\" & parts(1)
            Return ""
        End If
        Return System.IO.Path.GetPathRoot(Path)
    End Function

    Public Function GetDrive(ByVal DriveSpec As String) As Drive
        If DriveSpec.StartsWith("\\") Then Return New Drive(DriveSpec)
        If DriveSpec = "" OrElse Not Directory.Exists(DriveSpec) Then Throw New DriveNotFoundException(DriveSpec)
        Return New Drive(Nothing)
    End Function

End Class

Public Class FileSystemObjectClass
    Inherits FileSystemObject
End Class

Public Class Drive
    Private ReadOnly m_strShareName As String

    Friend Sub New(ByVal strShareName As String)
        m_strShareName = strShareName
    End Sub

    ''' <summary>The \\server\share the drive stands for; Nothing for a local drive.</summary>
    Public ReadOnly Property ShareName As String
        Get
            Return m_strShareName
        End Get
    End Property
End Class
