' Stand-in for the main program, which is not in this repository: a window whose title is its own
' assembly name and version, open until it is closed.
Module MainProgram
    Sub Main()
        Dim name = Reflection.Assembly.GetExecutingAssembly().GetName()
        Application.Run(New Form With {.Text = name.Name & " " & name.Version.ToString()})
    End Sub
End Module
