' Serves as the settings page that a host loads through the module property interface. It shows
' two exception-suppression checkboxes, reports unsaved changes, and launches rule editing, batch
' conversions, rule backup and restore, and a process-now window. The host passes itself in
' through SetHost, and its OnStatusChange, engine and OutlookApplication members are reached
' late-bound from that stored object. Checkbox state moves between the controls and the per-user
' settings store: LoadValues and the focus handler read it, Apply writes it, and SetDirty marks it
' changed in between. Each rule-related button loads a fresh rules collection, acts on the rule
' with a fixed tag, and writes back only after a success or an accepted dialog.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Command
Imports SaveAsPDFPro
Imports SaveAsPDFPro.SaveAsPDFShared.GlobalShared
Imports ElnetoShared.CYSUtil

''' <summary>
''' The properties display user control.
''' </summary>
''' <remarks>
''' DO NOT INHERIT FROM A LOCALIZED BASE CLASS.
''' </remarks>
<ProgId("UC1_NET.UC1")> _
Public Partial Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

#Region "Private members"

    '' the host application.
    Private m_host As Object
    ''' <summary>
    ''' Unsaved-changes flag reported through Dirty; SetDirty raises it, and Apply, SetHost and the
    ''' Load handler clear it.
    ''' </summary>
    Private m_isDirty As Boolean
    ''' <summary>
    ''' While True, SetDirty does nothing, so checkbox changes made by code during loading or host
    ''' setup are not counted as user edits.
    ''' </summary>
    Private m_initializing As Boolean
    Private m_manualSetting As Boolean
    ''' <summary>
    ''' Cleared when the host sends the ResetHelpText message.
    ''' </summary>
    Private m_lastHotHelp As String
    Private m_errorState As String
    ''' <summary>
    ''' Filled from the language resources in the Load handler and handed to the rule editor and
    ''' rules grid forms.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)
    Private m_hotkeyKeystroke As HookLibrary.KeyStroke
    Private m_needToWarn As Boolean
    Private m_exceptionMoveFolderEntryId As String
    Private m_exceptionMoveFolderStoreId As String

    Private Declare Function GetActiveWindow Lib "user32" () As Integer

#End Region

#Region "Property control methods"

    ''' <summary>
    ''' Sets the current value of isDirty.
    ''' </summary>
    Private Sub SetDirty()
        On Error GoTo ErrorHandler

        ' CheckedChanged also fires when LoadValues sets the boxes from stored values; this guard
        ' keeps those programmatic changes from marking the page dirty during loading.
        If m_initializing = False Then
            m_isDirty = True
            ' The host is notified so it can react to the new status, for example by enabling its
            ' own apply button; before SetHost runs there is no host to notify.
            If Not m_host Is Nothing Then
                ' Late-bound call on the Object-typed host; if the host lacks this member the
                ' error is reported by the handler below.
                m_host.OnStatusChange()
            End If
        End If

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFPro.SetDirty")
    End Sub

    ''' <summary>
    ''' Either checkbox changing marks the page as having unsaved settings.
    ''' </summary>
    Private Sub chkExceptionSuppressWarningsWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkExceptionSuppressWarningsWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkExceptionsSuppressSuccessPromptsWanted_CheckedChanged(sender As Object, e As EventArgs) Handles chkExceptionsSuppressSuccessPromptsWanted.CheckedChanged
        SetDirty()
    End Sub


    ''' <summary>
    ''' Runs on the control's Load event and keeps m_initializing True for the whole load so that
    ''' setting the checkboxes does not mark the page dirty.
    ''' </summary>
    Private Sub UserControl_Show() Handles MyBase.Load

        On Error GoTo ErrorHandler
        Dim theStep As Integer

        m_initializing = True
        m_isDirty = False

        Call YSUtil_SetTheme(Me)

        ' theStep records progress so the error message can report how far loading got.
        theStep = 2
        vsIndexTab1.SelectedIndex = 0

        theStep = 4
        Call YSUtil_LoadLanguageStrings(m_langStrings, "SaveAsPDFPro")

        theStep = 6

        theStep = 8

        theStep = 10

        ' Reads the stored checkbox values; because m_initializing is still True, the
        ' CheckedChanged events this triggers are ignored by SetDirty.
        LoadValues()

        theStep = 14
        vsIndexTab1.SelectedIndex = 0
        vsIndexTab1.ScrollToSelectedTab()

        ' Cleared again after loading so the page starts clean whatever the loaded values caused.
        m_isDirty = False
        m_initializing = False

        Exit Sub

ErrorHandler:
        ' m_initializing must be reset on failure too, or SetDirty would ignore every later user
        ' change.
        m_initializing = False
        YSUtil_MsgBox("Error occurred at line " & theStep & ".  " & _
               "Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFPro.Show")

    End Sub

    ''' <summary>
    ''' Keeps the host reference; all later late-bound calls to OnStatusChange, engine and
    ''' OutlookApplication go through this object.
    ''' </summary>
    Public Sub SetHost(ByRef theHost As Object) _
    Implements ElnetoInterfaceEngine.IModulePropAPI.SetHost

        m_initializing = True

        '' save the reference to our host application object.
        m_host = theHost

        m_isDirty = False
        m_initializing = False

    End Sub

    ''' <summary>
    ''' Lets the host ask whether Apply is needed; True only after a user-driven checkbox change not
    ''' yet applied.
    ''' </summary>
    Public ReadOnly Property Dirty() As Boolean _
    Implements ElnetoInterfaceEngine.IModulePropAPI.Dirty

        Get
            Return m_isDirty
        End Get
    End Property

    ''' <summary>
    ''' Write-only: the host can enable or disable the page but cannot read the state back.
    ''' </summary>
    Public WriteOnly Property Enabled() As Boolean _
    Implements ElnetoInterfaceEngine.IModulePropAPI.Enabled

        Set(ByVal Value As Boolean)

            On Error GoTo ErrorHandler

            Dim childControl As Object
            Dim theStep As Integer

            theStep = 2

            '' enable and disable controls as appropriate.
            For Each childControl In Me.Controls
                ' Me.Controls holds only direct children, so nested controls follow their
                ' container's Enabled state rather than being set one by one; the property is set
                ' late-bound because childControl is typed Object.
                childControl.Enabled = Value
            Next

            Exit Property

ErrorHandler:
            YSUtil_MsgBox("Error occurred at line " & theStep & ".  " & _
                           "Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFPro.Enabled")

        End Set
    End Property

    Public Sub Apply() Implements ElnetoInterfaceEngine.IModulePropAPI.Apply
        '// applies the property state to the engine.

        On Error GoTo ErrorHandler

        ' Booleans are stored as their string form under the application title and the
        ' SaveAsPDFPro section; LoadValues and UC1_GotFocus read the same key names back, so the
        ' names must stay in step.
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", chkExceptionSuppressWarningsWanted.Checked)
        ' The stored key name differs from the checkbox name; readers must use
        ' ExceptionSuppressSuccessWanted.
        SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", chkExceptionsSuppressSuccessPromptsWanted.Checked)

        '// save is complete.
        m_isDirty = False

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred. Reason: " & Err.Description, , "SaveAsPDFPro.Apply")

    End Sub

    ''' <summary>
    ''' Public, so callers outside the Load handler can reload; when called while m_initializing is
    ''' False, any checkbox whose value changes fires SetDirty.
    ''' </summary>
    Public Sub LoadValues()

        '// load all the values.

        On Error GoTo ErrorHandler

        Dim theStep As Integer

        '' load registry values.

        chkExceptionsSuppressSuccessPromptsWanted.Checked = CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", CStr(False)))
        ' A missing key falls back to the string form of False, which CBool turns back into False,
        ' so a first run shows both boxes unchecked.
        chkExceptionSuppressWarningsWanted.Checked = CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", CStr(False)))

        '' initialize settings for UI flow
        vsIndexTab1.SelectedIndex = 0

        ' Resets the wait cursor in case a caller set one before loading.
        System.Windows.Forms.Cursor.Current = Cursors.Default

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description & "  LastLineNumber: " & theStep, , "SaveAsPDFPro.LoadValues")

    End Sub

    ''' <summary>
    ''' Simple request-reply channel from the host: unknown messages are answered with "ok".
    ''' </summary>
    Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String _
        Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage

        SendPropMessage = "ok"

        ' Clears the remembered help text so the next hot-help request is not treated as a repeat.
        If theMessage = "ResetHelpText" Then
            m_lastHotHelp = ""
            Exit Function
        End If

        ' Answers "yes" when the stored SavePath is empty or only blanks, and "ok" otherwise; Trim
        ' makes a value such as three spaces count as empty.
        If theMessage = "ModuleConfiguredCorrectly" Then
            Dim savePath As String
            savePath = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "SavePath", "")
            If Trim(savePath) = "" Then
                SendPropMessage = "yes"
            End If
            Exit Function
        End If

    End Function


#End Region

#Region "Module specific methods"

    ''' <summary>
    ''' Each of the four edit buttons passes a fixed tag; the same strings are matched in
    ''' EditButtonRule's defaults and in the FindByTag lookups of the conversion handlers, so a
    ''' change must be made in all places.
    ''' </summary>
    Private Sub cmdEditToolbarButtonSaveAsPDF_Click(sender As Object, e As EventArgs) Handles cmdEditToolbarButtonSaveAsPDF.Click
        EditButtonRule("Save As PDF (toolbar button)")
    End Sub

    Private Sub cmdEditToolbarButtonSaveAsPDFPortfolio_Click(sender As Object, e As EventArgs) Handles cmdEditToolbarButtonSaveAsPDFPortfolio.Click
        EditButtonRule("Save As PDF Portfolio (toolbar button)")
    End Sub

    Private Sub cmdBatchModeEditRuleMonolithic_Click(sender As Object, e As EventArgs) Handles cmdBatchModeEditRuleMonolithic.Click
        EditButtonRule("Windows Monolithic Conversion (options button)")
    End Sub

    Private Sub cmdBatchModeEditRulePDFPortfolio_Click(sender As Object, e As EventArgs) Handles cmdBatchModeEditRulePDFPortfolio.Click
        EditButtonRule("Windows PDF Portfolio Conversion (options button)")
    End Sub

    ''' <summary>
    ''' Loads all rules, finds or creates the one with the given tag, shows it in the rule editor,
    ''' and saves the whole collection only if the editor is accepted.
    ''' </summary>
    Private Sub EditButtonRule(ruleName As String)
        Dim iRule As Integer
        Dim rule As SaveAsPDFShared.CRule
        Dim rules As SaveAsPDFShared.CRules
        Dim theRuleExists As Boolean
        Dim theRuleIsNew As Boolean

        On Error GoTo ErrorHandler

        Dim theStep As Integer = 2

        rules = New SaveAsPDFShared.CRules
        ' If the rules cannot be loaded the method returns silently without opening the editor.
        If rules.Load("") = False Then
            Exit Sub
        End If

        rule = Nothing
        theRuleIsNew = False
        theRuleExists = False

        ' If two rules share a tag, the first one wins. rule is reset on each miss, so it is
        ' Nothing after the loop unless a match was found.
        For iRule = 0 To rules.Count - 1

            rule = rules.Item(iRule)
            If rule.Tag = ruleName Then
                theRuleExists = True
                Exit For
            End If
            rule = Nothing

        Next iRule

        If Not theRuleExists Then
            ' A missing rule is built in memory and enabled; its options depend on which button
            ' asked for it.
            rule = New SaveAsPDFShared.CRule
            rule.Enabled = True
            ' The new id is one past the current count, e.g. with 3 rules loaded the new rule gets
            ' RuleId 4.
            rule.RuleId = rules.Count + 1
            rule.Tag = ruleName
            If ruleName = "Save As PDF (toolbar button)" Then
                rule.PDFFileOptionsSaveAllAsOneWanted = True
            Else
                If ruleName = "Save As PDF Portfolio (toolbar button)" Then
                    ' The portfolio toolbar rule turns off the save-all-as-one option explicitly
                    ' and turns on portfolio output instead.
                    rule.PDFFileOptionsSaveAllAsOneWanted = False
                    rule.PDFFileOptionsPortfolioWanted = True
                Else
                    If ruleName = "Windows Monolithic Conversion (options button)" Then
                        rule.PDFFileOptionsMonolithicFileWanted = True
                    Else
                        If ruleName = "Windows PDF Portfolio Conversion (options button)" Then
                            rule.PDFFileOptionsPortfolioWanted = True
                        End If
                    End If
                End If
            End If
            theRuleIsNew = True
        End If

        ' rule is never Nothing here: it is either the match from the loop or the new rule just
        ' built.
        WriteToLog("EditButtonRule", "Rule: " & rule.Tag & "; IsNew: " & theRuleIsNew)

        '// put SaveAsPDFPro in edit mode
        Dim frmEditRule As frmEditRule = New frmEditRule()
        Dim tmpResult As System.Windows.Forms.DialogResult
        frmEditRule.LangStrings = m_langStrings
        ' The editor gets the host's engine late-bound; without a host set, this raises an error
        ' and the handler shows it.
        frmEditRule.Engine = m_host.engine

        frmEditRule.Rule = rule
        frmEditRule.RuleIsNew = theRuleIsNew

        ' Modal, so execution waits here until the editor closes and its Result can be checked.
        tmpResult = frmEditRule.ShowDialog()

        ' Either the standard dialog result or the form's own Result counts as acceptance. A new
        ' rule joins the collection only here, so cancelling a new rule stores nothing. Edits to
        ' an existing rule are also not stored on cancel, because rules is loaded fresh into a
        ' local on each call and only saved here.
        If tmpResult = Windows.Forms.DialogResult.OK Or frmEditRule.Result = MsgBoxResult.Ok Then
            If theRuleIsNew Then
                rules.Add(rule)
            End If

            ' The whole collection is written, so any new rule added just above and any edits to
            ' an existing one are kept together.
            rules.Save("")
        End If

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFProProp.EditButtonRule")

    End Sub

    ''' <summary>
    ''' Lets the user pick existing files and combine them into the PDF Portfolio file named by the
    ''' portfolio options-button rule.
    ''' </summary>
    Private Sub cmdPDFPortfolioConversions_Click(sender As Object, e As EventArgs) Handles cmdPDFPortfolioConversions.Click
        '' Converting already existing files to a PDF Portfolio
        Dim filesToConvert As List(Of String) = Nothing

        On Error GoTo ErrorHandler

        filesToConvert = LoadFilesToConvert()

        ' Nothing means the dialog was cancelled or failed; an empty list also stops the run.
        If filesToConvert Is Nothing Then
            Exit Sub
        End If
        If filesToConvert.Count < 1 Then
            Exit Sub
        End If

        Dim tmpRules As SaveAsPDFShared.CRules

        tmpRules = New SaveAsPDFShared.CRules

        If tmpRules.Load("") = False Then
            Exit Sub
        End If

        '//find our ofa rule
        Dim theRule As SaveAsPDFShared.CRule = tmpRules.FindByTag("Windows PDF Portfolio Conversion (options button)")

        ' The rule is only created by the matching edit button, so it must be edited once before
        ' this conversion can run.
        If theRule Is Nothing Then
            YSUtil_MsgBox("Error occurred.  Could not find rule Windows PDF Portfolio Conversion (options button)", , "SaveAsPDFPro.cmdPDFPortfolioConversionsClick")
            Exit Sub
        End If

        Dim saveSuccessful As Boolean = False

        ' With no portfolio file name set, nothing is converted, saveSuccessful stays False and
        ' the method ends without a message.
        If theRule.PortfolioSettingsPDFPortfolioFileName <> "" Then
            '' Do a Save To PDF Portfolio
            Dim saveOutlookApp As Microsoft.Office.Interop.Outlook.Application
            Dim saveNameSpace As Microsoft.Office.Interop.Outlook.NameSpace
            Dim saveRdoSession As Redemption.RDOSession
            Dim saveEngine As ElnetoInterfaceEngine.IEngineAPI
            Dim processPDF As CProcessPDF

            saveOutlookApp = m_host.OutlookApplication
            saveNameSpace = saveOutlookApp.GetNamespace("MAPI")

            ' The COM object created from this ProgID is given the MAPI object of Outlook's
            ' namespace so that processing works on the same Outlook session as the host.
            saveRdoSession = CreateObject("SSOutlook.SSRDOSession")
            saveRdoSession.MAPIOBJECT = saveNameSpace.MAPIOBJECT
            saveEngine = m_host.engine

            processPDF = New CProcessPDF
            processPDF.ProcessInfo.RdoSession = saveRdoSession
            processPDF.ProcessInfo.Engine = saveEngine
            processPDF.ProcessInfo.Rule = theRule
            ' CProcessPDF reads its session, engine and rule from ProcessInfo, so all three are
            ' set before the save call.
            saveSuccessful = processPDF.SaveToPDFPortfolio(theRule.PortfolioSettingsPDFPortfolioFileName, filesToConvert)
            processPDF.Dispose()

            saveEngine = Nothing
            saveRdoSession = Nothing
            saveNameSpace = Nothing
            saveOutlookApp = Nothing
        End If

        ' The rule's last-used time is stamped and stored only after a successful conversion.
        If saveSuccessful Then
            theRule.DateLastUsed = Now()
            tmpRules.Save("")
        End If

        theRule = Nothing

        tmpRules = Nothing

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFProProp.cmdGeneralConversions.Click")

    End Sub

    ''' <summary>
    ''' Same flow as the portfolio handler, but uses the monolithic options-button rule and writes
    ''' all chosen files into the single PDF it names.
    ''' </summary>
    Private Sub cmdGeneralConversions_Click(sender As Object, e As EventArgs) Handles cmdGeneralConversions.Click
        '' Converting already existing files to PDF
        '// Word,TXT,Excel,PNG,BMP,JPEG,TIFF,HTML files
        Dim filesToConvert As List(Of String) = Nothing

        On Error GoTo ErrorHandler

        filesToConvert = LoadFilesToConvert()

        If filesToConvert Is Nothing Then
            Exit Sub
        End If
        If filesToConvert.Count < 1 Then
            Exit Sub
        End If

        Dim tmpRules As SaveAsPDFShared.CRules

        tmpRules = New SaveAsPDFShared.CRules

        If tmpRules.Load("") = False Then
            Exit Sub
        End If

        '// find an appropriate rule
        Dim theRule As SaveAsPDFShared.CRule = tmpRules.FindByTag("Windows Monolithic Conversion (options button)")

        If theRule Is Nothing Then
            YSUtil_MsgBox("Error occurred.  Could not find rule Windows Monolithic Conversion (options button)", , "SaveAsPDFProProp.cmdGeneralConversions.Click")
            Exit Sub
        End If

        Dim saveSuccessful As Boolean = False

        ' An empty monolithic file name skips conversion and leaves the rules unsaved.
        If theRule.PDFFileOptionsMonolithicFileName <> "" Then
            '' Do a Save To Monolithic File
            Dim saveOutlookApp As Microsoft.Office.Interop.Outlook.Application
            Dim saveNameSpace As Microsoft.Office.Interop.Outlook.NameSpace
            Dim saveRdoSession As Redemption.RDOSession
            Dim saveEngine As ElnetoInterfaceEngine.IEngineAPI
            Dim processPDF As CProcessPDF

            saveOutlookApp = m_host.OutlookApplication
            saveNameSpace = saveOutlookApp.GetNamespace("MAPI")

            saveRdoSession = CreateObject("SSOutlook.SSRDOSession")
            saveRdoSession.MAPIOBJECT = saveNameSpace.MAPIOBJECT
            saveEngine = m_host.engine

            processPDF = New CProcessPDF
            processPDF.ProcessInfo.RdoSession = saveRdoSession
            processPDF.ProcessInfo.Engine = saveEngine
            processPDF.ProcessInfo.Rule = theRule
            ' Conversion happens only when the rule names an output file; the result decides
            ' whether the rules are saved below.
            saveSuccessful = processPDF.SaveToMonolithicPDFFile(theRule.PDFFileOptionsMonolithicFileName, filesToConvert)
            processPDF.Dispose()

            saveEngine = Nothing
            saveRdoSession = Nothing
            saveNameSpace = Nothing
            saveOutlookApp = Nothing
        End If

        If saveSuccessful Then
            theRule.DateLastUsed = Now()
            tmpRules.Save("")
        End If

        theRule = Nothing

        tmpRules = Nothing

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFProProp.cmdGeneralConversions.Click")

    End Sub

    ''' <summary>
    ''' Shows a multi-select file dialog and returns the chosen paths, or Nothing on cancel or
    ''' error.
    ''' </summary>
    Private Function LoadFilesToConvert() As List(Of String)

        Dim openDlgResult As System.Windows.Forms.DialogResult
        Dim filesListToReturn As List(Of String) = Nothing

        On Error GoTo ErrorHandler

        '// if there was a problem, presume we can't use this function
        LoadFilesToConvert = Nothing

        OpenFileDialog1.Multiselect = True

        ' My Documents is only the fallback; a stored last-used folder overrides it just below.
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        '//Get the last stored folder-path
        Dim mruFolderPath As String
        mruFolderPath = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "GeneralConversionsMRUPath", "")
        If mruFolderPath <> "" Then
            OpenFileDialog1.InitialDirectory = mruFolderPath
        End If

        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.Title = "Select Files To Convert"
        OpenFileDialog1.Filter = "All Convertible Files (*.pdf; *.docx; *.html; *.txt; *.png; *.bmp; *.jpg; *.tiff)|*.pdf; *.docx; *.html; *.txt; *.png; *.bmp; *.jpg; *.tiff"
        ' Only files that exist can be chosen, so callers do not check existence themselves.
        OpenFileDialog1.CheckFileExists = True

        ' On cancel the If below is skipped and execution falls into the ErrorHandler label, which
        ' returns Nothing.
        openDlgResult = OpenFileDialog1.ShowDialog

        If openDlgResult = Windows.Forms.DialogResult.OK Then

            filesListToReturn = New List(Of String)

            Dim filesLoaded As Integer = 1
            For Each _fileName As String In OpenFileDialog1.FileNames
                filesListToReturn.Add(_fileName)
                WriteToLog("cmdChooseFiles.Click", "Adding Filename " & _fileName)
                ' Only the first selected file's folder is remembered, since a multi-select comes
                ' from one folder; it is saved once per selection.
                If filesLoaded = 1 Then
                    mruFolderPath = System.IO.Path.GetDirectoryName(_fileName)
                    SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "GeneralConversionsMRUPath", mruFolderPath)
                End If
                filesLoaded += 1
            Next

            Return filesListToReturn
        End If

ErrorHandler:

        Return Nothing
    End Function


    ''' <summary>
    ''' Opens the rules grid modelessly; clearing the local reference does not close the window,
    ''' which lives on after this handler returns.
    ''' </summary>
    Private Sub cmdShowRules_Click(sender As Object, e As EventArgs) Handles cmdShowRules.Click

        Dim frmGridRules As frmGridRules = New frmGridRules()

        '' Pass the engine object that we got when we were created.
        frmGridRules.LangStrings = m_langStrings
        ' Late binding is case-insensitive, so Engine here and engine elsewhere reach the same
        ' host member.
        frmGridRules.Engine = m_host.Engine
        frmGridRules.Show()
        frmGridRules = Nothing

    End Sub

    ''' <summary>
    ''' Asks where to save, then reloads the current rules and writes them to that XML file as a
    ''' backup.
    ''' </summary>
    Private Sub cmdBackup_Click(sender As Object, e As EventArgs) Handles cmdBackup.Click
        On Error GoTo ErrorHandler
        Dim savedFileName As String
        Dim boolSuccess As Boolean
        Dim tmpRules As SaveAsPDFShared.CRules
        Dim msgText As String
        Dim suggestedSavePath As String

        '// get a suggested save path
        suggestedSavePath = YSUtil_GetAppDataFolder(False) & "SaveAsPDFPro - Backup - " & Date.Today.ToString("yyyy-MM-dd") & ".xml"
        savedFileName = SaveAsXML(suggestedSavePath)

        ' An empty result means the save dialog was cancelled or failed, so no backup is
        ' attempted.
        If savedFileName <> "" Then
            tmpRules = New SaveAsPDFShared.CRules
            boolSuccess = tmpRules.Load("")
            If boolSuccess = False Then
                MsgBox("Could not load the rules.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
                Exit Sub
            End If

            ' The success message goes only to the log, not to the user; a failure is shown as a
            ' message box.
            boolSuccess = tmpRules.Save(savedFileName)
            If boolSuccess = False Then
                MsgBox("Warning: Could not backup the rules. Please try with a different folder or file name.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
            Else
                msgText = "cmdBackup.Click"
                Dim newMessage As String
                newMessage = "Successfully backed up " & tmpRules.Count & " Save As PDF Pro rules"
                WriteToLog(msgText, newMessage)
            End If

        End If

        Exit Sub

ErrorHandler:
        Dim displayMsg As String
        displayMsg = "Error occurred.  Reason: " & Err.Description
        Call YSUtil_MsgBox(displayMsg, MsgBoxResult.Ok, "SaveAsPDFProProp.cmdBackup")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns the path chosen in the save dialog, or an empty string on cancel or error; savePath
    ''' only seeds the suggested folder and file name and is not changed.
    ''' </summary>
    Public Function SaveAsXML(ByRef savePath As String) As String
        On Error GoTo ErrorHandler
        SaveAsXML = ""
        Dim suggestedFolder As String
        Dim suggestedFileName As String
        Dim mruFolderPath As String

        '//Get the last stored folder-path
        mruFolderPath = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "SaveAsMRUPath", "")

        '// derive some suggestions from the registry value and suggested path
        suggestedFolder = System.IO.Path.GetDirectoryName(savePath)
        suggestedFileName = System.IO.Path.GetFileName(savePath)

        '// set up saving dialog
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.AutoUpgradeEnabled = True
        SaveFileDialog1.CheckPathExists = True
        SaveFileDialog1.DefaultExt = "xml"
        SaveFileDialog1.FileName = suggestedFileName
        SaveFileDialog1.Filter = "All Files (*.xml)|*.xml"
        SaveFileDialog1.Title = "Choose where to save the backup file"
        ' The remembered folder wins over the folder of the suggested path.
        If mruFolderPath <> "" Then
            SaveFileDialog1.InitialDirectory = mruFolderPath
        Else
            SaveFileDialog1.InitialDirectory = suggestedFolder
        End If

        Dim saveDlgResult As System.Windows.Forms.DialogResult = SaveFileDialog1.ShowDialog
        If saveDlgResult = Windows.Forms.DialogResult.OK Then
            SaveAsXML = SaveFileDialog1.FileName
            mruFolderPath = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "SaveAsMRUPath", mruFolderPath)
        End If
        Exit Function

ErrorHandler:
        SaveAsXML = ""
        MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFProProp.SaveAsXML")

    End Function

    ''' <summary>
    ''' Lets the user choose a backup XML file, loads its rules and writes them as the current
    ''' rules, reporting the count restored.
    ''' </summary>
    Private Sub cmdRestore_Click(sender As Object, e As EventArgs) Handles cmdRestore.Click
        On Error GoTo ErrorHandler

        Dim loadedFrom As String
        Dim boolSuccess As Boolean
        Dim tmpRules As SaveAsPDFShared.CRules

        loadedFrom = LoadFromXML(YSUtil_GetAppDataFolder(False) & "SaveAsPDFProRules.xml")
        If loadedFrom <> "" Then
            WriteToLog("RibbonButtonRestore", "Restore requested of " & loadedFrom)

            tmpRules = New SaveAsPDFShared.CRules
            ' The file is fully loaded before anything is written, so a file that fails to load
            ' leaves the current rules untouched.
            boolSuccess = tmpRules.Load(loadedFrom)
            If boolSuccess = False Then
                MsgBox("Warning: Could not restore the rules. Please try with a different file.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
            Else
                '// save these rules over to the registry or default XML rules file.
                boolSuccess = tmpRules.Save("")
                If boolSuccess = False Then
                    MsgBox("Could not save the rules.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
                Else
                    MsgBox("Successfully restored " & tmpRules.Count & " rules.", MsgBoxStyle.OkOnly, "Save As PDF Pro")
                End If
            End If

        End If

        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxResult.Ok, "cmdRestore_Click.RibbonButtonRestore")

    End Sub

    ''' <summary>
    ''' Mirror of SaveAsXML for an open dialog: returns the chosen file path, or an empty string on
    ''' cancel or error, and updates the shared last-used folder.
    ''' </summary>
    Public Function LoadFromXML(ByVal suggestedPath As String) As String
        On Error GoTo ErrorHandler
        LoadFromXML = ""
        Dim suggestedFolder As String
        Dim suggestedFileName As String
        Dim mruFolderPath As String

        '//Get the last stored folder-path
        mruFolderPath = GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "SaveAsMRUPath", "")

        '// derive some suggestions from the registry value and suggested path
        suggestedFolder = System.IO.Path.GetDirectoryName(suggestedPath)
        suggestedFileName = System.IO.Path.GetFileName(suggestedPath)

        '// set up open dialog
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.AutoUpgradeEnabled = True
        OpenFileDialog1.CheckPathExists = True
        OpenFileDialog1.DefaultExt = "xml"
        ' Pre-fills the default rules file name from the suggested path so the user can accept it
        ' directly.
        OpenFileDialog1.FileName = suggestedFileName
        OpenFileDialog1.Filter = "All Files (*.xml)|*.xml"
        OpenFileDialog1.Title = "Choose the backup rules file to restore"
        If mruFolderPath <> "" Then
            OpenFileDialog1.InitialDirectory = mruFolderPath
        Else
            OpenFileDialog1.InitialDirectory = suggestedFolder
        End If


        Dim openDlgResult As System.Windows.Forms.DialogResult = OpenFileDialog1.ShowDialog
        If openDlgResult = Windows.Forms.DialogResult.OK Then
            LoadFromXML = OpenFileDialog1.FileName
            mruFolderPath = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            SaveSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "SaveAsMRUPath", mruFolderPath)
        End If
        Exit Function

ErrorHandler:
        LoadFromXML = ""
        MsgBox("Error occurred.  Reason: " & Err.Description, , "LoadFromXML.LoadFromXML")

    End Function

#End Region

    ''' <summary>
    ''' Applies the checkbox settings first, then opens a modeless, always-on-top process-now window
    ''' wired to the host's Outlook application and engine.
    ''' </summary>
    Private Sub cmdProcessNow2_Click(sender As Object, e As EventArgs) Handles cmdProcessNow2.Click
        On Error GoTo ErrorHandler

        '// make sure that user's selections are saved
        Apply()

        Dim _newProcessNow As New frmProcessNow

        _newProcessNow.OutlookApplication = m_host.OutlookApplication
        _newProcessNow.Engine = m_host.Engine

        ' TopMost keeps the window above the host while it stays modeless.
        _newProcessNow.TopMost = True
        _newProcessNow.Show()
        Exit Sub

ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, , "SaveAsPDFProProp.cmdProcessNow.Click")
    End Sub

    ''' <summary>
    ''' Re-reads both stored values each time the control gains focus, so changes saved elsewhere
    ''' show here; since m_initializing is False, any box whose value changes marks the page dirty
    ''' through SetDirty.
    ''' </summary>
    Private Sub UC1_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        chkExceptionsSuppressSuccessPromptsWanted.Checked = CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", CStr(False)))
        chkExceptionSuppressWarningsWanted.Checked = CBool(GetSetting(YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", CStr(False)))
    End Sub

End Class
