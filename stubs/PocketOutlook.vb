' Stand-in for the phone's Pocket Outlook store (Microsoft.WindowsMobile.PocketOutlook), with only
' the members SMS2Mail calls. It reads a plain store folder named by the environment variable
' POCKETOUTLOOK_STORE: accounts.txt holds one email account name a line, contacts.txt one contact
' a line, tab-separated in the order LastName, FirstName, Categories, MobileTelephoneNumber,
' Email1Address, Email2Address, Email3Address. A file that is not there is an empty list.
Imports System.Collections.Generic
Imports System.IO

Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Class OutlookSession
        Implements IDisposable

        Public ReadOnly EmailAccounts As New List(Of EmailAccount)
        Public ReadOnly Contacts As New ContactFolder

        Public Sub New()
            For Each line As String In StoreLines("accounts.txt")
                EmailAccounts.Add(New EmailAccount With {.Name = line})
            Next
            For Each line As String In StoreLines("contacts.txt")
                ' Missing trailing fields are empty, as the phone gives them.
                Dim f() As String = (line & New String(ControlChars.Tab, 6)).Split(ControlChars.Tab)
                Contacts.Items.Add(New Contact With {.LastName = f(0), .FirstName = f(1), .Categories = f(2),
                    .MobileTelephoneNumber = f(3), .Email1Address = f(4), .Email2Address = f(5), .Email3Address = f(6)})
            Next
        End Sub

        Private Shared Function StoreLines(ByVal name As String) As String()
            Dim file As String = Path.Combine(If(Environment.GetEnvironmentVariable("POCKETOUTLOOK_STORE"), ""), name)
            If Not IO.File.Exists(file) Then Return New String() {}
            Return IO.File.ReadAllLines(file)
        End Function

        ''' <summary>The store's files are read whole when the session opens, so none is left open.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class EmailAccount
        Public Property Name As String
    End Class

    Public Class ContactFolder
        Public ReadOnly Items As New List(Of Contact)
    End Class

    Public Class Contact
        Public Property LastName As String
        Public Property FirstName As String
        Public Property Categories As String
        Public Property MobileTelephoneNumber As String
        Public Property Email1Address As String
        Public Property Email2Address As String
        Public Property Email3Address As String
    End Class

End Namespace
