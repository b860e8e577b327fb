''' <summary>
''' Lets the user pick mobile numbers from the device's Pocket Outlook contacts, filter them by
''' category and sort them by first or last name. On load, LoadingContacts copies every contact into
''' the one DataTable held in ds. It ticks each contact whose number matches an entry in
''' allenummerntoedit, taking that entry out, and adds each leftover entry as an extra ticked row.
''' Refreshlistview then fills ListView1 from dv, the view that carries every filter and sort. Ticks
''' made in the list are written back to the table through a hidden ID column, and MenuItem4 copies
''' the ticked numbers into Module1.allenummern before closing with OK. bolFillingList keeps the
''' combo and check handlers idle while the code itself changes those controls.
''' </summary>
Friend Class frm_browse

    ''' <summary>
    ''' Holds only the "contacts" table, which LoadingContacts clears and re-adds on every load.
    ''' </summary>
    Dim ds As DataSet = New DataSet
    ''' <summary>
    ''' Filters and sorts are all set on this view, and both Refreshlistview and MenuItem4 read rows
    ''' through it, so a filter left here carries into the next refresh.
    ''' </summary>
    Dim dv As DataView = New DataView
    Dim catList As New ArrayList
    ''' <summary>
    ''' True while code fills the combo box or list, so their change handlers return early instead
    ''' of reacting to programmatic changes.
    ''' </summary>
    Dim bolFillingList As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub MenuItem1_Click(sender As Object, e As EventArgs) Handles MenuItem1.Click
        ComboBox1.Focus()
    End Sub


    Private Sub MenuItem3_Click(sender As Object, e As EventArgs) Handles MenuItem3.Click
        ' Closes without setting DialogResult, so the caller does not get OK and this form leaves
        ' Module1.allenummern untouched.
        Me.Close()
    End Sub

    Private Sub MenuItem4_Click(sender As Object, e As EventArgs) Handles MenuItem4.Click
        Me.DialogResult = DialogResult.OK
        Dim i As Int32
        Module1.allenummern.Clear()
        ' This filter replaces the category filter, so every ticked row is collected, not only
        ' those in the shown category.
        dv.RowFilter = "Checked = True"
        For i = 0 To dv.Count - 1
            ' Column 5 is Mobile.
            Module1.allenummern.Add(dv.Item(i).Row(5).ToString)

        Next
        Me.Close()
    End Sub

    Private Sub LoadingContacts()
        ProgressBar1.Value = 0
        Panel1.Visible = True
        Panel1.BringToFront()
        ProgressBar1.BringToFront()
        ' This runs from Load, so showing the form and pumping messages lets the progress panel
        ' paint before the long contact loop starts.
        Me.Show()
        Application.DoEvents()
        bolFillingList = True
        Dim iLoop1 As Int32
        Dim dr As DataRow
        Dim dt As DataTable
        Dim KategorieColumn As DataColumn
        Dim NameColumn As DataColumn
        Dim VornameColumn As DataColumn
        Dim CheckedColumn As DataColumn
        Dim MobileColumn As DataColumn
        Dim Mail1Column As DataColumn
        Dim Mail2Column As DataColumn
        Dim Mail3Column As DataColumn
        Dim myContact As Microsoft.WindowsMobile.PocketOutlook.Contact

        dt = New DataTable("contacts")
        ' Create ID column.
        Dim IDColumn As New DataColumn("ID")
        IDColumn.DataType = System.Type.GetType("System.Int32")
        ' The counter starts at 0 and steps by 1, and rows are only ever added to a fresh table,
        ' so each ID equals the row's position in the table; ListView1_ItemCheck uses it as a row
        ' index.
        IDColumn.AutoIncrement = True
        dt.Columns.Add(IDColumn)

        CheckedColumn = New DataColumn("Checked")
        CheckedColumn.DataType = System.Type.GetType("System.Boolean")
        CheckedColumn.DefaultValue = False
        dt.Columns.Add(CheckedColumn)

        NameColumn = New DataColumn("Name")
        NameColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(NameColumn)

        VornameColumn = New DataColumn("Vorname")
        VornameColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(VornameColumn)

        KategorieColumn = New DataColumn("Kategorie")
        KategorieColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(KategorieColumn)

        MobileColumn = New DataColumn("Mobile")
        MobileColumn.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(MobileColumn)

        Mail1Column = New DataColumn("Mail1")
        Mail1Column.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Mail1Column)

        Mail2Column = New DataColumn("Mail2")
        Mail2Column.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Mail2Column)

        Mail3Column = New DataColumn("Mail3")
        Mail3Column.DataType = System.Type.GetType("System.String")
        dt.Columns.Add(Mail3Column)


        catList.Clear()
        Dim os As New Microsoft.WindowsMobile.PocketOutlook.OutlookSession()
        For iLoop1 = 0 To os.Contacts.Items.Count - 1
            ' Loading fills the first half of the bar: with 200 contacts, contact 100 gives
            ' 100*50/200 = 25, and Refreshlistview fills 50 to 100.
            ProgressBar1.Value = (iLoop1 * 50) / os.Contacts.Items.Count
            Application.DoEvents()
            myContact = os.Contacts.Items(iLoop1)
            dr = dt.NewRow()
            dr("Name") = myContact.LastName
            dr("Vorname") = myContact.FirstName
            dr("Kategorie") = myContact.Categories
            dr("Mobile") = Replace(myContact.MobileTelephoneNumber, " ", "")
            ' A matching entry is taken out of allenummerntoedit, so once the loop ends only
            ' numbers that no contact has remain in it.
            If CheckIfNumberIsUsed(Replace(myContact.MobileTelephoneNumber, " ", ""), Preselection.getpreselection()) = True Then
                dr("Checked") = True
            End If
            dr("Mail1") = myContact.Email1Address
            dr("Mail2") = myContact.Email2Address
            dr("Mail3") = myContact.Email3Address
            dt.Rows.Add(dr)
            ' "Work, Family" becomes "Work,Family" and splits into "Work" and "Family"; blanks and
            ' names already seen are skipped below.
            Dim str As String = Replace(myContact.Categories, ", ", ",")
            Dim allkats() As String = Split(str, ",")
            Dim iloop2 As Integer
            For iloop2 = 0 To allkats.Length - 1
                If catList.Contains(allkats(iloop2)) = True Or allkats(iloop2) = "" Or allkats(iloop2) = " " Then
                Else
                    catList.Add(allkats(iloop2))
                End If
            Next
        Next
        os.Dispose()
        Dim boladded As Boolean = False
        ' Each number not matched to a contact becomes a ticked row under its own category, with
        ' the number standing in for the name.
        If allenummerntoedit.Count > 0 Then
            Dim iLoop2 As Int32
            For iLoop2 = 0 To allenummerntoedit.Count - 1
                boladded = True
                dr = dt.NewRow()
                dr("Name") = allenummerntoedit(iLoop2)
                dr("Vorname") = ""
                dr("Kategorie") = "Not Listed in Contacts"
                dr("Mobile") = allenummerntoedit(iLoop2)
                dr("Checked") = True
                dr("Mail1") = ""
                dr("Mail2") = ""
                dr("Mail3") = ""
                dt.Rows.Add(dr)
            Next
        End If

        ComboBox1.Items.Clear()
        ' The placeholders start with digits so that sorting places them ahead of ordinary
        ' category names; the slots they take are then renamed to the fixed entries below.
        catList.Add("0000topPlaceHolder")
        catList.Add("0001topPlaceHolder")
        catList.Add("0002topPlaceHolder")
        If boladded = True Then
            catList.Add("0003topPlaceHolder")
        End If

        catList.Sort()
        catList(0) = "No filter"
        catList(1) = "Already selected"
        catList(2) = "In no category"
        If boladded = True Then
            catList(3) = "Not Listed in Contacts"
        End If

        For iLoop1 = 0 To catList.Count - 1
            ComboBox1.Items.Add(catList(iLoop1))
        Next


        ' This raises SelectedIndexChanged, which returns at once because bolFillingList is still
        ' True.
        ComboBox1.SelectedIndex = 0
        ds.Tables.Clear()
        ds.Tables.Add(dt)
        dv.Table = ds.Tables("contacts")


        bolFillingList = False
        ' The starting view matches "No filter": only rows with a mobile number are shown.
        dv.RowFilter = "Mobile not like ''"
        Refreshlistview()
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub Refreshlistview()
        Panel1.Visible = True
        Panel1.BringToFront()
        ProgressBar1.BringToFront()
        Application.DoEvents()
        bolFillingList = True
        ListView1.Clear()
        ListView1.Columns.Add("Name", 133, HorizontalAlignment.Left)
        ListView1.Columns.Add("ID", 0, HorizontalAlignment.Left)
        ListView1.Columns.Add("Mobile", 160, HorizontalAlignment.Left)

        ' The combo handler's else branch first builds a category filter for this name, and this
        ' line replaces it with the ticked-rows filter.
        If ComboBox1.SelectedItem.ToString = "Already selected" Then
            dv.RowFilter = "Checked = True and Mobile not like ''"
        End If
        Dim iLoop1 As Int32
        For iLoop1 = 0 To dv.Count - 1

            ' The second half of the bar: with 10 rows, row 5 gives 5*50/10 + 50 = 75.
            ProgressBar1.Value = (iLoop1 * 50) / dv.Count + 50

            Dim lvItem As ListViewItem = New ListViewItem
            Dim displayName As String = dv.Item(iLoop1).Row(2).ToString + " " + dv.Item(iLoop1).Row(3).ToString
            ' A contact without a last name gives " Anna"; the leading space is dropped to show
            ' "Anna".
            If Mid(displayName, 1, 1) = " " Then
                displayName = Mid(displayName, 2, displayName.Length - 1)
            End If
            Application.DoEvents()
            lvItem.SubItems(0).Text = displayName
            ' This subitem sits in the zero-width ID column and lets ListView1_ItemCheck find the
            ' table row.
            lvItem.SubItems.Add(dv.Item(iLoop1).Row(0).ToString)
            lvItem.SubItems.Add(dv.Item(iLoop1).Row(5).ToString)
            If dv.Item(iLoop1)("Checked") = True Then
                ' Ticking here happens while bolFillingList is True, so ItemCheck does not write
                ' back a value the row already has.
                lvItem.Checked = True
            End If

            ListView1.Items.Add(lvItem)
        Next
        Panel1.Visible = False
        ListView1.Enabled = True
        bolFillingList = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If bolFillingList = True Then Return
        dv.RowFilter = ""


        If ComboBox1.SelectedItem.ToString = "No filter" Then
            dv.RowFilter = "Mobile not like ''"

        ElseIf ComboBox1.SelectedItem.ToString = "In no category" Then
            dv.RowFilter = "Kategorie like ''" + " and Mobile not like ''"

        Else
            ' Quotes are doubled to stay a valid filter literal. The category list is wrapped in
            ' commas, so only a whole entry matches, after "," or ", ".
            Dim kat As String = Replace(Me.ComboBox1.SelectedItem.ToString, "'", "''")
            dv.RowFilter = "(',' + Kategorie + ',' like '%," + kat + ",%' or ',' + Kategorie + ',' like '%, " + kat + ",%') and Mobile not like ''"
        End If
        Label1.Text = "Filtering, please wait..."
        Refreshlistview()
    End Sub


    ''' <summary>
    ''' Removes the first entry equal to number and returns True, or False if there is none; callers
    ''' check Contains first, so a match is always found.
    ''' </summary>
    Private Function Remove(ByVal number As String) As Object
        Dim iLoop2 As Int32
        For iLoop2 = 0 To allenummerntoedit.Count - 1
            If allenummerntoedit(iLoop2) = number Then
                allenummerntoedit.RemoveAt(iLoop2)
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Returns True when the number, as written or in its local or international form, is in
    ''' allenummerntoedit; the matched entry is removed and the contact's own spelling is stored in
    ''' wrongnumber.
    ''' </summary>
    Private Function CheckIfNumberIsUsed(ByVal Number As String, ByVal Vorwahl As String) As Boolean
        If Number = "" Then Return False
        Dim Vorwahl1 As String
        Dim Vorwahl2 As String
        ' With "0049" both forms are "0049" and "+49"; with "+49" the first character is swapped
        ' for "00", giving "0049" again.
        If Vorwahl.StartsWith("00") = True Then
            Vorwahl1 = Vorwahl
            Vorwahl2 = "+" + Mid(Vorwahl, 3, Vorwahl.Length - 2)
        Else
            Vorwahl2 = Vorwahl
            Vorwahl1 = "00" + Mid(Vorwahl, 2, Vorwahl.Length - 1)
        End If

        If allenummerntoedit.Contains(Number) Then
            Remove(Number)
            wrongnumber = Number
            Return True
        End If

        ' A local number such as "01711234" is looked up as "00491711234" and "+491711234".
        If Number.StartsWith("0") And Not Number.StartsWith("00") Then
            If allenummerntoedit.Contains(Vorwahl1 + Mid(Number, 2, Number.Length - 1)) Then
                Remove(Vorwahl1 + Mid(Number, 2, Number.Length - 1))
                wrongnumber = Number
                Return True
            End If
            If allenummerntoedit.Contains(Vorwahl2 + Mid(Number, 2, Number.Length - 1)) Then
                Remove(Vorwahl2 + Mid(Number, 2, Number.Length - 1))
                wrongnumber = Number
                Return True
            End If
            Return False
        ElseIf Number.StartsWith(Vorwahl1) Then

            ' "00491711234" is looked up as "01711234", then as "+491711234".
            If allenummerntoedit.Contains(Replace(Number, Vorwahl1, "0")) Then
                Remove(Replace(Number, Vorwahl1, "0"))
                wrongnumber = Number
                Return True
            End If

            If allenummerntoedit.Contains(Replace(Number, Vorwahl1, Vorwahl2)) Then
                Remove(Replace(Number, Vorwahl1, Vorwahl2))
                wrongnumber = Number
                Return True
            End If

            Return False
        ElseIf Number.StartsWith(Vorwahl2) Then

            ' "+491711234" is looked up as "01711234", then as "00491711234".
            If allenummerntoedit.Contains(Replace(Number, Vorwahl2, "0")) Then
                Remove(Replace(Number, Vorwahl2, "0"))
                wrongnumber = Number
                Return True
            End If

            If allenummerntoedit.Contains(Replace(Number, Vorwahl2, Vorwahl1)) Then
                Remove(Replace(Number, Vorwahl2, Vorwahl1))
                wrongnumber = Number
                Return True
            End If

            Return False
        End If
        ' A number in none of these forms is never matched.
        Return False
    End Function

    Private Sub ListView1_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListView1.ItemCheck
        If bolFillingList = True Then Return
        If e.NewValue = CheckState.Unchecked Then
            ' SubItems(1) holds the hidden ID, which equals the row's position in the table.
            ds.Tables(0).Rows(CInt(ListView1.Items(e.Index).SubItems(1).Text))("Checked") = False
        End If
        If e.NewValue = CheckState.Checked Then
            ds.Tables(0).Rows(CInt(ListView1.Items(e.Index).SubItems(1).Text))("Checked") = True
        End If

    End Sub

    Private Sub frm_browse_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadingContacts()
    End Sub
    Private Sub MenuItem2_Click(sender As Object, e As EventArgs) Handles MenuItem2.Click

    End Sub
    Private Sub MenuItem6_Click(sender As Object, e As EventArgs) Handles MenuItem6.Click
        ' The sort stays on dv, so later filter changes keep this order.
        dv.Sort = "Vorname"
        Label1.Text = "Sorting..."
        Refreshlistview()
    End Sub

    Private Sub MenuItem8_Click(sender As Object, e As EventArgs) Handles MenuItem8.Click
        ' Loading takes the numbers it ticks out of allenummerntoedit, so the ticked numbers are
        ' handed to it again, and the reload ticks them as they were.
        allenummerntoedit.Clear()
        For Each row As DataRow In ds.Tables(0).Select("Checked = True")
            allenummerntoedit.Add(row("Mobile"))
        Next
        LoadingContacts()
    End Sub

    Private Sub MenuItem7_Click(sender As Object, e As EventArgs) Handles MenuItem7.Click
        dv.Sort = "Name"
        Label1.Text = "Sorting..."
        Refreshlistview()
    End Sub
End Class
