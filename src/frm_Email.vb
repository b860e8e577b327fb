' Loads the shared tmp_ settings into the form's controls. It fills the account list from a Pocket
' Outlook session, and writes the address, the selected account and the exchange checkbox back to
' those variables as the user changes them.
Imports Microsoft.WindowsMobile.PocketOutlook

Public Class frm_Email


    Private Sub frm_Email_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        ' Showing the form and pumping messages first lets the form and wait cursor paint before
        ' the session is opened.
        Me.Show()
        Application.DoEvents()


        poomapp = New Microsoft.WindowsMobile.PocketOutlook.OutlookSession()
        Dim tmp As Integer

        For tmp = 0 To poomapp.EmailAccounts.Count - 1
            ComboBox1.Items.Add(poomapp.EmailAccounts(tmp).Name)
        Next
        ' Only account names are kept, so the session is released once the list is filled.
        poomapp.Dispose()

        Try
            ComboBox1.Text = tmp_emailaccount
        Catch ex As Exception
            MsgBox("Account " & tmp_emailaccount & " is not available")
            ' The guard skips the fallback when the device has no accounts.
            If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        End Try

        CheckBox1.Checked = tmp_sendmail
        CheckBox1.Enabled = True
        email.Text = tmp_email
        exchange.Checked = tmp_exchange
        Cursor.Current = Cursors.Default
        email.Focus()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

    Private poomapp As OutlookSession
    Private Sub email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles email.TextChanged
        tmp_email = email.Text
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Setting SelectedIndex to 0 in the load fallback also fires this handler, so the first
        ' account is stored too.
        tmp_emailaccount = ComboBox1.SelectedItem
    End Sub

    Private Sub exchange_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles exchange.CheckStateChanged
        tmp_exchange = exchange.Checked
    End Sub

End Class
