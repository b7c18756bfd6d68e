' A plain stand-in for the mail program (Outlook), which can't run here: CreateObject("Outlook.Application")
' makes this class, found beside the program. See README.

<System.Runtime.InteropServices.ProgId("Outlook.Application")> _
Public Class Application

    ''' <summary>
    ''' Gives a new mail item; SendMail asks only for item type 0, a mail item.
    ''' </summary>
    Public Function CreateItem(ByVal ItemType As Integer) As MailItem
        Return New MailItem
    End Function

End Class
