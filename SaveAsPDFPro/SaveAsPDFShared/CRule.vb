Imports System.IO
Imports System.Xml.Serialization
Imports Microsoft.Office.Interop.Word

Namespace SaveAsPDFShared

    ''' <summary>
    ''' One rule: which mails it takes (folders, conditions, timer), how it saves them as PDF and what
    ''' it does afterwards.
    ''' </summary>
    Public Class CRule

        ' Identity, state and dates
        Public Property RuleId As Integer
        ''' <summary>
        ''' Strings here default to "" rather than Nothing, so the serializer writes an empty
        ''' element for each and the text properties below never join Nothing.
        ''' </summary>
        Public Property Tag As String = ""
        Public Property Enabled As Boolean
        Public Property RuleLocked As Boolean
        ''' <summary>
        ''' The dates have no initializer, so a new rule holds Date's default value until something
        ''' sets them; they are copied and serialized like any other setting.
        ''' </summary>
        Public Property DateCreated As Date
        Public Property DateModified As Date
        Public Property DateLastUsed As Date

        ' Timer
        Public Property EnabledTimedRuleWanted As Boolean
        ''' <summary>
        ''' Timer data is kept as text. ConditionsAsText shows TimedRuleNextOccurrence verbatim, and
        ''' only while EnabledTimedRuleWanted is set.
        ''' </summary>
        Public Property ConditionSeriesInfo As String = ""
        Public Property TimedRuleNextOccurrence As String = ""

        ' Monitored folders
        Public Property MonitoredFolderList As New COutlookFolders()

        ' Conditions
        Public Property ConditionTypeAllWanted As Boolean
        ''' <summary>
        ''' Each condition is a Wanted flag paired with a Value. ConditionsAsText shows a Value only
        ''' when its flag is set and ConditionTypeAllWanted is not.
        ''' </summary>
        Public Property ConditionTypeSubjectWanted As Boolean
        Public Property ConditionSubjectValue As String = ""
        Public Property ConditionTypeBodyWanted As Boolean
        Public Property ConditionBodyValue As String = ""
        Public Property ConditionTypeToWanted As Boolean
        Public Property ConditionToValue As String = ""
        Public Property ConditionTypeSenderWanted As Boolean
        Public Property ConditionSenderValue As String = ""

        ' PDF file options
        Public Property PDFFileOptionsSaveFolder As String = ""
        ''' <summary>
        ''' ActionsAsText tests each of these flags on its own, so several can be set at once and
        ''' each gets its own line.
        ''' </summary>
        Public Property PDFFileOptionsSaveAllAsOneWanted As Boolean
        Public Property PDFFileOptionsMonolithicFileWanted As Boolean
        Public Property PDFFileOptionsMonolithicFileName As String = ""
        Public Property PDFFileOptionsSaveEmailWanted As Boolean
        Public Property PDFFileOptionsSaveAttachmentsFolder As String = ""
        Public Property PDFFileOptionsSaveAttachmentsWanted As Boolean
        Public Property PDFFileOptionsIncludeEmailWithAttachments As Boolean
        Public Property PDFFileOptionsIncludeEmailPosition As String = ""
        Public Property PDFFileOptionsPortfolioWanted As Boolean
        Public Property PDFFileOptionsRenameWanted As Boolean
        Public Property PDFFileOptionsFolderWanted As Boolean
        Public Property PDFFileOptionsNativeAttachmentsAlwaysWanted As Boolean
        Public Property PDFFileOptionsSaveAsPDFFormatWanted As Boolean
        Public Property PDFFileOptionsSaveAsTIFFormatWanted As Boolean
        Public Property PDFFileOptionsPromptBeforeFolderSaveWanted As Boolean
        Public Property PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted As Boolean
        Public Property PDFFileOptionsPromptBeforeFolderSavePortfolioWanted As Boolean
        Public Property PDFFileOptionsIncrementBatesAttachments As Boolean
        Public Property PDFFileOptionsBates As String = ""

        ' Rename and folder templates
        Public Property PDFFileOptionsRenameKeywords As String = ""
        Public Property PDFFileOptionsAttachmentsRenameKeywords As String = ""
        Public Property PDFFileOptionsRenameDateFormat As String = ""
        Public Property PDFFileOptionsRenameTimeFormat As String = ""
        Public Property PDFFileOptionsRenameOverwriteWanted As Boolean
        Public Property PDFFileOptionsRenameTruncateFields As Boolean
        ''' <summary>
        ''' The truncation counts are strings defaulting to "100"; this class never parses them.
        ''' </summary>
        Public Property PDFFileOptionsRenameTruncateFieldsCount As String = "100"
        Public Property PDFFileOptionsFolderKeywords As String = ""
        Public Property PDFFileOptionsFolderDateFormat As String = ""
        Public Property PDFFileOptionsFolderTimeFormat As String = ""
        Public Property PDFFileOptionsFolderTruncateFields As Boolean
        Public Property PDFFileOptionsFolderTruncateFieldsCount As String = "100"

        ' Email settings
        Public Property EmailSettingsIncludeHeaderWanted As Boolean
        Public Property EmailSettingsHeaderStyle As String = ""
        Public Property EmailSettingsPageNumbersWanted As Boolean
        Public Property EmailSettingsPageNumberPosition As String = ""
        Public Property EmailSettingsPageNumbersAlignment As String = ""
        Public Property EmailSettingsIncludeAccountNameWanted As Boolean
        ''' <summary>
        ''' Paper size uses Word's WdPaperSize enum, defaulting to letter; XmlSerializer writes enum
        ''' values by member name.
        ''' </summary>
        Public Property EmailSettingsPaperSizeLetter As WdPaperSize = WdPaperSize.wdPaperLetter
        Public Property EmailSettingsCompressionLevel As String = ""
        Public Property EmailSettingsPDFVersion As String = ""

        ' Portfolio settings
        Public Property PortfolioSettingsPDFPortfolioFileName As String = ""
        Public Property PortfolioSettingsPDFPortfolioLayout As String = ""
        ''' <summary>
        ''' Like every public read/write property, this password is written by AsXML and carried
        ''' over by CopyRuleTo.
        ''' </summary>
        Public Property PortfolioSettingsPassword As String = ""

        ' Actions
        Public Property ActionsMoveToFolderWanted As Boolean
        ''' <summary>
        ''' The move target is stored as a name plus EntryId and StoreId, the same trio
        ''' COutlookFolder keeps. ActionsAsText shows only the name.
        ''' </summary>
        Public Property ActionsMoveToFolderName As String = ""
        Public Property ActionsMoveToFolderEntryId As String = ""
        Public Property ActionsMoveToFolderStoreId As String = ""
        Public Property ActionsExecuteProgramWanted As Boolean
        Public Property ActionsExecuteCustomWanted As Boolean
        Public Property ActionsExecuteCustom As String = ""
        ''' <summary>
        ''' ActionsAsText uses the built-in command and folder only when ActionsExecuteCustomWanted
        ''' is false.
        ''' </summary>
        Public Property ActionsExecuteBuiltInCommand As String = ""
        Public Property ActionsExecuteBuiltInFolder As String = ""
        Public Property ActionsCategorySuccessfulWanted As Boolean
        Public Property ActionsCategoriesSuccessful As String = ""
        Public Property ActionsCategoryFailureWanted As Boolean
        Public Property ActionsCategoriesFailure As String = ""
        ''' <summary>
        ''' Defaults to MarkAsRead, value 0, which is also the enum's default.
        ''' </summary>
        Public Property ActionsPostProcessEmail As OutlookEmailProcessingStatus = OutlookEmailProcessingStatus.MarkAsRead
        Public Property ActionsPrintWanted As Boolean
        Public Property ActionsAutoPrintProRule As String = ""

        ' Watermark footer
        Public Property ActionsWatermarkFooterWanted As Boolean
        Public Property ActionsWatermarkFooterLeft As String = ""
        Public Property ActionsWatermarkFooterCenter As String = ""
        Public Property ActionsWatermarkFooterRight As String = ""
        ''' <summary>
        ''' Font name and size are strings defaulting to "Arial" and "10".
        ''' </summary>
        Public Property ActionsWatermarkFooterFont As String = "Arial"
        Public Property ActionsWatermarkFooterFontSize As String = "10"
        Public Property ActionsWatermarkFooterFontBold As Boolean
        Public Property ActionsWatermarkFooterFontItalic As Boolean
        Public Property ActionsWatermarkFooterCustomText1 As String = ""
        Public Property ActionsWatermarkFooterCustomText2 As String = ""

        ' Exceptions
        Public Property ExceptionsMoveWanted As Boolean
        ''' <summary>
        ''' Same name, EntryId and StoreId trio as the action's move target; nothing in this class
        ''' reads these.
        ''' </summary>
        Public Property ExceptionsMoveToFolderName As String = ""
        Public Property ExceptionsMoveToFolderEntryId As String = ""
        Public Property ExceptionsMoveToFolderStoreId As String = ""
        Public Property ExceptionsIncludeFailedAttachmentsWanted As Boolean

        ' Custom actions
        Public Property CustomActionsWanted As Boolean
        Public Property CustomActionsDebuggingWanted As Boolean
        Public Property CustomActionsURL As String = ""
        Public Property CustomActionsInsertClaimURL As String = ""
        Public Property CustomActionsSystemID As String = ""
        Public Property CustomActionsUserID As String = ""
        Public Property CustomActionsPassword As String = ""
        Public Property CustomActionsErrorEmailAddress As String = ""

        ''' <summary>
        ''' One serializer serves every rule and is used by both AsXML and Clone. It writes each
        ''' public read/write property, so a new setting joins the XML form and CopyRuleTo with no
        ''' other change. Get-only properties such as ConditionsAsText are not written.
        ''' </summary>
        Private Shared ReadOnly Serializer As New XmlSerializer(GetType(CRule))

        ''' <summary>The watched folders, one per line.</summary>
        Public Function MonitoredFolderListAsText() As String
            ' Each folder contributes its FullPathName, falling back to Name when the path is
            ' empty, as for a folder whose FetchOutlookFolder has not filled it. Two folders give
            ' two lines joined by a newline; an empty list gives "".
            Return String.Join(Environment.NewLine, MonitoredFolderList.Select(Function(f) If(f.FullPathName <> "", f.FullPathName, f.Name)))
        End Function

        ''' <summary>
        ''' The conditions, one per line: "All emails", or each filter in force (the editor keeps the
        ''' filters' values when All Emails is chosen, but they do not apply then), and the timer.
        ''' </summary>
        Public ReadOnly Property ConditionsAsText As String
            Get
                ' Lines are collected first and joined once, so no leading or trailing newline
                ' appears.
                Dim lines As New List(Of String)
                ' With ConditionTypeAllWanted set, the filter flags are skipped even if they are
                ' set.
                If ConditionTypeAllWanted Then
                    lines.Add("All emails")
                Else
                    ' The order is fixed: subject, body, sender, then To, whatever order they were
                    ' chosen in. Subject and sender wanted with the timer on give three lines; no
                    ' flags at all give "".
                    If ConditionTypeSubjectWanted Then lines.Add("Subject contains: " & ConditionSubjectValue)
                    If ConditionTypeBodyWanted Then lines.Add("Body contains: " & ConditionBodyValue)
                    If ConditionTypeSenderWanted Then lines.Add("From contains: " & ConditionSenderValue)
                    If ConditionTypeToWanted Then lines.Add("To contains: " & ConditionToValue)
                End If
                ' The timer line is added whether or not All is set.
                If EnabledTimedRuleWanted Then lines.Add("Timed, next: " & TimedRuleNextOccurrence)
                Return String.Join(Environment.NewLine, lines)
            End Get
        End Property

        ''' <summary>What the rule saves and what it does afterwards, one per line.</summary>
        Public ReadOnly Property ActionsAsText As String
            Get
                ' Lines follow this fixed order, one per true flag or non-empty setting. A rule
                ' with nothing set yields "".
                Dim lines As New List(Of String)
                If PDFFileOptionsSaveAllAsOneWanted Then lines.Add("One PDF per email")
                If PDFFileOptionsSaveEmailWanted Then lines.Add("Email into its own PDF")
                If PDFFileOptionsSaveAttachmentsWanted Then lines.Add("Attachments into their own PDFs")
                If PDFFileOptionsMonolithicFileWanted Then lines.Add("Single PDF: " & PDFFileOptionsMonolithicFileName)
                If PDFFileOptionsPortfolioWanted Then lines.Add("Portfolio: " & PortfolioSettingsPDFPortfolioFileName)
                ' The save folder is listed whenever it is non-empty, with no flag of its own.
                If PDFFileOptionsSaveFolder <> "" Then lines.Add("Save in " & PDFFileOptionsSaveFolder)
                If ActionsMoveToFolderWanted Then lines.Add("Move to " & ActionsMoveToFolderName)
                If ActionsPrintWanted Then lines.Add("Print with " & ActionsAutoPrintProRule)
                If ActionsExecuteProgramWanted Then
                    ' A custom program wins: with ActionsExecuteCustomWanted set the line reads
                    ' "Run " plus the command. Otherwise it is the built-in command, " to ", then
                    ' its folder.
                    lines.Add(If(ActionsExecuteCustomWanted, "Run " & ActionsExecuteCustom, ActionsExecuteBuiltInCommand & " to " & ActionsExecuteBuiltInFolder))
                End If
                If ActionsCategorySuccessfulWanted Then lines.Add("Category when saved: " & ActionsCategoriesSuccessful)
                If ActionsCategoryFailureWanted Then lines.Add("Category when it fails: " & ActionsCategoriesFailure)
                Return String.Join(Environment.NewLine, lines)
            End Get
        End Property

        ''' <summary>The rule as XML, as the rules file holds it.</summary>
        Public ReadOnly Property AsXML As String
            Get
                ' The serializer takes the encoding for its XML declaration from the writer, and
                ' StringWriter reports UTF-16, so the text declares utf-16.
                Using writer As New StringWriter()
                    Serializer.Serialize(writer, Me)
                    Return writer.ToString()
                End Using
            End Get
        End Property

        ''' <summary>Copies every setting of this rule, its folders included, onto target; target keeps its RuleId.</summary>
        Public Sub CopyRuleTo(target As CRule)
            ' Copying from a clone rather than from Me means reference properties such as
            ' MonitoredFolderList reach target as new objects, not shared with this rule. Later
            ' edits to either rule leave the other alone.
            Dim copy = Clone()
            ' CanRead and CanWrite drop the get-only text properties. RuleId is skipped by name so
            ' target keeps its identity, while every other setting, dates included, is
            ' overwritten.
            For Each p In GetType(CRule).GetProperties().Where(Function(x) x.CanRead AndAlso x.CanWrite AndAlso x.Name <> NameOf(RuleId))
                p.SetValue(target, p.GetValue(copy))
            Next
        End Sub

        ''' <summary>A deep copy through the XML form, so that the copy's folders are its own.</summary>
        Private Function Clone() As CRule
            ' Round-tripping through XML copies exactly what AsXML would hold, so a property the
            ' serializer cannot write would not survive the copy.
            Using stream As New MemoryStream()
                Serializer.Serialize(stream, Me)
                ' Rewinding is needed because Serialize leaves the position at the end;
                ' Deserialize would otherwise start reading at the end of the stream.
                stream.Position = 0
                Return DirectCast(Serializer.Deserialize(stream), CRule)
            End Using
        End Function
    End Class

End Namespace
