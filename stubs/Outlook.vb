' Stand-in for Microsoft Outlook (a mail program that cannot run here). CreateObject("Outlook.Application")
' finds _Application by its ProgId; Send writes the message with its attachments as an .eml file into
' the folder Mail beside the program instead of sending it.
Imports System.Net.Mail
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    <ProgId("Outlook.Application")>
    Public Class _Application
        Public Function CreateItem(ByVal ItemType As OlItemType) As _MailItem
            Return New _MailItem
        End Function
    End Class

    Public Class _MailItem
        Public Property [To] As String
        Public Property Subject As String
        Public Property Body As String
        Public ReadOnly Property Attachments As New Attachments

        Public Sub Send()
            Dim strFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail")
            IO.Directory.CreateDirectory(strFolder)
            Using msg As New MailMessage(Environment.UserName & "@localhost", [To])
                msg.Subject = Subject
                msg.SubjectEncoding = Text.Encoding.UTF8
                msg.Body = Body
                msg.BodyEncoding = Text.Encoding.UTF8
                For Each strFile As String In Attachments.Files
                    msg.Attachments.Add(New Attachment(strFile))
                Next
                Using smtp As New SmtpClient
                    smtp.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                    smtp.PickupDirectoryLocation = strFolder
                    smtp.Send(msg)
                End Using
            End Using
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly Files As New List(Of String)

        Public Sub Add(ByVal Source As Object)
            Files.Add(CStr(Source))
        End Sub
    End Class

End Namespace
