Imports Outlook = Microsoft.Office.Interop.Outlook

Namespace SaveAsPDFShared

    ''' <summary>An Outlook folder a rule watches.</summary>
    Public Class COutlookFolder
        Public Property Name As String = ""
        Public Property EntryId As String = ""
        Public Property StoreId As String = ""
        Public Property FullPathName As String = ""

        ''' <summary>
        ''' The Outlook folder with this EntryId (and StoreId), or, without an EntryId, the first folder
        ''' called Name; fills the other fields from it. Nothing when there is none.
        ''' </summary>
        Public Function FetchOutlookFolder(olApp As Outlook.Application) As Outlook.MAPIFolder
            Dim folder As Outlook.MAPIFolder = Nothing
            Try
                Dim session = olApp.GetNamespace("MAPI")
                If EntryId <> "" Then
                    folder = If(StoreId = "", session.GetFolderFromID(EntryId), session.GetFolderFromID(EntryId, StoreId))
                Else
                    folder = FindByName(session.Folders, Name)
                End If
            Catch ex As Exception
                GlobalShared.WriteToLog("COutlookFolder.FetchOutlookFolder", "Could not find folder " & Name & " (" & EntryId & "): " & ex.Message)
            End Try
            If folder IsNot Nothing Then
                Name = folder.Name
                EntryId = folder.EntryID
                StoreId = folder.StoreID
                FullPathName = folder.FolderPath
            End If
            Return folder
        End Function

        Private Shared Function FindByName(folders As Outlook.Folders, folderName As String) As Outlook.MAPIFolder
            For Each folder As Outlook.MAPIFolder In folders
                If String.Equals(folder.Name, folderName, StringComparison.OrdinalIgnoreCase) Then Return folder
                Dim found = FindByName(folder.Folders, folderName)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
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
