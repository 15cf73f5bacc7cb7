' Stand-in for Outlook's interop types MailItem, Attachments and Attachment (Microsoft.Office.Interop.Outlook):
' a mail is an .eml file of the store, read and written with MimeKit.
Imports System.Windows.Forms

Namespace Microsoft.Office.Interop.Outlook

    Public Class MailItem
        Private ReadOnly file As String
        Friend ReadOnly Message As MimeMessage

        Friend Sub New(file As String)
            Me.file = file
            Message = MimeMessage.Load(file)
        End Sub

        Public ReadOnly Property EntryID As String
            Get
                Return Store.IDFromPath(file)
            End Get
        End Property

        Public ReadOnly Property SenderName As String
            Get
                Dim sender As MailboxAddress = Message.From.Mailboxes.FirstOrDefault()
                If sender Is Nothing Then Return String.Empty
                Return If(String.IsNullOrEmpty(sender.Name), sender.Address, sender.Name)
            End Get
        End Property

        Public ReadOnly Property Attachments As Attachments
            Get
                Return New Attachments(Me)
            End Get
        End Property

        ''' <summary>
        ''' Gives only plain or HTML here, never rich text, unlike Outlook, which reports
        ''' olFormatRichText for RTF mails.
        ''' </summary>
        Public ReadOnly Property BodyFormat As OlBodyFormat
            Get
                Return If(Message.HtmlBody Is Nothing, OlBodyFormat.olFormatPlain, OlBodyFormat.olFormatHTML)
            End Get
        End Property

        Public Property HTMLBody As String
            Get
                Return If(Message.HtmlBody, String.Empty)
            End Get
            Set(value As String)
                SetText("html", value)
            End Set
        End Property

        Public Property Body As String
            Get
                Return If(Message.TextBody, String.Empty)
            End Get
            Set(value As String)
                SetText("plain", value)
            End Set
        End Property

        ' Replaces the text of the mail's text/plain or text/html body part; the attachments stay in place.
        Private Sub SetText(subtype As String, value As String)
            Dim part As TextPart = Message.BodyParts.OfType(Of TextPart)().FirstOrDefault(
                Function(p) Not p.IsAttachment AndAlso p.ContentType.IsMimeType("text", subtype))
            If part IsNot Nothing Then
                part.Text = value
                part.ContentTransferEncoding = ContentEncoding.QuotedPrintable
            Else
                Dim builder As New BodyBuilder
                If subtype = "html" Then builder.HtmlBody = value Else builder.TextBody = value
                For Each entity As MimeEntity In Message.Attachments.ToList()
                    builder.Attachments.Add(entity)
                Next
                Message.Body = builder.ToMessageBody()
            End If
        End Sub

        Public Sub Save()
            Message.WriteTo(file)
        End Sub

        ''' <summary>
        ''' Opens a read-only text window with sender, subject and body, where Outlook opens the
        ''' mail in its own inspector window.
        ''' </summary>
        Public Sub Display()
            Dim text As String = "Von: " & SenderName & vbLf & "Betreff: " & Message.Subject & vbLf & vbLf & If(Message.TextBody, Message.HtmlBody)
            Dim form As New Form With {.Text = Message.Subject, .Width = 640, .Height = 480}
            form.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .TabStop = False, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill,
                              .Text = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbCrLf)})
            form.Show()
        End Sub
    End Class

    Public Class Attachments
        Private ReadOnly mail As MailItem
        Private ReadOnly entities As List(Of MimeEntity)

        Friend Sub New(mail As MailItem)
            Me.mail = mail
            ' The list is taken once, so after Delete this collection's Count and items still
            ' include the removed part, unlike Outlook, whose Attachments shrink at once.
            entities = mail.Message.Attachments.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return entities.Count
            End Get
        End Property

        ' 1-based, as in Outlook
        Default Public ReadOnly Property Item(index As Integer) As Attachment
            Get
                Return New Attachment(mail, entities(index - 1))
            End Get
        End Property

        Public Iterator Function GetEnumerator() As IEnumerator(Of Attachment)
            For Each entity As MimeEntity In entities
                Yield New Attachment(mail, entity)
            Next
        End Function
    End Class

    Public Class Attachment
        Private ReadOnly mail As MailItem
        Private ReadOnly entity As MimeEntity

        Friend Sub New(mail As MailItem, entity As MimeEntity)
            Me.mail = mail
            Me.entity = entity
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return If(If(entity.ContentDisposition?.FileName, entity.ContentType.Name), String.Empty)
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return FileName
            End Get
        End Property

        Public Sub SaveAsFile(Path As String)
            Using stream As FileStream = File.Create(Path)
                DirectCast(entity, MimePart).Content.DecodeTo(stream)
            End Using
        End Sub

        ' Takes the part out of the message tree; the next Save writes the mail without it.
        Public Sub Delete()
            Remove(mail.Message.Body)
        End Sub

        Private Function Remove(parent As MimeEntity) As Boolean
            Dim multipart As Multipart = TryCast(parent, Multipart)
            If multipart Is Nothing Then Return False
            If multipart.Remove(entity) Then Return True
            Return multipart.Any(Function(child) Remove(child))
        End Function
    End Class

End Namespace
