' Settings are kept as ten lines in settings.xml beside the executable and moved through shared
' tmp_ variables. On load they are read, two of them are shown in check boxes, and the Autostart
' and Activate boxes are set from whether a startup shortcut exists and whether the forwarder
' process is running. Clearing startup at the end of load arms the check-state handlers. From then
' on, handlers and dialogs set changed. Either exit menu writes the same ten lines back, in the
' same order, only when changed is True.
Imports System.IO
Imports System.Runtime.InteropServices
Imports OpenNETCF.ToolHelp.ProcessEntry
Imports OpenNETCF.ToolHelp

Public Class frm_main
    Inherits System.Windows.Forms.Form

    Dim messages(1000) As String
    ''' <summary>
    ''' Stays True until the end of frm_main_Load, so boxes ticked while loading do not launch a
    ''' process or write the shortcut.
    ''' </summary>
    Dim startup As Boolean = True
    Dim poomApp As Microsoft.WindowsMobile.PocketOutlook.OutlookSession
    Dim anzahltelefoneingänge
    Dim ausgewerteteteingänge
    Dim dername As String
    ''' <summary>
    ''' Dirty flag read by both exit menu handlers; once set it is never cleared, so any edit leads
    ''' to a full rewrite of settings.xml on exit.
    ''' </summary>
    Dim changed As Boolean = False

    'Zum Fokussetzen
    Const KEYEVENTF_KEYUP As Integer = 2
    ''' <summary>
    ''' A Nothing class name makes the lookup match on the window title alone; the result is a
    ''' window handle, or zero when no window has that title.
    ''' </summary>
    Private Declare Function FindWindow Lib "coredll.dll" (ByVal className() As Char, ByVal WindowsName() As Char) As Integer
    Private Declare Function SetForegroundWindow Lib "coredll.dll" (ByVal hwnd As Integer) As Boolean

    'Starten eines Prozesses
    Declare Function CreateProcess Lib "coredll.DLL" Alias _
        "CreateProcessW" (ByVal lpApplicationName As String, _
    ByVal lpCommandLine As String, ByVal lpProcessAttributes As Long, _
    ByVal lpThreadAttributes As Long, ByVal bInheritHandles As Long, _
    ByVal dwCreationFlags As Long, ByVal lpEnvironment As Long, _
    ByVal lpCurrentDirectory As String, ByVal lpStartupInfo As Long, _
    ByVal lpProcessInformation As Long) As Long

    ''' <summary>
    ''' This is the overload the Activate handler calls, because its IntPtr, Integer, Byte() and
    ''' ProcessInfo arguments match only this signature.
    ''' </summary>
    <DllImport("CoreDll.DLL", SetLastError:=True)> _
     Private Shared Function CreateProcess(ByVal imageName As String, _
     ByVal cmdLine As String, _
     ByVal lpProcessAttributes As IntPtr, _
     ByVal lpThreadAttributes As IntPtr, _
     ByVal boolInheritHandles As Integer, _
     ByVal dwCreationFlags As Integer, _
     ByVal lpEnvironment As IntPtr, _
     ByVal lpszCurrentDir As IntPtr, _
     ByVal si As Byte(), _
     ByVal pi As ProcessInfo) As Integer
    End Function

    'process information structure
    <StructLayout(LayoutKind.Sequential)> _
    Public Class ProcessInfo
        ''' <summary>
        ''' Sequential layout keeps these four fields in declaration order, and that order must
        ''' match the native process-information structure.
        ''' </summary>
        Public hProcess As IntPtr
        Public hThread As IntPtr
        Public ProcessId As Integer
        Public ThreadId As Integer
    End Class

    ''' <summary>
    ''' Runs the message loop on a new form until Application.Exit is called from one of the exit
    ''' menus.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New frm_main)
    End Sub

    Public Sub New()
        MyBase.New()

        'Required by the Windows Form Designer
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The handle is used as a Boolean, so any nonzero handle brings that window to the front and
    ''' returns True.
    ''' </summary>
    Public Function IsRunning(ByVal WindowName As String) As Boolean
        Dim Result As Integer = FindWindow(Nothing, WindowName.ToCharArray)
        If Result Then
            SetForegroundWindow(Result)
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub frm_main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim leser As StreamReader = Nothing
        Try
            ' The ten ReadLine calls must stay in the same order as the WriteLine calls in both
            ' exit handlers, because each setting is identified only by its line position.
            leser = New StreamReader(GetApplicationDirectory() & "\settings.xml")
            tmp_sms2calendar = leser.ReadLine
            tmp_loc = leser.ReadLine
            tmp_präfix = leser.ReadLine
            tmp_from = leser.ReadLine
            tmp_Message = leser.ReadLine
            tmp_category = leser.ReadLine
            tmp_exchange = leser.ReadLine
            tmp_sendmail = leser.ReadLine
            tmp_email = leser.ReadLine
            tmp_emailaccount = leser.ReadLine
            leser.Close()
        Catch
            ' A file that is too short or holds a line that is no Boolean where one is read ends
            ' here too. It is closed so that Save can write it.
            If leser IsNot Nothing Then leser.Close()
            ' Only the e-mail setting gets a default here; settings read before the failure keep
            ' their values and the rest keep whatever they held before.
            tmp_email = "me@me.com"
        End Try

        ' The text line read from the file is converted implicitly to Boolean, so the file must
        ' hold "True" or "False" on these lines.
        sms2calendar.Checked = tmp_sms2calendar
        sendmail.Checked = tmp_sendmail

        ' Autostart is derived only from whether this shortcut exists, so the file name must stay
        ' the same as the one written and deleted in Autostart_CheckStateChanged.
        If System.IO.File.Exists(startuppath() & "\galsarenSMS2Go.lnk") Then
            Autostart.Checked = True
        End If

        'Solution für OS 5
        Try
            ' Process enumeration can throw on some devices; the empty Catch leaves Activate
            ' unticked in that case.
            Dim ENTRIES() As OpenNETCF.ToolHelp.ProcessEntry = OpenNETCF.ToolHelp.ProcessEntry.GetProcesses

            Dim count As Integer
            For count = 0 To ENTRIES.Length - 1
                ' Both sides are in lower case, so the match ignores how the executable name is
                ' cased in the process list.
                If ENTRIES(count).ExeFile.ToLower = "galsarensms2go.exe" Then
                    Activate.Checked = True
                End If
            Next
        Catch ex As Exception
        End Try

        startup = False
        ' Timer1 turns itself off on its first tick, so it fires at most once after load.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Location is the full path of the assembly; GetDirectoryName removes the file name, so
    ''' "\Dir\app.exe" gives "\Dir".
    ''' </summary>
    Public Shared Function GetApplicationDirectory() As String
        Dim location As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Return System.IO.Path.GetDirectoryName(location)
    End Function

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        If changed = True Then
            ' The StreamWriter replaces the whole file, so every one of the ten settings must be
            ' written again, not just the one that changed.
            Dim schreiber As New StreamWriter(GetApplicationDirectory() & "\settings.xml")
            schreiber.WriteLine(tmp_sms2calendar)
            schreiber.WriteLine(tmp_loc)
            schreiber.WriteLine(tmp_präfix)
            schreiber.WriteLine(tmp_from)
            schreiber.WriteLine(tmp_Message)
            schreiber.WriteLine(tmp_category)
            schreiber.WriteLine(tmp_exchange)
            schreiber.WriteLine(tmp_sendmail)
            schreiber.WriteLine(tmp_email)
            schreiber.WriteLine(tmp_emailaccount)
            schreiber.Close()
        End If
        ' The application exits whether or not anything was saved.
        Application.Exit()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' For "Name &lt;12345&gt;", splitting at "&lt;" gives "Name " and "12345&gt;", and removing
    ''' "&gt;" returns "12345". Input without "&lt;" is returned unchanged, and with several "&lt;"
    ''' only the text after the first is used. With no As clause, the result is typed Object.
    ''' </summary>
    Public Function holmirmaldienummer(ByVal entry As String)
        Dim parts() As String = Split(entry, "<")
        Dim ergebnis As String
        If parts.Length > 1 Then
            ergebnis = Replace(parts(1), ">", "")
        Else
            ergebnis = entry
        End If
        Return ergebnis

    End Function

    ''' <summary>
    ''' Does the same as MenuItem2_Click: it writes the same ten lines in the same order, then
    ''' exits.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If changed = True Then
            Dim schreiber1 As New StreamWriter(GetApplicationDirectory() & "\settings.xml")
            schreiber1.WriteLine(tmp_sms2calendar)
            schreiber1.WriteLine(tmp_loc)
            schreiber1.WriteLine(tmp_präfix)
            schreiber1.WriteLine(tmp_from)
            schreiber1.WriteLine(tmp_Message)
            schreiber1.WriteLine(tmp_category)
            schreiber1.WriteLine(tmp_exchange)
            schreiber1.WriteLine(tmp_sendmail)
            schreiber1.WriteLine(tmp_email)
            schreiber1.WriteLine(tmp_emailaccount)
            schreiber1.Close()
        End If
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Each of these text handlers only marks the settings dirty; the text itself is not copied
    ''' into a shared setting here.
    ''' </summary>
    Private Sub präfix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        changed = True
    End Sub

    Private Sub loc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        changed = True
    End Sub

    Private Sub category_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        changed = True
    End Sub

    Private Sub from_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        changed = True
    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        changed = True
    End Sub

    Private Sub sms2calendar_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sms2calendar.CheckStateChanged
        changed = True
        ' The shared value is updated at once, so an exit save writes the current box state.
        tmp_sms2calendar = sms2calendar.Checked
    End Sub

    Private Sub Activate_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Activate.CheckStateChanged
        ' frm_main_Load sets Activate and Autostart before clearing startup, so this guard keeps
        ' loading from starting the forwarder or rewriting the shortcut.
        If startup = False Then
            changed = True
            If Activate.Checked = True Then
                Dim procInfo As ProcessInfo
                Dim startInfo() As Byte
                'set the size parameters
                ReDim startInfo(128)
                procInfo = New ProcessInfo
                ' Starts the executable from the application directory with an empty command line;
                ' the return value is not checked.
                CreateProcess(GetApplicationDirectory() & "\galsarenSMS2Go.exe", "", IntPtr.Zero, IntPtr.Zero, 0, 0, IntPtr.Zero, IntPtr.Zero, startInfo, procInfo)
            Else
                Try

                    ' A path with no drive starts at the root of the device file system, and each
                    ' uncheck overwrites the file with the single character "2".
                    Dim schreiber2 As New StreamWriter("\log.lg")
                    schreiber2.Write("2")
                    schreiber2.Close()

                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Function startuppath() As String
        ' Looks up the Startup special folder through OpenNETCF, used both to test for the
        ' shortcut on load and to write or delete it here.
        startuppath = OpenNETCF.EnvironmentEx.GetFolderPath(OpenNETCF.EnvironmentEx.SpecialFolder.Startup)
    End Function

    Private Sub Autostart_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Autostart.CheckStateChanged
        If startup = False Then
            changed = True
            If Autostart.Checked = True Then
                Try
                    Dim schreiber3 As New StreamWriter(startuppath() & "\galsarenSMS2Go.lnk")
                    ' The shortcut body is a fixed prefix followed by the full executable path in
                    ' quotes.
                    schreiber3.Write("38#" & ControlChars.Quote & GetApplicationDirectory() & "\galsarenSMS2Go.exe" & ControlChars.Quote)
                    schreiber3.Close()

                Catch ex As Exception
                    ' A failure to write the shortcut only shows a short message; the box stays
                    ' ticked.
                    MsgBox("2")
                End Try
            Else
                Try
                    System.IO.File.Delete(startuppath() & "\galsarenSMS2Go.lnk")
                Catch ex As Exception
                    MsgBox("1")
                End Try
            End If
        End If
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim myModalForm As New SMS2Mail.frm_Email
        ' Every dialog is given the main form's image so that they all look the same.
        myModalForm.PictureBox1.Image = PictureBox1.Image
        myModalForm.ShowDialog()
        myModalForm.Dispose()
        ' The dialog stores its edits in the shared settings at once, so Save has them to write.
        changed = True
        ' Assigning Checked raises sendmail_CheckStateChanged when the value differs, and that
        ' handler copies the same value back into tmp_sendmail.
        sendmail.Checked = tmp_sendmail
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim myModalForm1 As New SMS2Mail.frm_Format
        myModalForm1.PictureBox1.Image = PictureBox1.Image
        myModalForm1.ShowDialog()
        myModalForm1.Dispose()
        ' Marked dirty however the dialog is closed, so exiting rewrites settings.xml even if
        ' nothing was edited.
        changed = True
    End Sub

    Private Sub sendmail_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sendmail.CheckStateChanged
        changed = True
        tmp_sendmail = sendmail.Checked
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The Info, Users and Time dialogs do not set changed, so opening them alone does not
        ' cause a save on exit.
        Dim myModalForm2 As New SMS2Mail.frm_Info
        myModalForm2.PictureBox1.Image = PictureBox1.Image
        myModalForm2.ShowDialog()
        myModalForm2.Dispose()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim myModalForm As New SMS2Mail.frm_Users
        myModalForm.PictureBox1.Image = PictureBox1.Image
        myModalForm.ShowDialog()
        myModalForm.Dispose()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim myModalForm As New SMS2Mail.frm_Time
        myModalForm.PictureBox1.Image = PictureBox1.Image
        myModalForm.ShowDialog()
        myModalForm.Dispose()
    End Sub
End Class
