Imports System.IO
Imports Redemption

Namespace SaveAsPDFShared

    ''' <summary>The add-in's shared state and helpers.</summary>
    Public Module GlobalShared

        ''' <summary>True at the start of a batch: the next folder built from a template asks for its text.</summary>
        Public m_FolderPromptForText As Boolean

        ''' <summary>The processors of this machine, read at the start of a batch.</summary>
        Public m_ProcessorCount As Integer

        Private ReadOnly m_logLock As New Object()

        ''' <summary>
        ''' Appends a line to SaveAsPDFPro.log in the app data folder. Safe from any thread; a log that
        ''' can't be written is skipped, since this runs in error handlers too.
        ''' </summary>
        Public Sub WriteToLog(source As String, message As String)
            Try
                SyncLock m_logLock
                    File.AppendAllText(ElnetoShared.CYSUtil.YSUtil_GetAppDataFolder() & "SaveAsPDFPro.log",
                                       Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & source & ": " & message & Environment.NewLine)
                End SyncLock
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Deletes a file if it is there; a file that can't be deleted is logged.</summary>
        Public Sub MyDeleteFile(path As String)
            Try
                If File.Exists(path) Then File.Delete(path)
            Catch ex As IOException
                WriteToLog("GlobalShared.MyDeleteFile", "Could not delete " & path & ": " & ex.Message)
            Catch ex As UnauthorizedAccessException
                WriteToLog("GlobalShared.MyDeleteFile", "Could not delete " & path & ": " & ex.Message)
            End Try
        End Sub

        ''' <summary>Asks for the folder to save attachments in, starting at folder; "" when cancelled.</summary>
        Public Function FetchSaveAttachmentFolder(folder As String) As String
            Return ElnetoShared.CYSUtil.YSUtil_ChooseFolder_Display(0, "Choose the folder to save the attachments in", True, folder)
        End Function

        Public Function RenameIt(mail As RDOMail, info As CProcessPDF.PassProccesStut, firstAttachmentNameNoExt As String) As String
            Throw New NotImplementedException()
        End Function

    End Module

End Namespace
