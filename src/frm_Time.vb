' Edits sixteen checkboxes and four hour/minute pairs and keeps them as lines of text in a file
' beside the running assembly. The constructor reads that file in a fixed line order, and on any
' failure it has save rewrite the file from whatever the controls hold. Every text box is guarded
' by three handlers. TextChanged clamps hour boxes to 0–24 and minute boxes to 0–59, LostFocus
' pads to two digits, and GotFocus asks for numeric input and moves the caret to the end.
' MenuItem1 saves and closes, MenuItem2 closes without saving, and CheckBox1 and CheckBox16 clear
' each other when checked.
Imports Microsoft.WindowsCE.Forms
Imports System.IO

Partial Public Class frm_Time : Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Message number that every GotFocus handler sends to the focused edit control, with EIM_SPELL
    ''' as wParam and EIM_NUMBERS as lParam.
    ''' </summary>
    Public Const EM_SETINPUTMODE As Integer = 222
    Public Const EIM_SPELL As Integer = 0
    Public Const EIM_AMBIG As Integer = 1
    Public Const EIM_NUMBERS As Integer = 2

    ''' <summary>
    ''' Returns the handle of the window that has keyboard focus; called inside a GotFocus handler,
    ''' so it is the text box that has just received focus.
    ''' </summary>
    Public Declare Function GetFocus Lib "coredll.dll" Alias "GetFocus" () As IntPtr
    ''' <summary>
    ''' The Integer result is ignored by every caller here.
    ''' </summary>
    Public Declare Function SendMessage Lib "coredll.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Message As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Declared before the Try so the Catch can close the reader if it was opened before the
        ' failure.
        Dim MyReader As StreamReader = Nothing
        Try

            Dim vtime, vtime1, vtime2, vtime3 As String
            ' Plain text despite its extension: sixteen Boolean lines followed by four time lines,
            ' in exactly the order save writes them.
            MyReader = New StreamReader(AppPath() & "\dt.dll")

            ' The order is CheckBox1, CheckBox16, CheckBox2–8, then CheckBox15 down to CheckBox9.
            ' CBool parses the "True"/"False" text that save writes. Because CheckBox16 is set
            ' after CheckBox1, a file with both True ends with only CheckBox16 checked, through
            ' the CheckStateChanged handlers.
            CheckBox1.Checked = CBool(MyReader.ReadLine)
            CheckBox16.Checked = CBool(MyReader.ReadLine)
            CheckBox2.Checked = CBool(MyReader.ReadLine)
            CheckBox3.Checked = CBool(MyReader.ReadLine)
            CheckBox4.Checked = CBool(MyReader.ReadLine)
            CheckBox5.Checked = CBool(MyReader.ReadLine)
            CheckBox6.Checked = CBool(MyReader.ReadLine)
            CheckBox7.Checked = CBool(MyReader.ReadLine)
            CheckBox8.Checked = CBool(MyReader.ReadLine)
            CheckBox15.Checked = CBool(MyReader.ReadLine)
            CheckBox14.Checked = CBool(MyReader.ReadLine)
            CheckBox13.Checked = CBool(MyReader.ReadLine)
            CheckBox12.Checked = CBool(MyReader.ReadLine)
            CheckBox11.Checked = CBool(MyReader.ReadLine)
            CheckBox10.Checked = CBool(MyReader.ReadLine)
            CheckBox9.Checked = CBool(MyReader.ReadLine)


            ' Each time line holds four characters, hours then minutes, for example "0730".
            vtime = MyReader.ReadLine()
            vtime1 = MyReader.ReadLine()
            vtime2 = MyReader.ReadLine()
            vtime3 = MyReader.ReadLine()

            ' Mid takes characters 1–2 for hours and 3–4 for minutes, so "0730" gives "07" and
            ' "30". Each assignment raises TextChanged, so a stored "3075" loads as "24" and "59".
            ' Note the pairing: TextBox8 with TextBox7, and TextBox6 with TextBox5.
            TextBox1.Text = Mid(vtime, 1, 2)
            TextBox2.Text = Mid(vtime, 3, 2)
            TextBox3.Text = Mid(vtime1, 1, 2)
            TextBox4.Text = Mid(vtime1, 3, 2)
            TextBox8.Text = Mid(vtime2, 1, 2)
            TextBox7.Text = Mid(vtime2, 3, 2)
            TextBox6.Text = Mid(vtime3, 1, 2)
            TextBox5.Text = Mid(vtime3, 3, 2)


            ' Reached only when every line was read; the Catch closes the reader on the failure
            ' path.
            MyReader.Close()

        Catch ex As Exception
            ' A missing file, an unparsable line or too few lines all end here. The file is closed,
            ' and save() then writes whatever the controls hold: values read before the failure,
            ' and designer defaults for the rest.
            If MyReader IsNot Nothing Then MyReader.Close()
            ' Recreates or overwrites the file, so the next construction finds a readable file
            ' with all twenty lines.
            save()
        End Try

        ' Raises these controls to the top of the z-order so they are drawn above any sibling that
        ' overlaps them.
        TextBox1.BringToFront()
        TextBox2.BringToFront()
        TextBox3.BringToFront()
        TextBox4.BringToFront()

        TextBox5.BringToFront()
        TextBox6.BringToFront()
        TextBox7.BringToFront()
        TextBox8.BringToFront()

        CheckBox16.BringToFront()
        CheckBox1.Focus()

    End Sub

    ''' <summary>
    ''' Returns the folder of the running assembly, taken from its Location. The settings file is
    ''' kept there.
    ''' </summary>
    Public Function AppPath() As String
        Dim assem As System.Reflection.Assembly
        assem = System.Reflection.Assembly.GetExecutingAssembly()
        Return Path.GetDirectoryName(assem.Location)
    End Function


    ''' <summary>
    ''' Writes the twenty lines in the same order the constructor reads them. The StreamWriter
    ''' replaces any existing file. No exception is caught here, so a write failure reaches the
    ''' caller: the constructor's Catch or MenuItem1_Click.
    ''' </summary>
    Private Sub save()

        Dim MyWriter As New StreamWriter(AppPath() & "\dt.dll")
        ' WriteLine(Boolean) writes "True" or "False", which CBool reads back.
        MyWriter.WriteLine(CheckBox1.Checked)
        MyWriter.WriteLine(CheckBox16.Checked)
        MyWriter.WriteLine(CheckBox2.Checked)
        MyWriter.WriteLine(CheckBox3.Checked)
        MyWriter.WriteLine(CheckBox4.Checked)
        MyWriter.WriteLine(CheckBox5.Checked)
        MyWriter.WriteLine(CheckBox6.Checked)
        MyWriter.WriteLine(CheckBox7.Checked)
        MyWriter.WriteLine(CheckBox8.Checked)
        MyWriter.WriteLine(CheckBox15.Checked)
        MyWriter.WriteLine(CheckBox14.Checked)
        MyWriter.WriteLine(CheckBox13.Checked)
        MyWriter.WriteLine(CheckBox12.Checked)
        MyWriter.WriteLine(CheckBox11.Checked)
        MyWriter.WriteLine(CheckBox10.Checked)
        MyWriter.WriteLine(CheckBox9.Checked)
        ' The constructor reads these back by position, so each box is padded to two digits here
        ' too: LostFocus pads them, but not the box that still has the focus.
        MyWriter.WriteLine(TextBox1.Text.PadLeft(2, "0"c) + TextBox2.Text.PadLeft(2, "0"c))
        ' For example, TextBox3 "9" and TextBox4 "5" are written as "0905", so characters 1–2 and
        ' 3–4 line up with the constructor's Mid calls.
        MyWriter.WriteLine(TextBox3.Text.PadLeft(2, "0"c) + TextBox4.Text.PadLeft(2, "0"c))
        MyWriter.WriteLine(TextBox8.Text.PadLeft(2, "0"c) + TextBox7.Text.PadLeft(2, "0"c))
        MyWriter.WriteLine(TextBox6.Text.PadLeft(2, "0"c) + TextBox5.Text.PadLeft(2, "0"c))

        ' Close flushes the buffered text; until then the file may be incomplete.
        MyWriter.Close()

    End Sub

    ''' <summary>
    ''' Saves before closing so the file holds the current control values; save's own padding covers
    ''' the box that still has focus.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        save()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hour box guard. Convert.ToInt32 parses the text: above 24 it is replaced with "24", and
    ''' below 0 with "00". Replacing the text raises this handler again, which then sees an in-range
    ''' value and changes nothing. Text that does not parse, such as "a" or a lone "-", shows the
    ''' message, resets to "00" and puts the caret at the end. An empty box also fails to parse, but
    ''' the Catch leaves it alone so the user can clear the box. Example: typing "3" then "7" gives
    ''' "37", which becomes "24".
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox1.Text)
            If Result > 24 Then
                TextBox1.Text = "24"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox1.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox1.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox1.Text = "00"
                TextBox1.SelectionStart = TextBox1.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same hour guard as TextBox1 (0–24), for the hour box paired with TextBox4.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox3.Text)
            If Result > 24 Then
                TextBox3.Text = "24"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox3.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox3.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox3.Text = "00"
                TextBox3.SelectionStart = TextBox3.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Minute guard, the same as the hour guard but with an upper bound of 59. For example, "75"
    ''' becomes "59" and "-3" becomes "00".
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox2.Text)
            If Result > 59 Then
                TextBox2.Text = "59"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox2.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox2.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox2.Text = "00"
                TextBox2.SelectionStart = TextBox2.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Minute guard (0–59) for the box paired with TextBox3.
    ''' </summary>
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox4.Text)
            If Result > 59 Then
                TextBox4.Text = "59"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox4.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox4.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox4.Text = "00"
                TextBox4.SelectionStart = TextBox4.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hour guard (0–24) for the box paired with TextBox7.
    ''' </summary>
    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox8.Text)
            If Result > 24 Then
                TextBox8.Text = "24"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox8.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox8.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox8.Text = "00"
                TextBox8.SelectionStart = TextBox8.Text.Length
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Hour guard (0–24) for the box paired with TextBox5.
    ''' </summary>
    Private Sub Textbox6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox6.Text)
            If Result > 24 Then
                TextBox6.Text = "24"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox6.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox6.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox6.Text = "00"
                TextBox6.SelectionStart = TextBox6.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Minute guard (0–59) for the box paired with TextBox8.
    ''' </summary>
    Private Sub Textbox7_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox7.Text)
            If Result > 59 Then
                TextBox7.Text = "59"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox7.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox7.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox7.Text = "00"
                TextBox7.SelectionStart = TextBox7.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Pads to two digits when focus leaves: "" becomes "00", "7" becomes "07", and two characters
    ''' stay as they are. The new text raises TextChanged, which parses "07" as 7 and leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        If TextBox1.Text.Length = 0 Then
            TextBox1.Text = "00"
        ElseIf TextBox1.Text.Length = 1 Then
            TextBox1.Text = "0" & TextBox1.Text
        End If
    End Sub

    ''' <summary>
    ''' Same two-digit padding for TextBox2.
    ''' </summary>
    Private Sub Textbox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        If TextBox2.Text.Length = 0 Then
            TextBox2.Text = "00"
        ElseIf TextBox2.Text.Length = 1 Then
            TextBox2.Text = "0" & TextBox2.Text
        End If
    End Sub
    Private Sub Textbox3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        If TextBox3.Text.Length = 0 Then
            TextBox3.Text = "00"
        ElseIf TextBox3.Text.Length = 1 Then
            TextBox3.Text = "0" & TextBox3.Text
        End If
    End Sub
    Private Sub Textbox4_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        If TextBox4.Text.Length = 0 Then
            TextBox4.Text = "00"
        ElseIf TextBox4.Text.Length = 1 Then
            TextBox4.Text = "0" & TextBox4.Text
        End If
    End Sub
    Private Sub TextBox5_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.LostFocus
        If TextBox5.Text.Length = 0 Then
            TextBox5.Text = "00"
        ElseIf TextBox5.Text.Length = 1 Then
            TextBox5.Text = "0" & TextBox5.Text
        End If
    End Sub
    Private Sub Textbox6_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.LostFocus
        If TextBox6.Text.Length = 0 Then
            TextBox6.Text = "00"
        ElseIf TextBox6.Text.Length = 1 Then
            TextBox6.Text = "0" & TextBox6.Text
        End If
    End Sub
    Private Sub Textbox7_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.LostFocus
        If TextBox7.Text.Length = 0 Then
            TextBox7.Text = "00"
        ElseIf TextBox7.Text.Length = 1 Then
            TextBox7.Text = "0" & TextBox7.Text
        End If
    End Sub
    Private Sub Textbox8_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.LostFocus
        If TextBox8.Text.Length = 0 Then
            TextBox8.Text = "00"
        ElseIf TextBox8.Text.Length = 1 Then
            TextBox8.Text = "0" & TextBox8.Text
        End If
    End Sub

    ''' <summary>
    ''' Minute guard (0–59) for the box paired with TextBox6.
    ''' </summary>
    Private Sub Textbox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        Try
            Dim Result As Integer
            Result = Convert.ToInt32(TextBox5.Text)
            If Result > 59 Then
                TextBox5.Text = "59"
                Exit Sub
            Else
                If Result < 0 Then
                    TextBox5.Text = "00"
                End If
            End If
        Catch ex As Exception
            If TextBox5.Text <> "" Then
                MsgBox("Only numbers are allowed!")
                TextBox5.Text = "00"
                TextBox5.SelectionStart = TextBox5.Text.Length
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Closes without writing the file, so edits made since the form opened are discarded and the
    ''' next construction reloads the last saved values.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' GetFocus returns this text box's handle, since the control has just received focus.
    ''' SendMessage then requests the EIM_NUMBERS input mode. Moving the caret to the end makes
    ''' typed digits append to the existing text rather than replace it.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox1.SelectionStart = TextBox1.Text.Length
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox2.SelectionStart = TextBox2.Text.Length
    End Sub
    Private Sub TextBox4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox4.SelectionStart = TextBox4.Text.Length
    End Sub
    Private Sub TextBox3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox3.SelectionStart = TextBox3.Text.Length
    End Sub
    Private Sub TextBox5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox5.SelectionStart = TextBox5.Text.Length
    End Sub
    Private Sub TextBox6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox6.SelectionStart = TextBox6.Text.Length
    End Sub
    Private Sub TextBox7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox7.SelectionStart = TextBox7.Text.Length
    End Sub
    Private Sub TextBox8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        Dim pControlHandle As IntPtr
        pControlHandle = GetFocus()

        SendMessage(pControlHandle, EM_SETINPUTMODE, EIM_SPELL, EIM_NUMBERS)

        TextBox8.SelectionStart = TextBox8.Text.Length
    End Sub

    ''' <summary>
    ''' All loading happens in the constructor; this handler does nothing.
    ''' </summary>
    Private Sub frm_Time_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' CheckBox1 and CheckBox16 exclude each other: checking one clears the other. Clearing raises
    ''' the other box's handler, which sees Checked False and does nothing, so the two never loop.
    ''' Both may be unchecked at once.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If CheckBox1.Checked = True Then
            CheckBox16.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of CheckBox1_CheckStateChanged: checking CheckBox16 clears CheckBox1.
    ''' </summary>
    Private Sub CheckBox16_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckStateChanged
        If CheckBox16.Checked = True Then
            CheckBox1.Checked = False
        End If
    End Sub
End Class
