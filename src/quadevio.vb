' Builds a version label from a given main version and the executable file's last-write time, with
' each date and time part padded to two digits.
Imports System.IO

Public Class quadevio
    Public Shared Function getexenameandpath() As String
        Return System.Reflection.Assembly.GetExecutingAssembly().Location
    End Function

    Public Shared Function VersionsInfo(ByVal HauptVersion As String) As String
        Dim dti As New FileInfo(getexenameandpath)

        ' Mid keeps characters 3–4 of the year, so the suffix reads yyMMdd-HHmm, and month 3 shows
        ' as "03".
        Return "Version: " & vbCrLf & _
        HauptVersion & "." & Mid(CStr(dti.LastWriteTime.Year), 3, 2) & PadWithZeros(CStr(dti.LastWriteTime.Month), 2) & _
        PadWithZeros(CStr(dti.LastWriteTime.Day), 2) & _
        "-" & PadWithZeros(CStr(dti.LastWriteTime.Hour), 2) & PadWithZeros(CStr(dti.LastWriteTime.Minute), 2)
    End Function

    ''' <summary>
    ''' Prepends one zero per missing character, so "7" with length 2 gives "07", and longer values
    ''' come back unchanged.
    ''' </summary>
    Private Shared Function PadWithZeros(ByVal value As String, ByVal length As Integer)
        Dim tmp As String = ""
        If value.Length < length Then
            For i As Integer = 1 To length - value.Length
                tmp = "0" & tmp
            Next
        End If
        Return tmp & value
    End Function
End Class
