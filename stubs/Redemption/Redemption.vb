' Stand-in for the Redemption library: an RDO session over the Outlook stand-in's mailbox, and its
' messages, read from the same mail files as the Outlook stand-in's items. A message imported from
' an .eml file is written to its .msg file by Save (MsgKit).
Imports System.Runtime.InteropServices
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Enum RedemptionSaveAsType
    olMSG = 3
    olRFC822 = 1024
End Enum

<ProgId("SSOutlook.SSRDOSession")>
Public Class RDOSession

    ''' <summary>The Outlook session this session works on.</summary>
    Public Property MAPIOBJECT As Object

    ''' <summary>The message of an Outlook mail item.</summary>
    Public Function GetRDOObjectFromOutlookObject(outlookObject As Object) As RDOMail
        Return New RDOMail(DirectCast(outlookObject, Outlook.MailItem))
    End Function

    ''' <summary>Opens a message file.</summary>
    Public Function GetMessageFromMsgFile(fileName As String, Optional createNew As Boolean = False) As RDOMail
        Return New RDOMail(New Outlook.MailItem(fileName), fileName)
    End Function

    ''' <summary>The folder with this EntryID (and StoreID) in the Outlook session of MAPIOBJECT.</summary>
    Public Function GetFolderFromID(entryIDFolder As String, Optional entryIDStore As Object = Nothing) As RDOFolder
        Return New RDOFolder(DirectCast(MAPIOBJECT, Outlook.NameSpace).GetFolderFromID(entryIDFolder, entryIDStore))
    End Function
End Class

''' <summary>An Outlook folder, as the target of RDOMail.Move.</summary>
Public Class RDOFolder
    Friend ReadOnly Folder As Outlook.MAPIFolder

    Friend Sub New(folder As Outlook.MAPIFolder)
        Me.Folder = folder
    End Sub
End Class

Public Class RDOMail
    Private m_item As Outlook.MailItem
    ''' <summary>The .msg file the message was opened from; Nothing for an Outlook item.</summary>
    Private ReadOnly m_msgFile As String
    ''' <summary>The .eml file imported since the last Save.</summary>
    Private m_importedFrom As String

    Friend Sub New(item As Outlook.MailItem, Optional msgFile As String = Nothing)
        m_item = item
        m_msgFile = msgFile
    End Sub

    Public ReadOnly Property Subject As String
        Get
            Return m_item.Subject
        End Get
    End Property

    Public ReadOnly Property Body As String
        Get
            Return m_item.Body
        End Get
    End Property

    Public ReadOnly Property HTMLBody As String
        Get
            Return m_item.HTMLBody
        End Get
    End Property

    Public ReadOnly Property SenderName As String
        Get
            Return m_item.SenderName
        End Get
    End Property

    Public ReadOnly Property SenderEmailAddress As String
        Get
            Return m_item.SenderEmailAddress
        End Get
    End Property

    Public ReadOnly Property SentOnBehalfOfName As String
        Get
            Return m_item.SentOnBehalfOfName
        End Get
    End Property

    Public ReadOnly Property SentOnBehalfOfEmailAddress As String
        Get
            Return m_item.SentOnBehalfOfEmailAddress
        End Get
    End Property

    ''' <summary>The display names of the To recipients, joined with "; ".</summary>
    Public ReadOnly Property [To] As String
        Get
            Return m_item.To
        End Get
    End Property

    Public ReadOnly Property CC As String
        Get
            Return m_item.CC
        End Get
    End Property

    Public ReadOnly Property Recipients As Outlook.Recipients
        Get
            Return m_item.Recipients
        End Get
    End Property

    Public ReadOnly Property ReceivedTime As Date
        Get
            Return m_item.ReceivedTime
        End Get
    End Property

    Public ReadOnly Property SentOn As Date
        Get
            Return m_item.SentOn
        End Get
    End Property

    Public ReadOnly Property ConversationTopic As String
        Get
            Return m_item.ConversationTopic
        End Get
    End Property

    Public ReadOnly Property ConversationID As String
        Get
            Return m_item.ConversationID
        End Get
    End Property

    ''' <summary>The Outlook folder the mail is in; Nothing for a mail opened from a file.</summary>
    Public ReadOnly Property Parent As Outlook.MAPIFolder
        Get
            Return m_item.Parent
        End Get
    End Property

    Public ReadOnly Property Attachments As RDOAttachments
        Get
            Return New RDOAttachments(m_item.Attachments)
        End Get
    End Property

    ''' <summary>The categories, joined with ", ".</summary>
    Public Property Categories As String
        Get
            Return m_item.Categories
        End Get
        Set(value As String)
            m_item.Categories = value
        End Set
    End Property

    Public Property UnRead As Boolean
        Get
            Return m_item.UnRead
        End Get
        Set(value As Boolean)
            m_item.UnRead = value
        End Set
    End Property

    Public Property MessageClass As String = "IPM.Note"

    ''' <summary>Replaces the message's content with the message in an RFC822 (.eml) file.</summary>
    Public Sub Import(path As String, type As RedemptionSaveAsType)
        If type <> RedemptionSaveAsType.olRFC822 Then Throw New NotSupportedException("Only olRFC822 can be imported.")
        m_item = New Outlook.MailItem(path)
        m_importedFrom = path
    End Sub

    ''' <summary>
    ''' Writes the message: an imported message to the .msg file it was opened from, which is then
    ''' read back; otherwise what Outlook keeps beside it (read state, categories).
    ''' </summary>
    Public Sub Save()
        If m_importedFrom IsNot Nothing AndAlso m_msgFile IsNot Nothing Then
            Using eml = IO.File.OpenRead(m_importedFrom), msg As New IO.MemoryStream()
                MsgKit.Converter.ConvertEmlToMsg(eml, msg)
                IO.File.WriteAllBytes(m_msgFile, msg.ToArray())
            End Using
            m_item = New Outlook.MailItem(m_msgFile)
            m_importedFrom = Nothing
        Else
            m_item.Save()
        End If
    End Sub

    ''' <summary>Moves the message into a folder and answers the moved message.</summary>
    Public Function Move(destFolder As RDOFolder) As RDOMail
        Return New RDOMail(m_item.Move(destFolder.Folder))
    End Function
End Class

Public Class RDOAttachments
    Private ReadOnly m_attachments As Outlook.Attachments

    Friend Sub New(attachments As Outlook.Attachments)
        m_attachments = attachments
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_attachments.Count
        End Get
    End Property

    ''' <summary>1-based.</summary>
    Default Public ReadOnly Property Item(index As Object) As RDOAttachment
        Get
            Return New RDOAttachment(m_attachments(index))
        End Get
    End Property
End Class

Public Class RDOAttachment
    Private ReadOnly m_attachment As Outlook.Attachment

    Friend Sub New(attachment As Outlook.Attachment)
        m_attachment = attachment
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return m_attachment.FileName
        End Get
    End Property

    Public Sub SaveAsFile(path As String)
        m_attachment.SaveAsFile(path)
    End Sub
End Class
