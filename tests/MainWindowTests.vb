Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the main window the way a user would and checks what it reads from and writes to the
''' program folder, the startup folder and the running processes. Each test starts a window through
''' StartProgram, then changes check boxes or the dialogs reached by its menu items. It then either
''' asserts on the shared tmp_ values and the checked states, or calls Save and starts a new window
''' to see the values come back from settings.xml. Dialogs are driven through Shown, which runs the
''' handler inside their modal loop, so every assertion about a dialog sits inside that handler.
''' </summary>
Public Class MainWindowTests
    Inherits FormsTest

    ''' <summary>
    ''' Ten lines in the order settings.xml holds them; several tests compare whole files against
    ''' this array, so a change to that order or count must be made here too.
    ''' </summary>
    Private Shared ReadOnly SavedSettings() As String = {"True", "Zurich", "SMS:", "From", "Body", "Mobile", "True", "True", "me@home.example", "Private Mail"}

    <Fact>
    Public Sub StartShowsTheSavedSettings()
        File.WriteAllLines(ProgramFile("settings.xml"), SavedSettings)
        Dim main As frm_main = StartProgram()
        Assert.True(main.sms2calendar.Checked)
        Assert.True(main.sendmail.Checked)
        ' Each text line reaches its shared value by position; tmp_exchange has no check box on
        ' the main window, so it is asserted on directly.
        Assert.Equal({"Zurich", "SMS:", "From", "Body", "Mobile", "me@home.example", "Private Mail"},
                     {tmp_loc, tmp_präfix, tmp_from, tmp_Message, tmp_category, tmp_email, tmp_emailaccount})
        Assert.True(tmp_exchange)
    End Sub

    <Fact>
    Public Sub StartWithoutSettingsKeepsTheDefaults()
        ' With no settings.xml the check boxes stay clear and tmp_präfix stays Nothing, while the
        ' email address gets a fixed default.
        Dim main As frm_main = StartProgram()
        Assert.False(main.sendmail.Checked)
        Assert.False(main.Activate.Checked)
        Assert.False(main.Autostart.Checked)
        Assert.Equal("me@me.com", tmp_email)
        Assert.Null(tmp_präfix)
    End Sub

    <Fact>
    Public Sub SaveAfterAChangeWritesWhatTheStartReads()
        File.WriteAllLines(ProgramFile("settings.xml"), SavedSettings)
        Dim main As frm_main = StartProgram()
        ' Ticking Autostart is the change that makes Save write; deleting the file first proves
        ' the file is written anew, and it must equal what was read.
        main.Autostart.CheckState = CheckState.Checked
        File.Delete(ProgramFile("settings.xml"))
        Save(main)
        Assert.Equal(SavedSettings, File.ReadAllLines(ProgramFile("settings.xml")))
        ' Save ends with Application.Exit, which leaves the window closed and disposed.
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveAfterAShortSettingsFileWritesAllTheSettings()
        ' Only six of the ten lines exist; the start must cope with the rest missing, and the save
        ' after a change writes all ten.
        File.WriteAllLines(ProgramFile("settings.xml"), SavedSettings.Take(6))
        Dim main As frm_main = StartProgram()
        main.sendmail.CheckState = CheckState.Checked
        Save(main)
        Assert.Equal(10, File.ReadAllLines(ProgramFile("settings.xml")).Length)
    End Sub

    <Fact>
    Public Sub SaveWithoutAChangeWritesNothing()
        ' Nothing changed since the start, so Save writes no settings.xml at all.
        Save(StartProgram())
        Assert.False(File.Exists(ProgramFile("settings.xml")))
    End Sub

    Private Shared Function Forwarders() As Integer
        ' Counts running processes by their program's file name.
        Return OpenNETCF.ToolHelp.ProcessEntry.GetProcesses().Count(Function(p) p.ExeFile = "galsarenSMS2Go.exe")
    End Function

    <Fact>
    Public Sub ActivateStartsTheForwarderAndClearingItStopsIt()
        Dim main As frm_main = StartProgram()
        Try
            main.Activate.CheckState = CheckState.Checked
            ' The forwarder is a separate process, so its start is awaited for up to five seconds
            ' instead of checked at once.
            Assert.True(Eventually(Function() Forwarders() = 1))

            ' A main window opened while the forwarder runs shows it, and starts no other.
            Dim second As frm_main = StartProgram()
            ' Nothing was saved, so the second window's tick can only come from the running
            ' forwarder.
            Assert.True(second.Activate.Checked)
            ' The pause gives any second forwarder time to appear before the count is checked.
            Threading.Thread.Sleep(300)
            Assert.Equal(1, Forwarders())
        Finally
            ' Clearing Activate in Finally stops the forwarder even when an assertion failed, so
            ' no process outlives the test.
            main.Activate.CheckState = CheckState.Unchecked
            Assert.True(Eventually(Function() Forwarders() = 0))
        End Try
        ' The log file must exist and be empty: starting and stopping the forwarder wrote nothing
        ' to it.
        Assert.Equal("", File.ReadAllText(LogFile))
    End Sub

    <Fact>
    Public Sub AutostartWritesAndDeletesTheShortcut()
        ' The startup folder lies under the XDG_CONFIG_HOME that the test base class points into
        ' its scratch folder.
        Dim shortcut As String = Path.Combine(Scratch, "config", "autostart", "galsarenSMS2Go.lnk")
        Dim main As frm_main = StartProgram()
        main.Autostart.CheckState = CheckState.Checked
        ' The shortcut holds the quoted program path after a prefix, with a backslash joining
        ' folder and file name on any platform.
        Assert.Equal("38#""" & ProgramFolder & "\galsarenSMS2Go.exe""", File.ReadAllText(shortcut))
        ' A new window ticks Autostart when the shortcut exists and clears it once the shortcut is
        ' gone.
        Assert.True(StartProgram().Autostart.Checked)

        main.Autostart.CheckState = CheckState.Unchecked
        Assert.False(File.Exists(shortcut))
        Assert.False(StartProgram().Autostart.Checked)
    End Sub

    <Fact>
    Public Sub EmailSettingsReachTheSavedSettings()
        Dim main As frm_main = StartProgram()
        Shown(Of frm_Email)(Sub() main.MenuItem3.PerformClick(),
            Sub(dialog)
                ' Accounts come from accounts.txt in file order, and the address box starts at the
                ' default when no settings were read.
                Assert.Equal({"Office", "Private Mail"}, dialog.ComboBox1.Items.Cast(Of String))
                Assert.Equal("me@me.com", dialog.email.Text)
                dialog.email.Text = "forward@home.example"
                dialog.ComboBox1.SelectedIndex = 1
                dialog.exchange.CheckState = CheckState.Checked
                dialog.MenuItem1.PerformClick()
            End Sub)
        ' OK in the dialog sets the shared values at once, before any save.
        Assert.Equal({"forward@home.example", "Private Mail"}, {tmp_email, tmp_emailaccount})
        Assert.True(tmp_exchange)

        Save(main)
        ' A fresh window reading settings.xml shows that the values survive a restart.
        StartProgram()
        Assert.Equal({"forward@home.example", "Private Mail"}, {tmp_email, tmp_emailaccount})
        Assert.True(tmp_exchange)
    End Sub

    <Fact>
    Public Sub FormatSettingsShowAndTakeTheSavedSettings()
        File.WriteAllLines(ProgramFile("settings.xml"), SavedSettings)
        Dim main As frm_main = StartProgram()
        Shown(Of frm_Format)(Sub() main.MenuItem4.PerformClick(),
            Sub(dialog)
                ' The dialog shows the values in its own order, not in the order of the file.
                Assert.Equal({"SMS:", "Zurich", "Mobile", "From", "Body"},
                             {dialog.präfix.Text, dialog.loc.Text, dialog.category.Text, dialog.from.Text, dialog.Message.Text})
                dialog.präfix.Text = "Text:"
                dialog.loc.Text = "Bern"
                dialog.category.Text = "SMS"
                dialog.from.Text = "Sender"
                dialog.Message.Text = "Content"
                dialog.MenuItem1.PerformClick()
            End Sub)
        Assert.Equal({"Text:", "Bern", "SMS", "Sender", "Content"}, {tmp_präfix, tmp_loc, tmp_category, tmp_from, tmp_Message})

        Save(main)
        ' Clearing tmp_präfix makes the next assertion prove that the new window read it back from
        ' the file.
        tmp_präfix = Nothing
        StartProgram()
        Assert.Equal({"Text:", "Bern", "SMS", "Sender", "Content"}, {tmp_präfix, tmp_loc, tmp_category, tmp_from, tmp_Message})
    End Sub

    <Fact>
    Public Sub InfoBuildsTheVersionFromTheProgramFilesWriteTime()
        Dim exe As String = GetType(frm_main).Assembly.Location
        Dim written As DateTime = File.GetLastWriteTime(exe)
        ' The version is built from the program file's write time, so the test pins that time and
        ' expects, after '1.', its two-digit year, month and day, a dash, then hour and minute.
        File.SetLastWriteTime(exe, New DateTime(2009, 3, 7, 14, 5, 0))
        Try
            Dim main As frm_main = StartProgram()
            Shown(Of frm_Info)(Sub() main.MenuItem5.PerformClick(),
                Sub(dialog) Assert.Equal("Version: " & vbCrLf & "1.090307-1405", dialog.Label3.Text))
        Finally
            ' Restores the real write time so later tests see it.
            File.SetLastWriteTime(exe, written)
        End Try
    End Sub
End Class
