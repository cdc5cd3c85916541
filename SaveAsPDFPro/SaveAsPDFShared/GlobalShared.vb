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

        ''' <summary>
        ''' The name, without ".pdf", that info.Rule's file-name template (PDFFileOptionsRenameKeywords)
        ''' gives this mail, by the keywords of the rename options' preview: a date keyword takes the
        ''' format after its single ";" (else the general format) and its "/" and ":" become "-"; every
        ''' keyword matches in any letter case; the recipient lists stop before the rule's truncate count
        ''' (250 without truncation); the Bates number is info.BatesNumber; the attachment keywords take
        ''' firstAttachmentNameNoExt when there is one. The whole name is made a valid file name and cut
        ''' to 251 characters when longer. "" when the template gives nothing or the mail can't
        ''' be read: the callers then use the subject. Runs on worker threads too, so it only logs.
        ''' </summary>
        Public Function RenameIt(mail As RDOMail, info As CProcessPDF.PassProccesStut, firstAttachmentNameNoExt As String) As String
            Return FillTemplate(mail, info, info.Rule.PDFFileOptionsRenameKeywords, firstAttachmentNameNoExt, "", info.BatesNumber)
        End Function

        ''' <summary>
        ''' The name, without extension, that info.Rule's attachment template gives one attachment, as
        ''' the rename options' preview builds it: the primary template stands in front when the
        ''' attachment template holds &lt;append attachment name&gt;; the mail's keywords are filled as
        ''' RenameIt fills them, &lt;append attachment name&gt; and &lt;attachment name no ext&gt; by the
        ''' attachment's name without extension, &lt;attachment name&gt; by its full name, and the Bates
        ''' number by the attachment's own. "" when the template gives nothing.
        ''' </summary>
        Public Function RenameAttachment(mail As RDOMail, info As CProcessPDF.PassProccesStut, attachmentName As String, bates As String) As String
            Dim template As String = If(info.Rule.PDFFileOptionsAttachmentsRenameKeywords, "")
            If template.IndexOf("<append attachment name>", StringComparison.OrdinalIgnoreCase) <> -1 Then template = info.Rule.PDFFileOptionsRenameKeywords & template
            Return FillTemplate(mail, info, template, Path.GetFileNameWithoutExtension(attachmentName), attachmentName, bates)
        End Function

        Private Function FillTemplate(mail As RDOMail, info As CProcessPDF.PassProccesStut, template As String, attachmentNameNoExt As String, attachmentFileName As String, bates As String) As String
            Try
                Dim rule As CRule = info.Rule
                Dim fileName As String = If(template, "")
                Dim truncate As Integer = 250
                If rule.PDFFileOptionsRenameTruncateFields Then truncate = CInt(rule.PDFFileOptionsRenameTruncateFieldsCount)
                WriteToLog("RenameIt", "Rename Keywords: " & fileName)

                fileName = ReplaceDateKeyword(fileName, "<received date", mail.ReceivedTime)
                fileName = ReplaceDateKeyword(fileName, "<client submit date", mail.SentOn)
                fileName = ReplaceDateKeyword(fileName, "<today date", Now)

                fileName = ReplaceKeyword(fileName, "<sender name>", Function() mail.SenderName)
                fileName = ReplaceKeyword(fileName, "<sender address>", Function() mail.SenderEmailAddress)
                fileName = ReplaceKeyword(fileName, "<to name>", Function() JoinTruncated(ToRecipients(mail, False), truncate))
                fileName = ReplaceKeyword(fileName, "<to address>", Function() JoinTruncated(ToRecipients(mail, True), truncate))
                fileName = ReplaceKeyword(fileName, "<sent on behalf of name>", Function() mail.SentOnBehalfOfName)
                fileName = ReplaceKeyword(fileName, "<sent on behalf of address>", Function() mail.SentOnBehalfOfEmailAddress)
                fileName = ReplaceKeyword(fileName, "<subject>", Function() ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(mail.Subject))
                fileName = ReplaceKeyword(fileName, "<conversation topic>", Function() mail.ConversationTopic)
                If Not String.IsNullOrEmpty(attachmentNameNoExt) Then
                    Dim attachmentName As String = ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(attachmentNameNoExt)
                    fileName = ReplaceKeyword(fileName, "<append attachment name>", Function() attachmentName)
                    fileName = ReplaceKeyword(fileName, "<attachment name no ext>", Function() attachmentName)
                End If
                If attachmentFileName <> "" Then fileName = ReplaceKeyword(fileName, "<attachment name>", Function() ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(attachmentFileName))
                fileName = ReplaceKeyword(fileName, "<bates number>", Function() bates)

                fileName = ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(fileName)
                If fileName.Length > 251 Then fileName = fileName.Substring(0, 251)
                WriteToLog("RenameIt", "New Name: " & fileName)
                Return fileName
            Catch ex As Exception
                WriteToLog("RenameIt", "Error occurred.  Reason: " & ex.Message)
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Replaces each date keyword that starts with keyword, up to the first "&gt;" after it, by the
        ''' date in the keyword's format, e.g. "&lt;received date;yyyy/MM/dd&gt;" by "2024-03-05". One pass
        ''' per distinct keyword, each replacing all its copies; a keyword with no "&gt;" ends the search.
        ''' fit, when given, makes the date's text fit a folder name.
        ''' </summary>
        Friend Function ReplaceDateKeyword(fileName As String, keyword As String, value As Date, Optional fit As Func(Of String, String) = Nothing) As String
            Do While fileName.IndexOf(keyword, StringComparison.InvariantCultureIgnoreCase) >= 0
                Dim instruction As String = fileName.Substring(fileName.IndexOf(keyword, StringComparison.InvariantCultureIgnoreCase))
                instruction = instruction.Substring(0, instruction.IndexOf(">") + 1)
                If instruction = "" Then Exit Do

                ' Only a keyword with exactly one ";" has a format; its last character is the ">".
                Dim parts() As String = instruction.Split(";"c)
                Dim format As String = If(parts.Length = 2, parts(1).Substring(0, parts(1).Length - 1), "")
                Dim text As String = value.ToString(format).Replace("/", "-").Replace(":", "-")
                If fit IsNot Nothing Then text = fit(text)
                WriteToLog("RenameIt", instruction & " " & text)
                fileName = Replace(fileName, instruction, text, , , CompareMethod.Text)
            Loop
            Return fileName
        End Function

        ''' <summary>Replaces every copy of keyword, in any case, by the value, read only when the keyword is there.</summary>
        Friend Function ReplaceKeyword(fileName As String, keyword As String, value As Func(Of String)) As String
            If InStr(1, fileName, keyword, CompareMethod.Text) = 0 Then Return fileName
            Dim text As String = If(value(), "")
            WriteToLog("RenameIt", keyword & " " & text)
            Return Replace(fileName, keyword, text, , , CompareMethod.Text)
        End Function

        ''' <summary>The names, or the addresses, of the mail's To recipients (olTo), skipping empty ones.</summary>
        Private Function ToRecipients(mail As RDOMail, addresses As Boolean) As List(Of String)
            Dim values As New List(Of String)
            For Each recipient In mail.Recipients
                If recipient.Type = Microsoft.Office.Interop.Outlook.OlMailRecipientType.olTo Then
                    Dim value As String = If(addresses, recipient.Address, recipient.Name)
                    If Not String.IsNullOrEmpty(value) Then values.Add(value)
                End If
            Next
            Return values
        End Function

        ''' <summary>
        ''' The values joined with "; ": the first always, each next one only while the length so far
        ''' plus its own stays under truncate (the separator is not counted).
        ''' </summary>
        Private Function JoinTruncated(values As List(Of String), truncate As Integer) As String
            Dim joined As String = ""
            For Each value In values
                If joined.Length = 0 Then
                    joined = value
                ElseIf joined.Length + value.Length < truncate Then
                    joined = joined & "; " & value
                Else
                    Exit For
                End If
            Next
            Return joined
        End Function

    End Module

End Namespace
