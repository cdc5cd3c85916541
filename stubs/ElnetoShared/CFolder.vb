' Stand-in for ElnetoShared's CFolder: an Outlook folder as the pages keep it, keyed EntryId:StoreId.
Public Class CFolder
    Public Property Name As String = ""
    Public Property EntryId As String = ""
    Public Property StoreId As String = ""
End Class
