''' <summary>
''' Shows and edits a list of entries, each a name with two "x" flag columns and a
''' semicolon-separated numbers column, and keeps the list in a '#'-separated text file in the
''' executing assembly's directory. The load handler fills the list from that file, naming the first
''' row "All other" whatever the file says, and creates and saves a default row when nothing was
''' read. The add, edit and delete menu handlers change the list and then call save. Save re-sorts
''' every row but the first, rewrites the whole file and rebuilds gruppen and allnumbers through
''' updateallnumbers. Row 0 stays pinned: it can't be deleted, stays on top after sorting and has
''' its name locked in the edit dialog.
''' </summary>
Public Class frm_Users

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim f As New frm_Preselection
        f.PictureBox1.Image = PictureBox1.Image
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        If ListView1.SelectedIndices.Count > 0 Then
            ' Index 0 is excluded so the "All other" row can never be removed; after removal the
            ' row above the deleted one becomes selected, so the index - 1 row always exists.
            If ListView1.SelectedIndices(0) > 0 Then
                Dim index As Integer = ListView1.SelectedIndices(0)
                ListView1.Items.RemoveAt(index)
                ListView1.Items(index - 1).Selected = True
                ListView1.Items(index - 1).Focused = True
            End If
        End If
        ' Runs even when nothing was removed, so the file is rewritten on every click.
        save()
    End Sub
    Public Function AppPath() As String
        Dim pathAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly
        ' The data file is located relative to this directory, not the current working directory.
        Return IO.Path.GetDirectoryName(pathAssembly.Location)
    End Function
    Private Sub MenuItem2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Popup

        ' Editing is allowed for any selected row, deletion only for rows below row 0, matching
        ' the check in MenuItem5_Click.
        If ListView1.SelectedIndices.Count > 0 Then
            MenuItem4.Enabled = True
            If ListView1.SelectedIndices(0) > 0 Then
                MenuItem5.Enabled = True
            Else
                MenuItem5.Enabled = False
            End If
        Else
            MenuItem4.Enabled = False
            MenuItem5.Enabled = False
        End If

    End Sub
    Private Sub save()

        ' VB sizes the array to Count + 1 slots, and only slots 1 to Count - 1 get filled; with 3
        ' rows, slots 1 and 2 are filled and slots 0 and 3 stay Nothing. Array.Sort puts the
        ' Nothing entries first, and the = "" test below skips them because VB compares Nothing as
        ' equal to "".
        Dim strOutline(ListView1.Items.Count) As String
        Dim index As Integer = -1
        If ListView1.SelectedIndices.Count > 0 Then
            index = ListView1.SelectedIndices(0)
        End If

        ' Row 0 is read before the list is cleared so it can be re-added unsorted at the top; save
        ' therefore needs at least one row.
        Dim allOtherEmail As String = ListView1.Items(0).SubItems.Item(1).Text
        Dim allOtherCalendar As String = ListView1.Items(0).SubItems.Item(2).Text
        Dim allOtherNumbers As String = ListView1.Items(0).SubItems.Item(3).Text
        For i As Integer = 1 To ListView1.Items.Count - 1
            strOutline(i) = ListView1.Items(i).Text & "#" & ListView1.Items(i).SubItems.Item(1).Text & "#" & ListView1.Items(i).SubItems.Item(2).Text & "#" & ListView1.Items(i).SubItems.Item(3).Text
        Next
        ListView1.Items.Clear()
        Array.Sort(strOutline)
        Dim tempitem As New ListViewItem
        tempitem.Text = "All other"
        tempitem.SubItems.Add(allOtherEmail)
        tempitem.SubItems.Add(allOtherCalendar)
        tempitem.SubItems.Add(allOtherNumbers)
        ListView1.Items.Add(tempitem)
        For i As Integer = 0 To strOutline.Length - 1
            If strOutline(i) = "" Then
            Else
                Dim fields() As String = Microsoft.VisualBasic.Split(strOutline(i), "#")
                Dim tempitem2 As New ListViewItem
                tempitem2.Text = fields(0)
                tempitem2.SubItems.Add(fields(1))
                tempitem2.SubItems.Add(fields(2))
                tempitem2.SubItems.Add(fields(3))
                ListView1.Items.Add(tempitem2)
            End If
        Next
        ' Selection is restored by position, not by item, so after sorting another row may sit at
        ' that index. An index of -1 (nothing selected) makes both first attempts throw and falls
        ' back to row 0; a removed last row falls back to the row above.
        Try
            ListView1.Items(index).Selected = True
            ListView1.Items(index).Focused = True
        Catch p As Exception
            Try
                ListView1.Items(index - 1).Selected = True
                ListView1.Items(index - 1).Focused = True
            Catch z As Exception
                ListView1.Items(0).Selected = True
                ListView1.Items(0).Focused = True
            End Try
        End Try

        ' The file is overwritten with one line per row, row 0 first, in the same four-field
        ' format the load handler reads.
        Dim fc As New IO.StreamWriter(Me.AppPath & "\ns.dll")
        For i As Integer = 0 To ListView1.Items.Count - 1
            fc.WriteLine(ListView1.Items(i).Text & "#" & ListView1.Items(i).SubItems.Item(1).Text & "#" & ListView1.Items(i).SubItems.Item(2).Text & "#" & ListView1.Items(i).SubItems.Item(3).Text)
        Next
        ' Called before the writer is closed; this is harmless because it reads only the list, not
        ' the file.
        updateallnumbers(False)
        fc.Close()
    End Sub
    ''' <summary>
    ''' Puts every row name into gruppen and every non-empty ';' piece of the numbers column of rows
    ''' 1 onward into allnumbers; for example "12;34;" adds "12" and "34". Row 0's numbers are never
    ''' added. With Edit set, the selected row is skipped entirely, so a selection must exist or
    ''' SelectedIndices(0) throws.
    ''' </summary>
    Private Sub updateallnumbers(ByVal Edit As Boolean)
        gruppen.Clear()
        allnumbers.Clear()
        gruppen.Add(ListView1.Items(0).Text)
        For i As Integer = 1 To ListView1.Items.Count - 1
            If Edit AndAlso i = ListView1.SelectedIndices(0) Then
            Else
                gruppen.Add(ListView1.Items(i).Text)
                Dim numbers() As String = Split(ListView1.Items(i).SubItems(3).Text, ";")
                For j As Integer = 0 To numbers.Length - 1
                    If numbers(j) = "" Then
                    Else
                        allnumbers.Add(numbers(j))
                    End If
                Next
            End If
        Next
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Dim f As New frm_NewUser
        ' The lists are rebuilt with no row excluded before the dialog opens.
        updateallnumbers(False)
        f.PictureBox1.Image = PictureBox1.Image
        If f.ShowDialog = DialogResult.OK Then
            Dim temp As New ListViewItem
            ' With group set, the row is named from TextBox2; otherwise the name is the TextBox1
            ' text with its semicolons stripped, and TextBox1 also becomes the numbers column.
            If group Then
                temp.Text = f.TextBox2.Text
            Else
                temp.Text = Replace(f.TextBox1.Text, ";", "")
            End If
            If f.CheckBox1.Checked Then
                temp.SubItems.Add("x")
            Else
                temp.SubItems.Add("")
            End If
            If f.CheckBox2.Checked Then
                temp.SubItems.Add("x")
            Else
                temp.SubItems.Add("")
            End If
            temp.SubItems.Add(f.TextBox1.Text)
            ListView1.Items.Add(temp)
            save()
        End If
        f.Dispose()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim f As New frm_NewUser
        f.Text = "Edit User"
        ' The edited row is left out of the lists so its own names and numbers are not counted
        ' against it.
        updateallnumbers(True)
        If ListView1.SelectedIndices.Count > 0 Then
            If ListView1.SelectedIndices(0) >= 0 Then
                Dim item As ListViewItem = ListView1.Items(ListView1.SelectedIndices(0))
                f.TextBox1.Text = item.SubItems.Item(3).Text
                ' TextBox2 gets the row name only when the numbers hold a second non-empty piece;
                ' "123;" splits into "123" and "" and clears it, while "123;456" fills it.
                If Split(item.SubItems.Item(3).Text, ";").Length > 1 Then
                    If Split(item.SubItems.Item(3).Text, ";").Length = 2 Then
                        If Split(item.SubItems.Item(3).Text, ";")(1) = "" Then
                            f.TextBox2.Text = ""
                        Else
                            f.TextBox2.Text = ListView1.Items(ListView1.SelectedIndices(0)).Text
                        End If
                    Else
                        f.TextBox2.Text = ListView1.Items(ListView1.SelectedIndices(0)).Text
                    End If
                Else
                    f.TextBox2.Text = ""

                End If

                If item.SubItems.Item(1).Text = "x" Then
                    f.CheckBox1.Checked = True
                Else
                    f.CheckBox1.Checked = False
                End If
                If item.SubItems.Item(2).Text = "x" Then
                    f.CheckBox2.Checked = True
                Else
                    f.CheckBox2.Checked = False
                End If
                ' For row 0, TextBox1 shows the fixed name read-only instead of the numbers, and
                ' focus moves to the first checkbox.
                If ListView1.SelectedIndices(0) = 0 Then
                    f.TextBox1.Text = ListView1.Items(ListView1.SelectedIndices(0)).Text
                    f.TextBox1.ReadOnly = True
                    f.CheckBox1.Focus()
                End If
                f.PictureBox1.Image = PictureBox1.Image
                ' Puts the caret after the existing text.
                f.TextBox1.SelectionStart = f.TextBox1.Text.Length
                If f.ShowDialog = DialogResult.OK Then
                    If group Then
                        item.Text = f.TextBox2.Text
                    Else
                        item.Text = Replace(f.TextBox1.Text, ";", "")
                    End If
                    If f.CheckBox1.Checked Then
                        item.SubItems.Item(1).Text = "x"
                    Else
                        item.SubItems.Item(1).Text = ""
                    End If
                    If f.CheckBox2.Checked Then
                        item.SubItems.Item(2).Text = "x"
                    Else
                        item.SubItems.Item(2).Text = ""
                    End If
                    item.SubItems.Item(3).Text = f.TextBox1.Text
                    save()
                End If
                item = Nothing
            End If
        End If
        f.Dispose()
    End Sub
    Private Sub frm_Users_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any exception thrown later, for example a missing file, is caught without a message, and
        ' the rows read so far are kept.
        ListView1.Font = New Font("Segoe Condensed", 9, FontStyle.Regular)
        Dim fd As IO.StreamReader = Nothing
        Try
            fd = New IO.StreamReader(Me.AppPath & "\ns.dll")
            Dim temp As String = fd.ReadLine
            Dim i As Integer = 0
            ' The form is shown before reading so the wait cursor is visible during a long load.
            Me.Show()
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Reading stops at the first empty line or at end of file, because ReadLine returns
            ' Nothing there and VB compares Nothing as equal to "".
            While temp <> ""
                Dim fields As String() = Split(temp, "#")
                Dim tempitem As New ListViewItem
                If i = 0 Then
                    ' The first line always becomes "All other", whatever name it holds.
                    tempitem.Text = "All other"
                Else
                    tempitem.Text = fields(0)
                End If
                ' A line with fewer than four fields gets empty ones, so the lines after it are
                ' still read and kept by the next save.
                If fields.Length < 4 Then ReDim Preserve fields(3)
                tempitem.SubItems.Add(fields(1))
                tempitem.SubItems.Add(fields(2))
                tempitem.SubItems.Add(fields(3))
                ListView1.Items.Add(tempitem)
                i += 1
                temp = fd.ReadLine
            End While
            fd.Close()
        Catch q As Exception
            If fd IsNot Nothing Then fd.Close()
        End Try
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' When no file or no lines could be read, a default row 0 with both flags set and no
        ' numbers is created and written out at once.
        If ListView1.Items.Count = 0 Then
            Dim tempitem As New ListViewItem
            tempitem.Text = "All other"
            tempitem.SubItems.Add("x")
            tempitem.SubItems.Add("x")
            tempitem.SubItems.Add("")
            ListView1.Items.Add(tempitem)
            save()
        End If
        ' Safe to index because the block above guarantees at least one row.
        ListView1.Items(0).Selected = True
        ListView1.Items(0).Focused = True
    End Sub

End Class
