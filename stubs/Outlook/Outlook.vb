' Stand-in for Microsoft Outlook (Microsoft.Office.Interop.Outlook), a host program that can't be
' had here. Plain: MailItem.Send writes the mail with its attachments as an .eml file into the
' outbox folder that the OutlookOutbox app setting names (relative to the program's folder;
' data\Outbox when unset).
Imports System.Configuration
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Namespace Global.Microsoft.Office.Interop.Outlook
    ''' <summary>
    ''' Application hands out MailItem objects whose properties are plain values until Send builds a
    ''' MailMessage from them.
    ''' </summary>
    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Interface _Application
        Function CreateItem(ItemType As OlItemType) As Object
    End Interface

    Public Class Application
        Implements _Application

        ''' <summary>
        ''' ItemType is ignored and a MailItem is always returned.
        ''' </summary>
        Public Function CreateItem(ItemType As OlItemType) As Object Implements _Application.CreateItem
            Return New MailItem
        End Function
    End Class

    Public Interface _MailItem
        Property Subject As String
        Property Body As String
        Property HTMLBody As String
        Property SentOnBehalfOfName As String
        Property [To] As String
        Property BCC As String
        ReadOnly Property Attachments As Attachments
        Sub Send()
    End Interface

    Public Class Attachment
        Public Property PathName As String
        Public Property DisplayName As String
    End Class

    Public Class Attachments
        Inherits List(Of Attachment)

        ''' <summary>
        ''' Type and Position are ignored, and DisplayName is stored but not used when the mail is
        ''' built.
        ''' </summary>
        Public Overloads Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing, Optional DisplayName As Object = Nothing) As Attachment
            Dim a As New Attachment With {.PathName = CStr(Source), .DisplayName = If(DisplayName, "").ToString()}
            MyBase.Add(a)
            Return a
        End Function
    End Class

    Public Class MailItem
        Implements _MailItem

        Public Property Subject As String = "" Implements _MailItem.Subject
        Public Property Body As String = "" Implements _MailItem.Body
        Public Property HTMLBody As String = "" Implements _MailItem.HTMLBody
        Public Property SentOnBehalfOfName As String = "" Implements _MailItem.SentOnBehalfOfName
        Public Property [To] As String = "" Implements _MailItem.To
        Public Property BCC As String = "" Implements _MailItem.BCC
        Public ReadOnly Property Attachments As New Attachments Implements _MailItem.Attachments

        ' "Name<address>" or a plain address.
        Private Shared Function Address(text As String) As MailAddress
            Dim m As Match = Regex.Match(text, "^(.*)<([^>]+)>\s*$")
            Return If(m.Success, New MailAddress(m.Groups(2).Value.Trim(), m.Groups(1).Value.Trim()), New MailAddress(text.Trim()))
        End Function

        Public Sub Send() Implements _MailItem.Send
            Dim folder As String = If(ConfigurationManager.AppSettings("OutlookOutbox"), "data/Outbox").Replace("\", "/")
            If Not IO.Path.IsPathRooted(folder) Then folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder)
            IO.Directory.CreateDirectory(folder)
            Using message As New MailMessage With {.From = Address(SentOnBehalfOfName), .Subject = Subject}
                For Each recipient As String In [To].Split(";"c).Where(Function(r) r.Trim() <> "")
                    message.To.Add(recipient.Trim())
                Next
                If BCC <> "" Then message.Bcc.Add(BCC)
                message.IsBodyHtml = HTMLBody <> ""
                message.Body = If(HTMLBody <> "", HTMLBody, Body)
                For Each a As Attachment In Attachments
                    message.Attachments.Add(New System.Net.Mail.Attachment(a.PathName))
                Next
                Using client As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = folder}
                    client.Send(message)
                End Using
            End Using
        End Sub
    End Class
End Namespace
