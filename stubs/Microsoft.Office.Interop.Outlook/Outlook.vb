' Stand-in for Microsoft.Office.Interop.Outlook (not the real library): Application.GetNamespace("MAPI") and
' GetDefaultFolder, CreateItem(olMailItem) giving a MailItem with Subject, Body (or HTMLBody), Recipients.Add, Attachments.Add, Save
' and Send. Send hands the mail to System.Net.Mail.SmtpClient, which takes its settings from the program's config
' (system.net/mailSettings); where no SMTP host is set there, the message is written as an .eml file into
' <program folder>\Outbox. The sender is the config's "from" address, else <user>@<machine>.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlDefaultFolders
        olFolderOutbox = 4
    End Enum

    Public Class Application

        Public Function GetNamespace(Type As String) As [NameSpace]
            Return New [NameSpace](Type)
        End Function

        Public Function CreateItem(ItemType As OlItemType) As Object
            Return New MailItem()
        End Function

    End Class

    Public Class [NameSpace]

        Public ReadOnly Property Type As String

        Friend Sub New(type As String)
            Me.Type = type
        End Sub

        Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder
            Return New MAPIFolder(FolderType.ToString())
        End Function

    End Class

    Public Class MAPIFolder

        Public ReadOnly Property Name As String

        Friend Sub New(name As String)
            Me.Name = name
        End Sub

    End Class

    Public Class MailItem

        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property HTMLBody As String = ""
        Public ReadOnly Property Recipients As New Recipients
        Public ReadOnly Property Attachments As New Attachments
        Public ReadOnly Property Saved As Boolean

        Public Sub Save()
            _Saved = True
        End Sub

        Public Sub Send()
            Using message As New MailMessage()
                If message.From Is Nothing Then message.From = New MailAddress(Environment.UserName & "@" & Environment.MachineName)
                message.Subject = Subject
                message.IsBodyHtml = HTMLBody <> ""
                message.Body = If(message.IsBodyHtml, HTMLBody, Body)
                For Each recipient In Recipients.Items
                    message.To.Add(recipient.Address)
                Next
                For Each path In Attachments.Items
                    message.Attachments.Add(New Attachment(path))
                Next
                Using client As New SmtpClient()
                    If client.DeliveryMethod = SmtpDeliveryMethod.Network AndAlso String.IsNullOrEmpty(client.Host) Then
                        client.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                        client.PickupDirectoryLocation = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outbox")
                    End If
                    If client.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory Then
                        Directory.CreateDirectory(client.PickupDirectoryLocation)
                    End If
                    client.Send(message)
                End Using
                ' Mono's MailMessage.Dispose leaves the attachments' files open, so the next export to the same file fails.
                message.Attachments.Dispose()
            End Using
        End Sub

    End Class

    Public Class Recipients

        Friend ReadOnly Items As New List(Of Recipient)

        Public Function Add(Name As String) As Recipient
            Dim recipient As New Recipient(Name.Trim())
            Items.Add(recipient)
            Return recipient
        End Function

    End Class

    Public Class Recipient

        Public ReadOnly Property Address As String

        Friend Sub New(address As String)
            Me.Address = address
        End Sub

    End Class

    ' Outlook's Type, Position and DisplayName only place the attachment in a rich-text body; a file attachment keeps the
    ' file's own name.
    Public Class Attachments

        Friend ReadOnly Items As New List(Of String)

        Public Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing,
                            Optional DisplayName As Object = Nothing) As Object
            Items.Add(CStr(Source))
            Return Source
        End Function

    End Class

End Namespace
