Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Checks the user list dialog and the dialogs it opens: adding, editing and deleting rows kept in
''' ns.dll, the number and group-name checks in the new-user dialog, browsing Pocket Outlook
''' contacts, and the preselection kept in dwend.dll. Every test starts with the preselection 0041
''' written by the constructor and opens frm_Users from a main window. Each dialog opened from the
''' list gets a nested Shown call, so the handlers run inside one another's modal loops. Results are
''' checked on the list view rows, joined the way ns.dll stores them, and on the files once the
''' dialogs have closed.
''' </summary>
Public Class UsersTests
    Inherits FormsTest

    Public Sub New()
        ' The number checks combine numbers with this preselection, so a stored 0041791234567 is
        ' taken to be the same as a typed 0791234567.
        File.WriteAllLines(ProgramFile("dwend.dll"), {"0041"})
    End Sub

    ''' <summary>
    ''' Runs handle on the user list opened from a fresh main window.
    ''' </summary>
    Private Shared Sub UserSettings(ByVal handle As Action(Of frm_Users))
        Dim main As frm_main = StartProgram()
        Shown(Of frm_Users)(Sub() main.MenuItem6.PerformClick(), handle)
    End Sub

    Private Shared Sub NewUser(ByVal users As frm_Users, ByVal handle As Action(Of frm_NewUser))
        Shown(Of frm_NewUser)(Sub() users.MenuItem3.PerformClick(), handle)
    End Sub

    ''' <summary>
    ''' Selects only the given row, since the edit command works on the selection.
    ''' </summary>
    Private Shared Sub EditUser(ByVal users As frm_Users, ByVal row As Integer, ByVal handle As Action(Of frm_NewUser))
        For Each item As ListViewItem In users.ListView1.Items
            item.Selected = (item.Index = row)
        Next
        Shown(Of frm_NewUser)(Sub() users.MenuItem4.PerformClick(), handle)
    End Sub

    ''' <summary>The rows as ns.dll stores them.</summary>
    Private Shared Function Rows(ByVal users As frm_Users) As String()
        ' Each row's subitems joined with '#', as the lines of ns.dll are: name, two flags that
        ' are x or empty, then the numbers separated by ';'.
        Return users.ListView1.Items.Cast(Of ListViewItem).Select(
            Function(i) String.Join("#", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    Private Shared Function Stored() As String()
        Return File.ReadAllLines(ProgramFile("ns.dll"))
    End Function

    <Fact>
    Public Sub WithoutUsersOnlyTheCatchAllRowIsThereAndSaved()
        ' Even with no ns.dll the catch-all row is shown, and it is written out although nothing
        ' was changed.
        UserSettings(Sub(users) Assert.Equal({"All other#x#x#"}, Rows(users)))
        Assert.Equal({"All other#x#x#"}, Stored())
    End Sub

    <Fact>
    Public Sub NewUsersAreKeptSortedAfterTheCatchAllRow()
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0799999999"
                                            dialog.MenuItem1.PerformClick()
                                        End Sub)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0711111111"
                                            dialog.CheckBox2.CheckState = CheckState.Checked
                                            dialog.MenuItem1.PerformClick()
                                        End Sub)
                         ' A single number also becomes the row's name, CheckBox2 sets the third
                         ' field, and rows follow the catch-all row in number order rather than in
                         ' the order they were added.
                         Assert.Equal({"All other#x#x#", "0711111111##x#0711111111", "0799999999###0799999999"}, Rows(users))
                     End Sub)
        Assert.Equal({"All other#x#x#", "0711111111##x#0711111111", "0799999999###0799999999"}, Stored())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowButNeverTheCatchAllRow()
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "0711111111###0711111111", "0799999999###0799999999"})
        UserSettings(Sub(users)
                         ' The catch-all row is still selected, so this delete removes nothing and
                         ' ns.dll keeps all three lines.
                         users.MenuItem5.PerformClick()
                         Assert.Equal(3, Stored().Length)
                         users.ListView1.Items(0).Selected = False
                         users.ListView1.Items(2).Selected = True
                         users.MenuItem5.PerformClick()
                         Assert.Equal({"All other#x#x#", "0711111111###0711111111"}, Rows(users))
                     End Sub)
        ' After the dialog closes, ns.dll holds just the rows left in the list.
        Assert.Equal({"All other#x#x#", "0711111111###0711111111"}, Stored())
    End Sub

    <Fact>
    Public Sub AShortLineAndTheLinesAfterItAreKeptByTheNextSave()
        ' A line without '#' is read as a name alone; it gets empty fields when written back and
        ' does not keep the lines after it from loading.
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "0711111111###0711111111", "0722222222", "0799999999###0799999999"})
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0733333333"
                                            dialog.MenuItem1.PerformClick()
                                        End Sub)
                     End Sub)
        ' The new row lands between its neighbours in number order.
        Assert.Equal({"All other#x#x#", "0711111111###0711111111", "0722222222###", "0733333333###0733333333", "0799999999###0799999999"}, Stored())
    End Sub

    <Fact>
    Public Sub SeveralNumbersNeedAGroupName()
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            ' A ';' in the number field makes this a group, which
                                            ' shows the name box and requires a name.
                                            dialog.TextBox1.Text = "0791111111;0792222222"
                                            Assert.True(dialog.TextBox2.Visible)
                                            ' Save shows a message and keeps the dialog open.
                                            Shown(Of Form)(Sub() dialog.MenuItem1.PerformClick(), Sub(box) Assert.IsNotType(Of frm_NewUser)(box))
                                            Assert.True(dialog.Visible)
                                            ' ns.dll separates its fields with '#', so a name holding one is refused.
                                            dialog.TextBox2.Text = "Te#am"
                                            Shown(Of Form)(Sub() dialog.MenuItem1.PerformClick(), Sub(box) Assert.IsNotType(Of frm_NewUser)(box))
                                            Assert.True(dialog.Visible)
                                            dialog.TextBox2.Text = "Team"
                                            dialog.MenuItem1.PerformClick()
                                        End Sub)
                         ' A group row keeps its name in the first field and all its numbers in
                         ' the last.
                         Assert.Equal("Team###0791111111;0792222222", Rows(users)(1))
                     End Sub)
    End Sub

    <Fact>
    Public Sub ANumberStoredInAnotherRowInEitherFormDisablesSave()
        ' The stored group holds one number with the preselection and one in local form, so each
        ' form is checked against a typed number in another form.
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "Team#x##0041791234567;0792222222"})
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            ' With the preselection 0041, 0791234567 becomes
                                            ' 0041791234567, which matches the stored group, so
                                            ' save is disabled and the clashing number is named in
                                            ' red.
                                            dialog.TextBox1.Text = "0791234567"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                            Assert.Equal(Color.Red, dialog.Label2.ForeColor)
                                            Assert.Contains("'0791234567'", dialog.Label2.Text)
                                            dialog.TextBox1.Text = "0793333333"
                                            Assert.True(dialog.MenuItem1.Enabled)
                                            ' +41792222222 and the stored 0792222222 also count as
                                            ' one number.
                                            dialog.TextBox1.Text = "+41792222222"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                            Assert.Contains("'+41792222222'", dialog.Label2.Text)
                                            ' One clashing number is enough to block a whole
                                            ' group, even under a new group name.
                                            dialog.TextBox1.Text = "+41792222222;0793333333"
                                            dialog.TextBox2.Text = "Friends"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                        End Sub)
                     End Sub)
    End Sub

    <Fact>
    Public Sub AGroupNameInUseDisablesSave()
        ' The typed numbers are free here, so only the group name can block the save.
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "Team#x##0791111111;0792222222"})
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0793333333;0794444444"
                                            dialog.TextBox2.Text = "Team"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                            Assert.Contains("'Team'", dialog.Label2.Text)
                                            ' Changing the numbers does not lift the block while
                                            ' the name is taken.
                                            dialog.TextBox1.Text = "0793333333;0795555555"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                            Assert.Contains("'Team'", dialog.Label2.Text)
                                        End Sub)
                     End Sub)
    End Sub

    <Fact>
    Public Sub CancelAddsNothing()
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0799999999"
                                            ' MenuItem3 cancels the new-user dialog, so the list
                                            ' keeps only the catch-all row.
                                            dialog.MenuItem3.PerformClick()
                                        End Sub)
                         Assert.Equal({"All other#x#x#"}, Rows(users))
                     End Sub)
    End Sub

    <Fact>
    Public Sub EditShowsTheSelectedRowAndSavesTheChanges()
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "Team#x##0791111111;0792222222"})
        UserSettings(Sub(users)
                         EditUser(users, 1, Sub(dialog)
                                                ' Edit fills the number and name boxes from the row,
                                                ' and the two check boxes from its second and third
                                                ' fields.
                                                Assert.Equal({"0791111111;0792222222", "Team"}, {dialog.TextBox1.Text, dialog.TextBox2.Text})
                                                Assert.Equal({True, False}, {dialog.CheckBox1.Checked, dialog.CheckBox2.Checked})
                                                ' The row's own numbers and name do not count as
                                                ' clashes while it is edited.
                                                Assert.True(dialog.MenuItem1.Enabled)
                                                dialog.TextBox2.Text = "Family"
                                                dialog.CheckBox2.CheckState = CheckState.Checked
                                                dialog.MenuItem1.PerformClick()
                                            End Sub)
                         EditUser(users, 0, Sub(dialog)
                                                ' The catch-all row can be opened for editing, but
                                                ' its name box is read-only.
                                                Assert.Equal("All other", dialog.TextBox1.Text)
                                                Assert.True(dialog.TextBox1.ReadOnly)
                                            End Sub)
                     End Sub)
        ' The edited row is written in place with its new name and its second flag set.
        Assert.Equal({"All other#x#x#", "Family#x#x#0791111111;0792222222"}, Stored())
    End Sub

    ''' <summary>Opens Browse Contacts from a new user whose Number field holds numbers.</summary>
    Private Shared Sub BrowseContacts(ByVal numbers As String, ByVal handle As Action(Of frm_browse), Optional ByVal afterwards As Action(Of frm_NewUser) = Nothing)
        ' Nested three deep: main window, user list and new-user dialog, with the contact browser
        ' shown from the last.
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = numbers
                                            Shown(Of frm_browse)(Sub() dialog.MenuItem4.PerformClick(), handle)
                                            If afterwards IsNot Nothing Then afterwards(dialog)
                                        End Sub)
                     End Sub)
    End Sub

    Private Shared Function Listed(ByVal browse As frm_browse) As String()
        ' Each item as a tick sign, its first subitem, '=' and its third subitem, which holds the
        ' number.
        Return browse.ListView1.Items.Cast(Of ListViewItem).Select(
            Function(i) If(i.Checked, "+", "-") & i.SubItems(0).Text & "=" & i.SubItems(2).Text).ToArray()
    End Function

    <Fact>
    Public Sub BrowseListsTheContactsWithAMobileNumberAndTicksTheChosenOnes()
        BrowseContacts("0041791234567;0799999999", Sub(browse)
            ' Only contacts with a mobile number are listed, in store order, so the contact
            ' without one is left out. Numbers in the field that match no contact follow as items
            ' named by the number and a trailing space. A contact is ticked when its number
            ' matches a field number, here through the preselection.
            Assert.Equal({"+Muster Hans=0791234567", "-Keller Anna=+41791112233", "-Brunner Peter=0764445566", "+0799999999 =0799999999"}, Listed(browse))
        End Sub)
    End Sub

    <Fact>
    Public Sub BrowseFiltersByCategory()
        BrowseContacts("0041791234567;0799999999", Sub(browse)
            ' Four fixed filters come first, then each category found in the contacts; a value
            ' holding several categories separated by a comma and space adds each of them.
            Assert.Equal({"No filter", "Already selected", "In no category", "Not Listed in Contacts", "Business", "Family"}, browse.ComboBox1.Items.Cast(Of String))
            browse.ComboBox1.SelectedItem = "Already selected"
            Assert.Equal({"+Muster Hans=0791234567", "+0799999999 =0799999999"}, Listed(browse))
            browse.ComboBox1.SelectedItem = "In no category"
            ' In no category lists only the contacts whose category is empty.
            Assert.Equal({"-Brunner Peter=0764445566"}, Listed(browse))
            browse.ComboBox1.SelectedItem = "Family"
            ' Family shows only the listed contact holding it; the contact with Family but no
            ' mobile number stays out of the list under any filter.
            Assert.Equal({"-Keller Anna=+41791112233"}, Listed(browse))
            browse.ComboBox1.SelectedItem = "Not Listed in Contacts"
            Assert.Equal({"+0799999999 =0799999999"}, Listed(browse))
            browse.ComboBox1.SelectedItem = "No filter"
            Assert.Equal(4, Listed(browse).Length)
        End Sub)
    End Sub

    <Fact>
    Public Sub BrowseSortsByFirstOrLastName()
        BrowseContacts("0799999999", Sub(browse)
            browse.MenuItem6.PerformClick()
            ' Both sorts put the item for the number outside the contacts first; the others follow
            ' by first name after MenuItem6 and by last name after MenuItem7.
            Assert.Equal({"+0799999999 =0799999999", "-Keller Anna=+41791112233", "-Muster Hans=0791234567", "-Brunner Peter=0764445566"}, Listed(browse))
            browse.MenuItem7.PerformClick()
            Assert.Equal({"+0799999999 =0799999999", "-Brunner Peter=0764445566", "-Keller Anna=+41791112233", "-Muster Hans=0791234567"}, Listed(browse))
        End Sub)
    End Sub

    <Fact>
    Public Sub BrowseRefreshReloadsTheStoreAndKeepsTheTicks()
        BrowseContacts("0041791234567", Sub(browse)
            ' The appended line has only four fields; the store fills the missing ones, and its
            ' new category must then appear in the filter.
            File.AppendAllText(Path.Combine(Environment.GetEnvironmentVariable("POCKETOUTLOOK_STORE"), "contacts.txt"), "Frei" & vbTab & "Eva" & vbTab & "Team" & vbTab & "0770000000" & vbLf)
            browse.ListView1.Items(2).Checked = True
            ' Refresh rereads the store yet keeps the tick set by hand on the third item.
            browse.MenuItem8.PerformClick()
            Assert.Equal({"+Muster Hans=0791234567", "-Keller Anna=+41791112233", "+Brunner Peter=0764445566", "-Frei Eva=0770000000"}, Listed(browse))
            Assert.Contains("Team", browse.ComboBox1.Items.Cast(Of String))
        End Sub)
    End Sub

    <Fact>
    Public Sub BrowseOkWritesTheTickedNumbersAndCancelLeavesTheField()
        BrowseContacts("0041791234567;0799999999",
            Sub(browse)
                browse.ListView1.Items(2).Checked = True
                browse.MenuItem4.PerformClick()
            End Sub,
            Sub(dialog)
                ' OK writes each ticked number in list order, each followed by ';', in the
                ' contact's own form, so 0041791234567 comes back as 0791234567.
                Assert.Equal("0791234567;0764445566;0799999999;", dialog.TextBox1.Text)
                Shown(Of frm_browse)(Sub() dialog.MenuItem4.PerformClick(),
                    Sub(browse)
                        browse.ListView1.Items(1).Checked = True
                        ' MenuItem3 closes the browser without writing, so the field stays as it
                        ' was.
                        browse.MenuItem3.PerformClick()
                    End Sub)
                Assert.Equal("0791234567;0764445566;0799999999;", dialog.TextBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSavedPreselectionIsTheOneTheNumberCheckUses()
        ' Under the preselection 0041 this stored number does not clash with a typed 0791234567.
        File.WriteAllLines(ProgramFile("ns.dll"), {"All other#x#x#", "0049791234567###0049791234567"})
        UserSettings(Sub(users)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0791234567"
                                            Assert.True(dialog.MenuItem1.Enabled)
                                        End Sub)
                         Shown(Of frm_Preselection)(Sub() users.MenuItem7.PerformClick(),
                             Sub(dialog)
                                 Assert.Equal("0041", dialog.TextBox1.Text)
                                 ' Switching the preselection to 0049 makes the same typed number
                                 ' equal the stored one, so the next new-user dialog refuses it.
                                 dialog.TextBox1.Text = "0049"
                                 dialog.MenuItem1.PerformClick()
                             End Sub)
                         NewUser(users, Sub(dialog)
                                            dialog.TextBox1.Text = "0791234567"
                                            Assert.False(dialog.MenuItem1.Enabled)
                                        End Sub)
                     End Sub)
        ' dwend.dll ends up holding just the new preselection.
        Assert.Equal({"0049"}, File.ReadAllLines(ProgramFile("dwend.dll")))
    End Sub

    <Fact>
    Public Sub PreselectionCancelWritesNothingAndAMissingFileShowsEmpty()
        ' With no dwend.dll the preselection dialog shows an empty box, and cancelling writes no
        ' file.
        File.Delete(ProgramFile("dwend.dll"))
        UserSettings(Sub(users)
                         Shown(Of frm_Preselection)(Sub() users.MenuItem7.PerformClick(),
                             Sub(dialog)
                                 Assert.Equal("", dialog.TextBox1.Text)
                                 dialog.TextBox1.Text = "0049"
                                 dialog.MenuItem2.PerformClick()
                             End Sub)
                     End Sub)
        Assert.False(File.Exists(ProgramFile("dwend.dll")))
    End Sub
End Class
