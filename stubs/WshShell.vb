' Stand-in for the Windows Script Host Object Model (COM, which Mono doesn't have), compiled into
' the setup where the build isn't on Windows: CreateObject("Wscript.shell") makes WshShell by its
' ProgId, and a shortcut's Save writes its properties to its path as plain text lines instead of
' the binary .lnk.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property Arguments As String
        Property TargetPath As String
        Property WindowStyle As Integer
        Property Description As String
        Property WorkingDirectory As String
        Sub Save()
    End Interface

    <ProgId("WScript.Shell")>
    Public Class WshShell
        Public Function CreateShortcut(pathLink As String) As Object
            Return New WshShortcut(pathLink)
        End Function
    End Class

    Public Class WshShortcut
        Implements IWshShortcut

        Private ReadOnly fullName As String

        Public Sub New(pathLink As String)
            fullName = pathLink
        End Sub

        Public Property Arguments As String Implements IWshShortcut.Arguments
        Public Property TargetPath As String Implements IWshShortcut.TargetPath
        Public Property WindowStyle As Integer Implements IWshShortcut.WindowStyle
        Public Property Description As String Implements IWshShortcut.Description
        Public Property WorkingDirectory As String Implements IWshShortcut.WorkingDirectory

        Public Sub Save() Implements IWshShortcut.Save
            File.WriteAllLines(fullName, {"TargetPath=" & TargetPath, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory,
                                          "WindowStyle=" & WindowStyle, "Description=" & Description})
        End Sub
    End Class

End Namespace
