' A plain stand-in for the mail program's draft message (Outlook), which can't run here. See README.

Public Class MailItem

    Public Subject As String
    Public Body As String
    Public CC As String
    Public ReadOnly Attachments As New Attachments

    ''' <summary>
    ''' Shows the draft as the mail program would, by writing it to standard output.
    ''' </summary>
    Public Sub Display(ByVal Modal As Boolean)
        Console.WriteLine("Subject: {0}", Subject)
        Console.WriteLine("CC: {0}", CC)
        Console.WriteLine("Body: {0}", Body)
        For Each sPath As String In Attachments.Paths
            Console.WriteLine("Attachment: {0}", sPath)
        Next
    End Sub

End Class

Public Class Attachments

    Friend ReadOnly Paths As New System.Collections.Generic.List(Of String)

    Public Sub Add(ByVal Source As String)
        Paths.Add(Source)
    End Sub

End Class
