' Stand-in for Outlook (Microsoft.Office.Interop.Outlook), a host program that is not rebuilt. Its
' mailbox is a folder on disk, named when the Application is made (by default by the environment
' variable OUTLOOK_STANDIN_MAILBOX): every folder below it is an Outlook folder, every .eml or .msg
' file in one a mail item, and the lines of categories.txt beside the folders are the mailbox's
' categories. A folder's EntryID is its path below the mailbox, its StoreID the mailbox's name.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>
    ''' Only two of Outlook's item types are defined, with Outlook's values.
    ''' </summary>
    Public Enum OlItemType
        olMailItem = 0
        olPostItem = 6
    End Enum

    Public Enum OlMailRecipientType
        olOriginator = 0
        olTo = 1
        olCC = 2
        olBCC = 3
    End Enum

    Public Enum OlImportance
        olImportanceLow = 0
        olImportanceNormal = 1
        olImportanceHigh = 2
    End Enum

    Public Enum OlSensitivity
        olNormal = 0
        olPersonal = 1
        olPrivate = 2
        olConfidential = 3
    End Enum

    Public Class Application
        ''' <summary>The environment variable naming the mailbox folder of a new Application.</summary>
        Public Const MailboxVariable As String = "OUTLOOK_STANDIN_MAILBOX"

        Private ReadOnly m_session As [NameSpace]

        Public Sub New()
            Me.New(Environment.GetEnvironmentVariable(MailboxVariable))
        End Sub

        Public Sub New(mailboxFolder As String)
            ' This throws when no existing mailbox folder is named. Outlook's Application needs no
            ' such setting and starts or attaches to the running Outlook.
            If String.IsNullOrEmpty(mailboxFolder) OrElse Not Directory.Exists(mailboxFolder) Then
                Throw New COMException("Outlook has no mailbox: set " & MailboxVariable & " to the mailbox folder.")
            End If
            m_session = New [NameSpace](Path.GetFullPath(mailboxFolder).TrimEnd(Path.DirectorySeparatorChar))
        End Sub

        Public Function GetNamespace(type As String) As [NameSpace]
            If Not String.Equals(type, "MAPI", StringComparison.OrdinalIgnoreCase) Then Throw New COMException("Unknown namespace " & type)
            Return m_session
        End Function
    End Class

    Public Class [NameSpace]
        Friend ReadOnly MailboxFolder As String

        Friend Sub New(mailboxFolder As String)
            Me.MailboxFolder = mailboxFolder
        End Sub

        ''' <summary>The mailbox's name, which is also the StoreID of all its folders.</summary>
        Public ReadOnly Property StoreName As String
            Get
                Return Path.GetFileName(MailboxFolder)
            End Get
        End Property

        ''' <summary>The session that Redemption attaches to.</summary>
        Public ReadOnly Property MAPIOBJECT As Object
            Get
                ' This returns the NameSpace itself, not the MAPI session interface that Outlook
                ' hands out.
                Return Me
            End Get
        End Property

        ''' <summary>The mailbox's top folders (Inbox, Sent Items, ...).</summary>
        Public ReadOnly Property Folders As Folders
            Get
                ' These are the mailbox's own folders directly. In Outlook, NameSpace.Folders
                ' holds one top folder per store, and Inbox and the rest sit below that top
                ' folder.
                Return New MAPIFolder(Me, "").Folders
            End Get
        End Property

        Public ReadOnly Property Categories As Categories
            Get
                Dim file = Path.Combine(MailboxFolder, "categories.txt")
                Dim names = If(System.IO.File.Exists(file), System.IO.File.ReadAllLines(file), New String() {})
                Return New Categories(names.Select(Function(n) n.Trim()).Where(Function(n) n <> ""))
            End Get
        End Property

        ''' <summary>The folder with this EntryID; fails, as Outlook does, when there is none.</summary>
        Public Function GetFolderFromID(entryIDFolder As String, Optional entryIDStore As Object = Nothing) As MAPIFolder
            Dim storeId = If(entryIDStore Is Nothing, "", CStr(entryIDStore))
            Dim relative = If(entryIDFolder, "").Trim("/"c)
            If relative = "" OrElse (storeId <> "" AndAlso storeId <> StoreName) OrElse
               relative.Split("/"c).Any(Function(p) p = "" OrElse p = "." OrElse p = "..") OrElse
               Not Directory.Exists(Path.Combine(MailboxFolder, relative)) Then
                ' An empty or all-slash ID fails here, so the mailbox root, whose EntryID is "",
                ' cannot be fetched back by its ID. Outlook's IDs are opaque hex strings.
                Throw New COMException("The operation failed. An object could not be found.")
            End If
            Return New MAPIFolder(Me, relative)
        End Function

        ''' <summary>Asks for a folder of the mailbox; Nothing when cancelled.</summary>
        Public Function PickFolder() As MAPIFolder
            Return FolderPicker.Pick(Me)
        End Function
    End Class

    Public Class MAPIFolder
        Private ReadOnly m_session As [NameSpace]

        Friend Sub New(session As [NameSpace], relativePath As String)
            m_session = session
            EntryID = relativePath
        End Sub

        Public ReadOnly Property EntryID As String

        Public ReadOnly Property StoreID As String
            Get
                ' Every folder answers the mailbox folder's name here, whereas Outlook's StoreID
                ' is an opaque hex string.
                Return m_session.StoreName
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return If(EntryID = "", m_session.StoreName, EntryID.Substring(EntryID.LastIndexOf("/"c) + 1))
            End Get
        End Property

        ''' <summary>As Outlook writes it: \\mailbox\Inbox\Sub.</summary>
        Public ReadOnly Property FolderPath As String
            Get
                Return "\\" & m_session.StoreName & If(EntryID = "", "", "\" & EntryID.Replace("/", "\"))
            End Get
        End Property

        Public ReadOnly Property DefaultItemType As OlItemType
            Get
                ' Always olMailItem, whereas Outlook gives each folder's own kind, such as
                ' appointments for a calendar.
                Return OlItemType.olMailItem
            End Get
        End Property

        Friend ReadOnly Property DirectoryPath As String
            Get
                Return If(EntryID = "", m_session.MailboxFolder, Path.Combine(m_session.MailboxFolder, EntryID))
            End Get
        End Property

        Public ReadOnly Property Session As [NameSpace]
            Get
                Return m_session
            End Get
        End Property

        Public ReadOnly Property Folders As Folders
            Get
                Dim names = Directory.GetDirectories(DirectoryPath).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase)
                Return New Folders(names.Select(Function(n) New MAPIFolder(m_session, If(EntryID = "", n, EntryID & "/" & n))))
            End Get
        End Property

        ''' <summary>The mail items, a fresh read of the folder on every call, as Outlook gives a new collection.</summary>
        Public ReadOnly Property Items As Items
            Get
                Dim files = Directory.GetFiles(DirectoryPath).
                    Where(Function(f) IsMailFile(f)).OrderBy(Function(f) f, StringComparer.Ordinal)
                Return New Items(files.Select(Function(f) New MailItem(f, Me)))
            End Get
        End Property

        Friend Shared Function IsMailFile(file As String) As Boolean
            Dim ext = Path.GetExtension(file).ToLowerInvariant()
            Return ext = ".eml" OrElse ext = ".msg"
        End Function
    End Class

    Public Class Folders
        Implements IEnumerable

        Private ReadOnly m_folders As List(Of MAPIFolder)

        Friend Sub New(folders As IEnumerable(Of MAPIFolder))
            m_folders = folders.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_folders.Count
            End Get
        End Property

        ''' <summary>By 1-based index or by name.</summary>
        Default Public ReadOnly Property Item(index As Object) As MAPIFolder
            Get
                If TypeOf index Is String Then
                    Dim found = m_folders.FirstOrDefault(Function(f) String.Equals(f.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New COMException("The attempted operation failed. An object could not be found.")
                    Return found
                End If
                Return m_folders(CInt(index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_folders.GetEnumerator()
        End Function
    End Class

    Public Class Items
        Implements IEnumerable

        ''' <summary>The properties a folder's items can be sorted by.</summary>
        Private Shared ReadOnly SortProperties As String() = {"ReceivedTime", "SentOn", "Subject", "SenderName", "Sensitivity", "Importance", "To", "CreationTime"}

        Private m_items As List(Of MailItem)

        Friend Sub New(items As IEnumerable(Of MailItem))
            m_items = items.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_items.Count
            End Get
        End Property

        ''' <summary>1-based, in the sorted order.</summary>
        Default Public ReadOnly Property Item(index As Object) As Object
            Get
                Return m_items(CInt(index) - 1)
            End Get
        End Property

        ''' <summary>Sorts by "[Property]"; an unknown property fails as in Outlook.</summary>
        Public Sub Sort([Property] As String, Optional Descending As Object = False)
            Dim name = If([Property], "")
            If name.StartsWith("[") AndAlso name.EndsWith("]") Then name = name.Substring(1, name.Length - 2)
            ' Only the eight listed properties sort here, whereas Outlook's Sort accepts many more
            ' of an item's properties.
            Dim known = SortProperties.FirstOrDefault(Function(p) String.Equals(p, name, StringComparison.OrdinalIgnoreCase))
            If known Is Nothing Then Throw New COMException("The property """ & name & """ is unknown.")
            Dim key As Func(Of MailItem, Object) = Function(m) CallByName(m, known, CallType.Get)
            m_items = If(CBool(Descending), m_items.OrderByDescending(key), m_items.OrderBy(key)).ToList()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_items.GetEnumerator()
        End Function
    End Class

    Public Class Categories
        Private ReadOnly m_categories As List(Of Category)

        Friend Sub New(names As IEnumerable(Of String))
            m_categories = names.Select(Function(n) New Category(n)).ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_categories.Count
            End Get
        End Property

        ''' <summary>1-based.</summary>
        Default Public ReadOnly Property Item(index As Object) As Category
            Get
                Return m_categories(CInt(index) - 1)
            End Get
        End Property
    End Class

    Public Class Category
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace
