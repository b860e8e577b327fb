' Reads the first line of a file in the running assembly's folder and returns it, getting the
' folder from the assembly's location.
Imports System.Reflection.Assembly
Imports System.IO

Public Class Preselection
    Public Shared Function AppPath() As String
        Dim a As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        Return IO.Path.GetDirectoryName(a.Location)
    End Function

    Public Shared Function getpreselection() As String
        ' A missing file throws here, and an empty file makes ReadLine return Nothing.
        Dim s As StreamReader = New StreamReader(AppPath() & "\dwend.dll")
        Dim x As String = s.ReadLine
        s.Close()

        Return x
    End Function

End Class
