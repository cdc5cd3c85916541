' Stand-in for Outlook's mail item, read from an .eml or .msg file with MsgReader. What Outlook keeps
' in its store beside the message (read state, categories) is kept in a side file "<mail>.state".
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    Public Class MailItem
        ''' <summary>
        ''' Every mail starts read unless its state file says otherwise, while Outlook reports each
        ''' item's own read state.
        ''' </summary>
        Private m_unRead As Boolean
        Private m_categories As String = ""

        ''' <summary>Opens a mail file that belongs to no folder.</summary>
        Public Sub New(fileName As String)
            Me.New(fileName, Nothing)
        End Sub

        Friend Sub New(fileName As String, parentFolder As MAPIFolder)
            Me.FileName = Path.GetFullPath(fileName)
            Parent = parentFolder
            If Path.GetExtension(fileName).ToLowerInvariant() = ".msg" Then ReadMsg() Else ReadEml()
            m_categories = String.Join(", ", CategoryList)
            ReadState()
        End Sub

        ''' <summary>The mail file; the stand-in's own member.</summary>
        Public ReadOnly Property FileName As String
        Public ReadOnly Property Parent As MAPIFolder
        ''' <summary>
        ''' Always IPM.Note in this stub, even for .msg files, whereas Outlook reports the message
        ''' class each item carries.
        ''' </summary>
        Public ReadOnly Property MessageClass As String = "IPM.Note"
        ''' <summary>
        ''' Subject and the bodies are read-only here and come only from the mail file, whereas
        ''' Outlook lets code set them on an item.
        ''' </summary>
        Public ReadOnly Property Subject As String = ""
        Public ReadOnly Property Body As String = ""
        Public ReadOnly Property HTMLBody As String = ""
        Public ReadOnly Property SenderName As String = ""
        Public ReadOnly Property SenderEmailAddress As String = ""
        Public ReadOnly Property SentOnBehalfOfName As String = ""
        ''' <summary>The address of SentOnBehalfOfName; the stand-in's own member (Outlook keeps it as a MAPI property).</summary>
        Public ReadOnly Property SentOnBehalfOfEmailAddress As String = ""
        Public ReadOnly Property SentOn As Date
        Public ReadOnly Property ReceivedTime As Date
        Public ReadOnly Property Importance As OlImportance = OlImportance.olImportanceNormal
        ''' <summary>
        ''' Always olNormal, because neither reader takes a sensitivity from the file, whereas
        ''' Outlook gives the item's own sensitivity.
        ''' </summary>
        Public ReadOnly Property Sensitivity As OlSensitivity = OlSensitivity.olNormal
        Public ReadOnly Property ConversationTopic As String = ""
        Public ReadOnly Property ConversationID As String = ""
        Public ReadOnly Property Recipients As New Recipients()
        Public ReadOnly Property Attachments As New Attachments()
        Private ReadOnly Property CategoryList As New List(Of String)

        Public ReadOnly Property EntryID As String
            Get
                ' Outlook's EntryID is an opaque hex string. Here it is the folder's EntryID plus
                ' the file name, or the full path for a mail in no folder, so it changes whenever
                ' the file is moved.
                Return If(Parent Is Nothing, FileName, Parent.EntryID & "/" & Path.GetFileName(FileName))
            End Get
        End Property

        Public ReadOnly Property CreationTime As Date
            Get
                ' This is the file's creation time on disk, not the time the item was made in a
                ' store, which is what Outlook reports.
                Return File.GetCreationTime(FileName)
            End Get
        End Property

        ''' <summary>The display names of the To recipients, joined with "; ".</summary>
        Public ReadOnly Property [To] As String
            Get
                Return Recipients.NamesOf(OlMailRecipientType.olTo)
            End Get
        End Property

        Public ReadOnly Property CC As String
            Get
                Return Recipients.NamesOf(OlMailRecipientType.olCC)
            End Get
        End Property

        Public ReadOnly Property BCC As String
            Get
                Return Recipients.NamesOf(OlMailRecipientType.olBCC)
            End Get
        End Property

        Public Property UnRead As Boolean
            Get
                Return m_unRead
            End Get
            Set(value As Boolean)
                m_unRead = value
            End Set
        End Property

        ''' <summary>The categories, joined with ", ".</summary>
        Public Property Categories As String
            Get
                Return m_categories
            End Get
            Set(value As String)
                m_categories = If(value, "")
            End Set
        End Property

        ''' <summary>Keeps the read state and categories.</summary>
        Public Sub Save()
            ' Only the read state and categories are written, into the side file, and the mail
            ' file is never changed. Outlook's Save stores every change to the item.
            File.WriteAllLines(StateFile(FileName), {"UnRead=" & m_unRead.ToString(), "Categories=" & m_categories})
        End Sub

        ''' <summary>Moves the mail into another folder and answers the moved item.</summary>
        Public Function Move(destFldr As MAPIFolder) As MailItem
            Dim target = Path.Combine(destFldr.DirectoryPath, Path.GetFileName(FileName))
            If File.Exists(target) Then
                target = Path.Combine(destFldr.DirectoryPath, Path.GetFileNameWithoutExtension(FileName) & "-" & Guid.NewGuid().ToString("N").Substring(0, 8) & Path.GetExtension(FileName))
            End If
            File.Move(FileName, target)
            If File.Exists(StateFile(FileName)) Then File.Move(StateFile(FileName), StateFile(target))
            Return New MailItem(target, destFldr)
        End Function

        Private Shared Function StateFile(mailFile As String) As String
            Return mailFile & ".state"
        End Function

        Private Sub ReadState()
            Dim file = StateFile(FileName)
            If Not System.IO.File.Exists(file) Then Return
            For Each line In System.IO.File.ReadAllLines(file)
                Dim at = line.IndexOf("="c)
                If at < 0 Then Continue For
                Select Case line.Substring(0, at)
                    Case "UnRead" : m_unRead = Boolean.Parse(line.Substring(at + 1))
                    Case "Categories" : m_categories = line.Substring(at + 1)
                End Select
            Next
        End Sub

        Private Sub ReadEml()
            Dim message = MsgReader.Mime.Message.Load(New FileInfo(FileName))
            Dim headers = message.Headers
            _Subject = If(headers.Subject, "")
            If headers.From IsNot Nothing Then
                _SenderEmailAddress = If(headers.From.Address, "")
                _SenderName = If(String.IsNullOrEmpty(headers.From.DisplayName), _SenderEmailAddress, headers.From.DisplayName)
            End If
            _SentOnBehalfOfName = _SenderName
            _SentOnBehalfOfEmailAddress = _SenderEmailAddress
            If headers.Sender IsNot Nothing AndAlso Not String.IsNullOrEmpty(headers.Sender.Address) AndAlso headers.Sender.Address <> _SenderEmailAddress Then
                ' The Sender header names who sent the mail for the From address.
                _SenderEmailAddress = headers.Sender.Address
                _SenderName = If(String.IsNullOrEmpty(headers.Sender.DisplayName), headers.Sender.Address, headers.Sender.DisplayName)
            End If
            For Each address In headers.To
                Recipients.Add(address.DisplayName, address.Address, OlMailRecipientType.olTo)
            Next
            For Each address In headers.Cc
                Recipients.Add(address.DisplayName, address.Address, OlMailRecipientType.olCC)
            Next
            For Each address In headers.Bcc
                Recipients.Add(address.DisplayName, address.Address, OlMailRecipientType.olBCC)
            Next
            _SentOn = headers.DateSent.LocalDateTime
            _ReceivedTime = If(headers.Received.Count > 0 AndAlso headers.Received(0).Date.HasValue, headers.Received(0).Date.Value.LocalDateTime, _SentOn)
            Select Case headers.Importance
                Case Net.Mail.MailPriority.High : _Importance = OlImportance.olImportanceHigh
                Case Net.Mail.MailPriority.Low : _Importance = OlImportance.olImportanceLow
            End Select
            CategoryList.AddRange(headers.Keywords)
            If message.TextBody IsNot Nothing Then _Body = message.TextBody.GetBodyAsText()
            If message.HtmlBody IsNot Nothing Then _HTMLBody = message.HtmlBody.GetBodyAsText()
            For Each part In message.Attachments
                Attachments.Add(part.FileName, part.Body)
            Next
            _ConversationTopic = NormalizedSubject(_Subject)
            _ConversationID = TopicId(_ConversationTopic)
        End Sub

        Private Sub ReadMsg()
            Using message As New MsgReader.Outlook.Storage.Message(FileName)
                _Subject = If(message.Subject, "")
                If message.Sender IsNot Nothing Then
                    _SenderEmailAddress = If(message.Sender.Email, "")
                    _SenderName = If(String.IsNullOrEmpty(message.Sender.DisplayName), _SenderEmailAddress, message.Sender.DisplayName)
                End If
                _SentOnBehalfOfName = If(message.SenderRepresenting IsNot Nothing AndAlso Not String.IsNullOrEmpty(message.SenderRepresenting.DisplayName), message.SenderRepresenting.DisplayName, _SenderName)
                _SentOnBehalfOfEmailAddress = If(message.SenderRepresenting IsNot Nothing AndAlso Not String.IsNullOrEmpty(message.SenderRepresenting.Email), message.SenderRepresenting.Email, _SenderEmailAddress)
                For Each recipient In message.Recipients
                    Dim type = OlMailRecipientType.olTo
                    If recipient.Type.HasValue AndAlso recipient.Type.Value.ToString() = "Cc" Then type = OlMailRecipientType.olCC
                    If recipient.Type.HasValue AndAlso recipient.Type.Value.ToString() = "Bcc" Then type = OlMailRecipientType.olBCC
                    Recipients.Add(recipient.DisplayName, recipient.Email, type)
                Next
                _SentOn = If(message.SentOn.HasValue, message.SentOn.Value.LocalDateTime, Date.MinValue)
                _ReceivedTime = If(message.ReceivedOn.HasValue, message.ReceivedOn.Value.LocalDateTime, _SentOn)
                If message.Importance.HasValue Then _Importance = CType(CInt(message.Importance.Value), OlImportance)
                If message.Categories IsNot Nothing Then CategoryList.AddRange(message.Categories)
                _Body = If(message.BodyText, "")
                _HTMLBody = If(message.BodyHtml, "")
                For Each attachment In message.Attachments.OfType(Of MsgReader.Outlook.Storage.Attachment)()
                    Attachments.Add(attachment.FileName, attachment.Data)
                Next
                _ConversationTopic = If(String.IsNullOrEmpty(message.ConversationTopic), NormalizedSubject(_Subject), message.ConversationTopic)
                _ConversationID = If(String.IsNullOrEmpty(message.ConversationId), TopicId(_ConversationTopic), message.ConversationId)
            End Using
        End Sub

        ''' <summary>The subject without its RE:/FW: prefixes.</summary>
        Private Shared Function NormalizedSubject(subject As String) As String
            Return Text.RegularExpressions.Regex.Replace(subject, "^\s*((re|fw|fwd)\s*:\s*)+", "", Text.RegularExpressions.RegexOptions.IgnoreCase)
        End Function

        ''' <summary>A conversation id for mails that carry none: 32 hex digits from the topic.</summary>
        Private Shared Function TopicId(topic As String) As String
            Using md5 = Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(topic))).Replace("-", "")
            End Using
        End Function
    End Class

    Public Class Recipients
        Implements IEnumerable

        Private ReadOnly m_recipients As New List(Of Recipient)

        Friend Sub Add(name As String, address As String, type As OlMailRecipientType)
            address = If(address, "")
            m_recipients.Add(New Recipient(If(String.IsNullOrEmpty(name), address, name), address, type))
        End Sub

        Friend Function NamesOf(type As OlMailRecipientType) As String
            Return String.Join("; ", m_recipients.Where(Function(r) r.Type = type).Select(Function(r) r.Name))
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_recipients.Count
            End Get
        End Property

        ''' <summary>1-based.</summary>
        Default Public ReadOnly Property Item(index As Object) As Recipient
            Get
                ' Only a number works here: a recipient name, which Outlook also accepts as an
                ' index, fails in CInt.
                Return m_recipients(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_recipients.GetEnumerator()
        End Function
    End Class

    Public Class Recipient
        Friend Sub New(name As String, address As String, type As OlMailRecipientType)
            Me.Name = name
            Me.Address = address
            Me.Type = type
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Address As String
        Public ReadOnly Property Type As OlMailRecipientType
    End Class

    Public Class Attachments
        Implements IEnumerable

        Private ReadOnly m_attachments As New List(Of Attachment)

        Friend Sub Add(fileName As String, data As Byte())
            m_attachments.Add(New Attachment(If(fileName, "attachment"), If(data, New Byte() {})))
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_attachments.Count
            End Get
        End Property

        ''' <summary>1-based.</summary>
        Default Public ReadOnly Property Item(index As Object) As Attachment
            Get
                Return m_attachments(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_attachments.GetEnumerator()
        End Function
    End Class

    Public Class Attachment
        Private ReadOnly m_data As Byte()

        Friend Sub New(fileName As String, data As Byte())
            Me.FileName = fileName
            m_data = data
        End Sub

        Public ReadOnly Property FileName As String

        Public ReadOnly Property Size As Integer
            Get
                Return m_data.Length
            End Get
        End Property

        Public Sub SaveAsFile(path As String)
            File.WriteAllBytes(path, m_data)
        End Sub
    End Class

End Namespace
