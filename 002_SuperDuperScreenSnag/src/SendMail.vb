' Starts Outlook through late-bound COM automation, creates a mail item, sets the subject and
' body, and adds each given path as an attachment. It then shows the message without blocking, so
' the user can finish and send it. Any failure along the way shows the full exception text and
' returns False.
Imports System.Windows.Forms

Public Class SendMail

    Public Shared Function Send(ByVal Subject As String, ByVal Body As String, ByVal ParamArray Attachments() As String) As Boolean
        Try
            Dim objOutlook As Object = CreateObject("Outlook.Application")
            Dim objMessage As Object = objOutlook.CreateItem(0)

            objMessage.Subject = Subject
            objMessage.Body = Body
            objMessage.CC = ""

            Dim sAttachment As String
            For Each sAttachment In Attachments
                objMessage.Attachments.Add(sAttachment)
            Next

            objMessage.Display(False)
            objMessage = Nothing
            objOutlook = Nothing
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Email Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
End Class
