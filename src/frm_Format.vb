''' <summary>
''' Lets the user view and edit five text values kept in the tmp_ variables, which live outside this
''' form. On load the stored values are copied into the text boxes. From then on, each box's wired
''' TextChanged handler writes its text back on every change. There is no separate save step, so the
''' edits are in effect even if the form is closed at once.
''' </summary>
Public Class frm_Format
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Closing discards nothing, because every edit has already been copied back to its tmp_
    ''' variable.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private Sub präfix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub loc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub category_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub from_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frm_Format_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each assignment raises the matching wired handler below, which writes the same value
        ' straight back, so loading leaves the stored values unchanged.
        loc.Text = tmp_loc
        präfix.Text = tmp_präfix
        from.Text = tmp_from
        Message.Text = tmp_Message
        category.Text = tmp_category

    End Sub

    ''' <summary>
    ''' Runs on every keystroke, keeping tmp_präfix equal to the box's current text.
    ''' </summary>
    Private Sub präfix_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles präfix.TextChanged
        tmp_präfix = präfix.Text
    End Sub

    Private Sub loc_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loc.TextChanged
        tmp_loc = loc.Text

    End Sub

    Private Sub category_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles category.TextChanged
        tmp_category = category.Text
    End Sub

    Private Sub from_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles from.TextChanged
        tmp_from = from.Text
    End Sub

    Private Sub Message_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.TextChanged
        tmp_Message = Message.Text
    End Sub

End Class
