' Stand-in for the Windows Script Host interop (Interop.IWshRuntimeLibrary.dll) that the wizard
' installs and then loads by reflection to make the desktop shortcut. It is not the COM library:
' Save writes the shortcut as a text file that holds TargetPath, WorkingDirectory and IconLocation,
' one a line.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Property WorkingDirectory As String
        Property IconLocation As String
        Sub Save()
    End Interface

    Public Class WshShellClass
        Public Function CreateShortcut(ByVal PathLink As String) As Object
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Friend Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly _path As String

        Public Sub New(ByVal PathLink As String)
            _path = PathLink
        End Sub

        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory
        Public Property IconLocation As String Implements IWshShortcut.IconLocation

        Public Sub Save() Implements IWshShortcut.Save
            Directory.CreateDirectory(Path.GetDirectoryName(_path))
            File.WriteAllLines(_path, New String() {TargetPath, WorkingDirectory, IconLocation})
        End Sub
    End Class
End Namespace
