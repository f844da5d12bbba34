' Stand-in for Microsoft.WindowsMobile.PocketOutlook, the handheld's mail client, which is not to be
' had here. The mail store is the folder Mail beside the running program, one sub-folder per
' account; Send puts the message, attachments included, into the account's folder as a .eml file.
Namespace Microsoft.WindowsMobile.PocketOutlook

    Public Class Recipient
        Public Name As String
        Public Address As String

        Public Sub New(ByVal name As String, ByVal address As String)
            Me.Name = name
            Me.Address = address
        End Sub
    End Class

    Public Class Attachment
        Public FileName As String

        Public Sub New(ByVal fileName As String)
            Me.FileName = fileName
        End Sub
    End Class

    Public Class EmailAccount
        Public Name As String
    End Class

    Public Class OutlookSession
        Implements IDisposable

        ' The session holds nothing here; on the handheld it holds the mail store open.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared ReadOnly Property MailStore() As String
            Get
                Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail")
            End Get
        End Property

        ' The accounts are the sub-folders of the mail store, by name.
        Public ReadOnly Property EmailAccounts() As List(Of EmailAccount)
            Get
                Dim accounts As New List(Of EmailAccount)
                If IO.Directory.Exists(MailStore) Then
                    Dim folders As String() = IO.Directory.GetDirectories(MailStore)
                    Array.Sort(folders)
                    For Each folder As String In folders
                        accounts.Add(New EmailAccount With {.Name = IO.Path.GetFileName(folder)})
                    Next
                End If
                Return accounts
            End Get
        End Property
    End Class

    Public Class EmailMessage
        Public Subject As String = ""
        Public BodyText As String = ""
        Public ReadOnly [To] As New List(Of Recipient)
        Public ReadOnly Attachments As New List(Of Attachment)

        ' Throws when the account does not exist or an address or attachment is refused.
        Public Sub Send(ByVal accountName As String)
            Dim folder As String = IO.Path.Combine(OutlookSession.MailStore, accountName)
            If accountName = "" OrElse Not IO.Directory.Exists(folder) Then
                Throw New ArgumentException("There is no e-mail account named '" & accountName & "'")
            End If
            Using mail As New Net.Mail.MailMessage(), client As New Net.Mail.SmtpClient()
                mail.From = New Net.Mail.MailAddress("memome@localhost", accountName)
                For Each r As Recipient In [To]
                    mail.To.Add(New Net.Mail.MailAddress(r.Address, r.Name))
                Next
                mail.Subject = Subject
                mail.SubjectEncoding = Text.Encoding.UTF8
                mail.Body = BodyText
                mail.BodyEncoding = Text.Encoding.UTF8
                For Each a As Attachment In Attachments
                    mail.Attachments.Add(New Net.Mail.Attachment(a.FileName))
                Next
                client.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory
                client.PickupDirectoryLocation = IO.Path.GetFullPath(folder)
                client.Send(mail)
            End Using
        End Sub
    End Class

End Namespace
