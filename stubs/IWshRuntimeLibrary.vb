' Stand-in for Windows Script Host's shortcut object (the IWshRuntimeLibrary COM library), which
' this machine cannot have: only the members ShortCuts calls. Save writes the shortcut's fields
' as plain "Name=value" lines to the shortcut's path, and fails when the folder does not exist.
Namespace Global.IWshRuntimeLibrary

    Public Class WshShellClass
        Public Function CreateShortcut(ByVal PathLink As String) As IWshShortcut
            Return New IWshShortcut(PathLink)
        End Function
    End Class

    Public Class IWshShortcut
        Private ReadOnly sFullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property Description As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(ByVal PathLink As String)
            sFullName = PathLink
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(sFullName, New String() {
                "TargetPath=" & TargetPath,
                "Arguments=" & Arguments,
                "Description=" & Description,
                "WorkingDirectory=" & WorkingDirectory,
                "IconLocation=" & IconLocation,
                "WindowStyle=" & WindowStyle})
        End Sub
    End Class

End Namespace
