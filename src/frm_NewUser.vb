' Dialog that takes one or more phone numbers separated by ';', plus a group name when there is
' more than one, and closes with OK or Cancel. Each edit to the numbers runs CheckIfNumberIsUsed
' against the shared allnumbers collection, comparing national and international forms built from
' Preselection.getpreselection. allok and gruppennichtok then switch the OK item MenuItem1 and the
' hint in Label2 between normal and warning. Showgroup reveals the group row only for two or more
' numbers, and a name already in gruppen blocks OK. State is shared outside the form through
' wrongnumber, group, allenummerntoedit and allenummern.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports OpenNETCF


Public Class frm_NewUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window message and input-mode values for SendMessage; only EIM_NUMBERS is sent, to put the
    ''' number field into numeric entry.
    ''' </summary>
    Public Const EM_SETINPUTMODE As Integer = 222
    Public Const EIM_SPELL As Integer = 0
    Public Const EIM_AMBIG As Integer = 1
    Public Const EIM_NUMBERS As Integer = 2
    Declare Function GetFocus Lib "coredll.dll" () As IntPtr
    Declare Function SendMessage Lib "coredll.dll" (ByVal hWnd As IntPtr, ByVal Message As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu
        Label2.Text = "Info: If the number is from the same country as yours, then enter the national format (078000000, not +4178000000). Else use the international format"


    End Sub

    ''' <summary>
    ''' With True it restores the default hint and enables OK. With False it disables OK and shows a
    ''' red warning naming wrongnumber, so CheckIfNumberIsUsed must have set that value first.
    ''' </summary>
    Private Function allok(ByVal a As Boolean)


        If a = True Then

            Label2.ForeColor = Color.Black
            Label2.Text = "Info: If the number is from the same country as yours, then enter the national format (078000000, not +4178000000). Else use the international format"
            MenuItem1.Enabled = True
        Else
            MenuItem1.Enabled = False
            Label2.ForeColor = Color.Red
            Label2.Text = "Info: The number '" & wrongnumber & "' has already been stored in another group!"
        End If


    End Function
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' The shared flag is reset on every click, so a True from an earlier attempt cannot linger
        ' when the group row is hidden.
        group = False

        If TextBox2.Visible = True Then
            group = True

            If TextBox2.Text = "" Then
                MessageBox.Show("You have entered multiple numbers. Please enter a group name!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

        End If

        ' ns.dll separates its fields with '#', so neither the numbers nor the group name may hold one.
        If InStr(TextBox1.Text, "#") > 0 Or (group And InStr(TextBox2.Text, "#") > 0) Then
            MessageBox.Show("The character '#' is not allowed!", "", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Spaces are stripped only after validation passes, so "078 000 000" is returned as
        ' "078000000". Assigning Text raises TextChanged once more before the form closes.
        TextBox1.Text = Replace(TextBox1.Text, " ", "")
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' GetFocus returns the handle of the control with focus. Use it to get the HWND of the edit control within the
        ' rich edit control. 
        Dim hEdit As IntPtr
        ' Run from GotFocus, so the focused window is this field's native edit control.
        hEdit = GetFocus()

        ' Set the input mode
        SendMessage(hEdit, EM_SETINPUTMODE, 0, EIM_NUMBERS)
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        MenuItem1.Enabled = True
        ' Reset first so a warning shows only while some entry still matches. If several match,
        ' the label names the last one checked. A group name in use is checked again at the end.
        allok(True)

        Try
            If TextBox1.Text <> "" Then

                Dim numbers() As String = Split(TextBox1.Text, ";")
                Dim i As Integer
                For i = 0 To numbers.Length - 1

                    ' A hit also stores that entry in wrongnumber, which allok(False) shows in the
                    ' label.
                    If CheckIfNumberIsUsed(numbers(i), Preselection.getpreselection) = True Then
                        allok(False)
                    End If

                Next
            Else
                ' An empty field leaves nothing to save, so OK stays off.
                MenuItem1.Enabled = False
            End If
        Catch ex As Exception

        End Try


        ' The group field appears only when there are at least two non-empty numbers, so a single
        ' number with a trailing ';' (as the contact browser writes it) needs no group.
        If TextBox1.Text.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries).Length > 1 Then
            Showgroup(True)
        Else

            Showgroup(False)

        End If

        ' This repeats the group-name check, because the allok call above has just re-enabled OK
        ' and reset the label.
        If TextBox2.Visible And gruppen.Contains(TextBox2.Text) Then
            MenuItem1.Enabled = False
            gruppennichtok()
        End If

    End Sub
    ''' <summary>
    ''' Showing the group row moves the number box and its label from 19 to 35, making room for
    ''' Label3 and TextBox2 above them.
    ''' </summary>
    Private Sub Showgroup(ByVal a As Boolean)

        If a = True Then
            TextBox1.Top = 35
            Label1.Top = 35
            Label3.Visible = True
            TextBox2.Visible = True
        Else
            TextBox1.Top = 19
            Label1.Top = 19
            Label3.Visible = False
            TextBox2.Visible = False
        End If

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim a As New frm_browse
        a.PictureBox1.Image = PictureBox1.Image

        ' Hands the browse form the current non-empty entries; "0781;0792;" gives two items, and
        ' the trailing empty piece is skipped.
        allenummerntoedit.Clear()

        Dim numbers() As String = Split(TextBox1.Text, ";")
        Dim i As Integer
        For i = 0 To numbers.Length - 1

            If numbers(i) <> "" Then
                allenummerntoedit.Add(numbers(i))
            End If

        Next

        If a.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An empty result keeps the old text. Otherwise each entry gets a trailing ';', so
            ' {"0781","0792"} becomes "0781;0792;", and the assignment reruns the checks in
            ' TextChanged.
            If allenummern.Count > 0 Then

                TextBox1.Text = ""

                For i = 0 To allenummern.Count - 1
                    TextBox1.Text += allenummern(i) & ";"
                Next

            End If
        End If
        a.Dispose()

    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Closes without setting DialogResult, unlike MenuItem2.
        Me.Close()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        MessageBox.Show("If you enter multiple numbers (seperated with ';'), then you have to enter a Group name!", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub
    ''' <summary>
    ''' Returns True when Number, or an equivalent form of it, is already in allnumbers.
    ''' </summary>
    Private Function CheckIfNumberIsUsed(ByVal Number As String, ByVal Vorwahl As String)
        Dim countrycode0 As String
        Dim countrycode1 As String
        ' Builds both spellings of the country code. "0041" gives "0041" and "+41", and "+41"
        ' gives "0041" and "+41". The else branch drops whatever the first character is.
        If Vorwahl.StartsWith("00") Then
            countrycode0 = Vorwahl
            countrycode1 = "+" + Mid(Vorwahl, 3, Vorwahl.Length - 2)
        Else
            countrycode1 = Vorwahl
            countrycode0 = "00" + Mid(Vorwahl, 2, Vorwahl.Length - 1)
        End If

        ' An exact match is tested first, whatever form Number is in.
        If allnumbers.Contains(Number) = True Then
            wrongnumber = Number
            Return True
        End If

        ' A national number swaps its leading 0 for each code: "078000000" is looked up as
        ' "004178000000" and as "+4178000000".
        If Number.StartsWith("0") And Not Number.StartsWith("00") Then
            If allnumbers.Contains(countrycode0 + Mid(Number, 2, Number.Length - 1)) = True Then
                wrongnumber = Number
                Return True
            End If
            If allnumbers.Contains(countrycode1 + Mid(Number, 2, Number.Length - 1)) = True Then
                wrongnumber = Number
                Return True
            End If
            Return False
        End If
        ' A number in "00" form is looked up in national and "+" form: "004178000000" becomes
        ' "078000000" and "+4178000000". The "+" branch below mirrors this.
        If Number.StartsWith(countrycode0) Then
            If allnumbers.Contains(Replace(Number, countrycode0, "0")) = True Then
                wrongnumber = Number
                Return True
            End If
            If allnumbers.Contains(Replace(Number, countrycode0, countrycode1)) = True Then
                wrongnumber = Number
                Return True
            End If
            Return False
        End If
        If Number.StartsWith(countrycode1) Then
            If allnumbers.Contains(Replace(Number, countrycode1, "0")) = True Then
                wrongnumber = Number
                Return True
            End If
            If allnumbers.Contains(Replace(Number, countrycode1, countrycode0)) = True Then
                wrongnumber = Number
                Return True
            End If
            Return False
        End If
        ' Numbers that are in none of the three forms, such as ones with another country code,
        ' match only exactly.
        Return False
    End Function

    ''' <summary>
    ''' Any edit first checks the numbers again, which restores the default hint unless one is in
    ''' use. A name already in gruppen then disables Save and replaces the hint with a warning.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        TextBox1_TextChanged(sender, e)
        If gruppen.Contains(TextBox2.Text) = True Then
            MenuItem1.Enabled = False
            gruppennichtok()
        End If
    End Sub

    ''' <summary>
    ''' Only changes the label; both callers disable MenuItem1 themselves before calling it.
    ''' </summary>
    Private Function gruppennichtok()
        Label2.ForeColor = Color.Red
        Label2.Text = "Info: The group '" & TextBox2.Text & "' already exists!"
    End Function

End Class
