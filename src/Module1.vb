' Keeps shared state as Friend module fields, so every class in the assembly reads and writes the
' same lists, flags and strings without passing them around.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception
Imports OpenNETCF.IOExtensions

Module Module1

    Friend allenummern As New ArrayList
    Friend wrongnumber As String
    Friend group As Boolean = False
    Friend gruppen As New ArrayList

    Friend allnumbers As New ArrayList
    Friend allenummerntoedit As New ArrayList

    ''' <summary>
    ''' Fields without an initializer start as Nothing (strings) or False (Booleans).
    ''' </summary>
    Friend tmp_sms2calendar As Boolean
    Friend tmp_loc As String
    Friend tmp_präfix As String
    Friend tmp_from As String
    Friend tmp_Message As String
    Friend tmp_category As String
    Friend tmp_exchange As Boolean

    Friend tmp_sendmail As Boolean
    Friend tmp_email As String
    Friend tmp_emailaccount As String

End Module
