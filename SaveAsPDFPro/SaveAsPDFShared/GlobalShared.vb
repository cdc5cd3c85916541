Imports Redemption

Namespace SaveAsPDFShared

    ''' <summary>The add-in's shared state and helpers.</summary>
    Public Module GlobalShared

        ''' <summary>True at the start of a batch: the next folder built from a template asks for its text.</summary>
        Public m_FolderPromptForText As Boolean

        ''' <summary>The processors of this machine, read at the start of a batch.</summary>
        Public m_ProcessorCount As Integer

        Public Sub WriteToLog(source As String, message As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub MyDeleteFile(path As String)
            Throw New NotImplementedException()
        End Sub

        Public Function FetchSaveAttachmentFolder(folder As String) As String
            Throw New NotImplementedException()
        End Function

        Public Function RenameIt(mail As RDOMail, info As CProcessPDF.PassProccesStut, firstAttachmentNameNoExt As String) As String
            Throw New NotImplementedException()
        End Function

    End Module

End Namespace
