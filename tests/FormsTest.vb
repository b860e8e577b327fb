Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts as a fresh program would: the program folder (where SMS2Mail.exe lies) without
''' the files the program writes, the shared settings empty, a small Pocket Outlook store and its
''' own startup folder. What a test writes is removed again.
''' </summary>
Public MustInherit Class FormsTest
    Implements IDisposable

    Protected Shared ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(frm_main).Assembly.Location)
    Protected Const LogFile As String = "/log.lg"
    Protected ReadOnly Scratch As String = Path.Combine(Path.GetTempPath(), "sms2mail-test-" & Guid.NewGuid().ToString("N"))
    Private Shared ReadOnly ProgramFiles() As String = {"settings.xml", "dt.dll", "ns.dll", "dwend.dll"}

    Protected Sub New()
        RemoveFiles()
        Directory.CreateDirectory(Path.Combine(Scratch, "store"))
        File.WriteAllLines(Path.Combine(Scratch, "store", "accounts.txt"), {"Office", "Private Mail"})
        File.WriteAllLines(Path.Combine(Scratch, "store", "contacts.txt"), {
            "Muster" & vbTab & "Hans" & vbTab & "Business" & vbTab & "079 123 45 67" & vbTab & "hans@muster.example" & vbTab & vbTab,
            "Keller" & vbTab & "Anna" & vbTab & "Business, Family" & vbTab & "+41791112233" & vbTab & vbTab & vbTab,
            "Brunner" & vbTab & "Peter" & vbTab & vbTab & "0764445566" & vbTab & vbTab & vbTab,
            "Weber" & vbTab & "Lisa" & vbTab & "Family" & vbTab & vbTab & "lisa@weber.example" & vbTab & vbTab})
        Environment.SetEnvironmentVariable("POCKETOUTLOOK_STORE", Path.Combine(Scratch, "store"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Scratch, "config"))
        tmp_sms2calendar = False : tmp_exchange = False : tmp_sendmail = False
        tmp_loc = Nothing : tmp_präfix = Nothing : tmp_from = Nothing : tmp_Message = Nothing
        tmp_category = Nothing : tmp_email = Nothing : tmp_emailaccount = Nothing
        allenummern.Clear() : gruppen.Clear() : allnumbers.Clear() : allenummerntoedit.Clear()
        group = False : wrongnumber = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        RemoveFiles()
        Directory.Delete(Scratch, True)
    End Sub

    Private Shared Sub RemoveFiles()
        For Each name As String In ProgramFiles
            File.Delete(Path.Combine(ProgramFolder, name))
        Next
        File.Delete(LogFile)
    End Sub

    Protected Shared Function ProgramFile(ByVal name As String) As String
        Return Path.Combine(ProgramFolder, name)
    End Function

    ''' <summary>The main window as Sub Main opens it.</summary>
    Protected Shared Function StartProgram() As frm_main
        Dim main As New frm_main
        main.Show()
        Return main
    End Function

    ''' <summary>Save, then the quit message that Save's Application.Exit leaves is taken off the queue.</summary>
    Protected Shared Sub Save(ByVal main As frm_main)
        main.MenuItem1.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs open, and handle on the form of type T that open shows, from inside the modal loop that
    ''' shows it, once the form has loaded (some forms pump messages while they load); the form is
    ''' closed afterwards if handle left it open, and disposed.
    ''' </summary>
    Protected Shared Sub Shown(Of T As Form)(ByVal open As Action, ByVal handle As Action(Of T))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim shownForm As T = Nothing
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                If shownForm IsNot Nothing Then Return
                If New StackTrace().GetFrames().Any(Function(frame) frame.GetMethod()?.Name = "OnLoad") Then Return
                shownForm = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                If shownForm Is Nothing Then Return
                timer.Stop()
                Try
                    handle(shownForm)
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
                If shownForm.Visible Then shownForm.Close()
            End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failure IsNot Nothing Then failure.Throw()
        Assert.True(shownForm IsNot Nothing, GetType(T).Name & " was not shown")
        shownForm.Dispose()
    End Sub

    ''' <summary>Waits up to five seconds for the condition.</summary>
    Protected Shared Function Eventually(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        While Not condition() AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(50)
        End While
        Return condition()
    End Function
End Class
