' Stand-in for the parts of OpenNETCF that SMS2Mail calls, answered from this machine: its running
' processes and its folder for programs started at login.
Imports System.Collections.Generic
Imports System.IO

Namespace OpenNETCF.ToolHelp

    Public Class ProcessEntry
        ''' <summary>The file name of the process's program, as the system reports it.</summary>
        Public Property ExeFile As String

        ''' <summary>Lists the running processes; those whose program can't be read are left out.</summary>
        Public Shared Function GetProcesses() As ProcessEntry()
            Dim entries As New List(Of ProcessEntry)
            For Each p As Process In Process.GetProcesses()
                Try
                    entries.Add(New ProcessEntry With {.ExeFile = Path.GetFileName(p.MainModule.FileName)})
                Catch
                End Try
            Next
            Return entries.ToArray()
        End Function
    End Class

End Namespace

Namespace OpenNETCF

    Public Class EnvironmentEx
        Public Enum SpecialFolder
            Startup
        End Enum

        ''' <summary>
        ''' Startup is $XDG_CONFIG_HOME/autostart, else ~/.config/autostart, created when missing.
        ''' </summary>
        Public Shared Function GetFolderPath(ByVal folder As SpecialFolder) As String
            Dim config As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
            If String.IsNullOrEmpty(config) Then config = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".config")
            Return Directory.CreateDirectory(Path.Combine(config, "autostart")).FullName
        End Function
    End Class

End Namespace
