Imports System.IO

Public Class frm_Preselection

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Shows the preselection that the number checks read; the box stays empty when dwend.dll
    ''' can't be read.
    ''' </summary>
    Private Sub frm_Preselection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TextBox1.Text = Preselection.getpreselection
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the box's text as the only line of dwend.dll, the line getpreselection reads.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim schreiber As New StreamWriter(Preselection.AppPath() & "\dwend.dll")
        schreiber.WriteLine(TextBox1.Text)
        schreiber.Close()
        Me.Close()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

End Class
