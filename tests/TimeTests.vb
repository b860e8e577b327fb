Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Checks the time dialog reached from the main window's menu, whose check boxes and hour and
''' minute boxes are kept in dt.dll, one value a line. Each test opens the dialog through
''' TimeSettings, changes controls inside the handler, and then reads dt.dll or opens the dialog
''' again to see what was kept.
''' </summary>
Public Class TimeTests
    Inherits FormsTest

    ''' <summary>
    ''' Starts a fresh main window and runs handle on the time dialog while it is shown.
    ''' </summary>
    Private Shared Sub TimeSettings(ByVal handle As Action(Of frm_Time))
        Dim main As frm_main = StartProgram()
        Shown(Of frm_Time)(Sub() main.MenuItem8.PerformClick(), handle)
    End Sub

    <Fact>
    Public Sub SaveWritesTheDaysAndTimesThatANewWindowShows()
        TimeSettings(Sub(dialog)
                         dialog.CheckBox16.CheckState = CheckState.Checked
                         dialog.CheckBox2.CheckState = CheckState.Unchecked
                         dialog.CheckBox9.CheckState = CheckState.Checked
                         dialog.TextBox1.Text = "07"
                         dialog.TextBox2.Text = "30"
                         dialog.TextBox8.Text = "13"
                         dialog.TextBox5.Text = "45"
                         dialog.MenuItem1.PerformClick()
                     End Sub)
        ' The first three lines of dt.dll are the states of CheckBox1, CheckBox16 and CheckBox2,
        ' in that order.
        Assert.Equal({"False", "True", "False"}, File.ReadAllLines(ProgramFile("dt.dll")).Take(3))
        TimeSettings(Sub(dialog)
                         Assert.Equal({False, True, False, True, True}, {dialog.CheckBox1.Checked, dialog.CheckBox16.Checked, dialog.CheckBox2.Checked, dialog.CheckBox3.Checked, dialog.CheckBox9.Checked})
                         ' Untouched boxes keep their defaults, so the new dialog shows the edited
                         ' times beside the default 17, 00, 00 and 15.
                         Assert.Equal({"07", "30", "17", "00", "13", "00", "15", "45"},
                                      {dialog.TextBox1.Text, dialog.TextBox2.Text, dialog.TextBox3.Text, dialog.TextBox4.Text, dialog.TextBox8.Text, dialog.TextBox7.Text, dialog.TextBox6.Text, dialog.TextBox5.Text})
                     End Sub)
    End Sub

    <Fact>
    Public Sub CancelKeepsTheSavedSettings()
        ' Opening and cancelling still leaves a dt.dll, which becomes the baseline that the second
        ' cancel must not change.
        TimeSettings(Sub(dialog) dialog.MenuItem2.PerformClick())
        Dim saved() As String = File.ReadAllLines(ProgramFile("dt.dll"))
        TimeSettings(Sub(dialog)
                         dialog.CheckBox1.CheckState = CheckState.Checked
                         dialog.TextBox3.Text = "20"
                         dialog.MenuItem2.PerformClick()
                     End Sub)
        Assert.Equal(saved, File.ReadAllLines(ProgramFile("dt.dll")))
    End Sub

    <Fact>
    Public Sub TimesAreKeptInRangeAndPadded()
        TimeSettings(Sub(dialog)
                         dialog.TextBox3.Text = "30"
                         ' Hours above 24 and minutes above 59 are cut to those limits as soon as
                         ' the text changes.
                         dialog.TextBox4.Text = "75"
                         Assert.Equal({"24", "59"}, {dialog.TextBox3.Text, dialog.TextBox4.Text})

                         dialog.TextBox2.Focus()
                         dialog.TextBox2.Text = "5"
                         ' Padding to two digits happens when the box loses focus.
                         dialog.TextBox1.Focus()
                         Assert.Equal("05", dialog.TextBox2.Text)

                         ' Save from a box that still has the focus pads it too.
                         dialog.TextBox8.Text = "9"
                         dialog.TextBox8.Focus()
                         dialog.MenuItem1.PerformClick()
                     End Sub)
        ' The entry at index 18 holds TextBox8's hour and TextBox7's minute run together, so a
        ' padded 9 with the default minute gives 0900.
        Assert.Equal("0900", File.ReadAllLines(ProgramFile("dt.dll"))(18))
    End Sub

    <Fact>
    Public Sub AShortSettingsFileKeepsWhatItHoldsAndIsWrittenAnew()
        ' A file with only two lines still sets the first two check boxes, and merely opening the
        ' dialog rewrites it with all twenty lines.
        File.WriteAllLines(ProgramFile("dt.dll"), {"False", "True"})
        TimeSettings(Sub(dialog) Assert.Equal({False, True}, {dialog.CheckBox1.Checked, dialog.CheckBox16.Checked}))
        Assert.Equal(20, File.ReadAllLines(ProgramFile("dt.dll")).Length)
    End Sub

    <Fact>
    Public Sub TheTwoActivationsExcludeEachOther()
        TimeSettings(Sub(dialog)
                         dialog.CheckBox1.CheckState = CheckState.Checked
                         dialog.CheckBox16.CheckState = CheckState.Checked
                         ' Ticking either activation box clears the other, in both directions.
                         Assert.False(dialog.CheckBox1.Checked)
                         dialog.CheckBox1.CheckState = CheckState.Checked
                         Assert.False(dialog.CheckBox16.Checked)
                     End Sub)
    End Sub
End Class
