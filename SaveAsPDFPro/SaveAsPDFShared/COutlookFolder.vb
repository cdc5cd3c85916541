Imports Outlook = Microsoft.Office.Interop.Outlook

Namespace SaveAsPDFShared

    ''' <summary>An Outlook folder a rule watches.</summary>
    Public Class COutlookFolder
        Public Property Name As String = ""
        Public Property EntryId As String = ""
        Public Property StoreId As String = ""
        Public Property FullPathName As String = ""

        Public Function FetchOutlookFolder(olApp As Outlook.Application) As Outlook.MAPIFolder
            Throw New NotImplementedException()
        End Function
    End Class

    ''' <summary>The folders of a rule, in order; Item is zero-based.</summary>
    Public Class COutlookFolders
        Inherits List(Of COutlookFolder)
    End Class

    ''' <summary>What happens to a mail's read state after it is saved.</summary>
    Public Enum OutlookEmailProcessingStatus
        MarkAsRead = 0
        MarkAsUnread = 1
    End Enum

End Namespace
