' Lets the user pick Outlook mail folders, which are stored in the application settings, or a
' directory of .msg and .eml files, and converts each message to PDF using the rule tagged for the
' button pressed. Both kinds of run share a pool of up to ten CProcessPDF processors, and each
' processor is driven by its own thread. The UI thread puts one job into _WorkStut and calls
' DoPDFQue, which claims a free busy slot and starts that slot's thread. The UI thread then waits
' until the thread has copied the job and cleared _WorkStutLock. Workers report back through
' Me.Invoke into UpdateFileName and UpdateFileCount, and UpdateCurrentIndex passes the next due
' job number to every processor. InitCProcessPDF must run before the first DoPDFQue, and
' DisposeCProcessPDF runs only after PROC_WAIT has seen every slot become free; all three use the
' same m_ProcessorCount test to choose between four and ten processors.
Imports System.Threading

Partial Class frmProcessNow
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
#Region "Declarations"
    ''' <summary>
    ''' Set once through OutlookApplication, otherwise taken from Engine.olApp in Load, or created
    ''' at the start of a run when still Nothing; OK and FormClosed drop the reference again.
    ''' </summary>
    Private m_olApp As Microsoft.Office.Interop.Outlook.Application
    ''' <summary>
    ''' Receives the Busy and Ready queue messages around each run, is copied into every job through
    ''' _WorkStut, and is handed to the rule editor.
    ''' </summary>
    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    ''' <summary>
    ''' Folders to convert, keyed by EntryId &amp; ":" &amp; StoreId, so the same folder cannot be
    ''' listed twice because Dictionary.Add throws on a repeated key. It is created in Load before
    ''' InitializeIt fills it, edited in place by PickOutlookFolders and written back by SaveIt.
    ''' </summary>
    Private m_synchronizeFolderList As Dictionary(Of String, ElnetoShared.CFolder)
    Private Const m_demoLimit As Integer = 10
    Private m_demoCount As Integer
    ''' <summary>
    ''' Set True when a run starts and False by either cancel button; the item loops test it after
    ''' each item and stop when it is False.
    ''' </summary>
    Private m_keepGoing As Boolean
    ''' <summary>
    ''' Directory chosen with the MSG folder button; DirectoryScan fills lstProcessNowFileList from
    ''' it, and the MSG run reads that list rather than this field.
    ''' </summary>
    Private m_MsgSourceFolder As String
    ''' <summary>
    ''' Filled in Load and read by number through YSUtil_GetHelpForControl for captions and
    ''' messages, e.g. 185 for the no-folders message and 186 and 187 for the folder progress
    ''' caption.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

    ' Multi-PDFs
    ' This array is visible to all threads
    Private ReadOnly _CProcessPDFBusy(11) As Boolean
    ''' <summary>
    ''' Reset to False by InitCProcessPDF at the start of each run, and set True by the cancel
    ''' buttons and again at PROC_WAIT. While it is True, UpdateFileName leaves the labels alone, so
    ''' late finishers do not overwrite the wait message.
    ''' </summary>
    Private _CancelConversion As Boolean
    ''' <summary>
    ''' Success total for the current run, reset by InitCProcessPDF and incremented only in
    ''' UpdateFileCount. That method runs on the UI thread through Me.Invoke, so workers never
    ''' change the totals themselves.
    ''' </summary>
    Private _TotalPDFCount As Integer
    ''' <summary>
    ''' Failure total, kept the same way as _TotalPDFCount; a value above 0 switches the end-of-run
    ''' message from success to warning.
    ''' </summary>
    Private _TotalPDFErrorCount As Integer
    Private _ProcessingMultiPDFBusy As Boolean
    ''' <summary>
    ''' Number of the next job due, 1 at the start of each run; a finished job sets it to its own
    ''' number plus one through UpdateCurrentIndex, and each worker reads it when it takes a job.
    ''' </summary>
    Private _NextIndexToComplete As Integer
    ''' <summary>
    ''' Total processor time over all CPUs; DoPDFQue polls it through GetCPUPercent and holds back a
    ''' new job while the reading is above 80.
    ''' </summary>
    Private ReadOnly _CPU As New PerformanceCounter("Processor", "% Processor Time", "_Total")

    ''' <summary>
    ''' One thread per slot. ProcessPDFFileN replaces the field each time its slot takes a job, so
    ''' it always holds the latest worker of that slot.
    ''' </summary>
    Private _CProcessPDFPro1Thread As Threading.Thread
    Private _CProcessPDFPro2Thread As Threading.Thread
    Private _CProcessPDFPro3Thread As Threading.Thread
    Private _CProcessPDFPro4Thread As Threading.Thread
    Private _CProcessPDFPro5Thread As Threading.Thread
    Private _CProcessPDFPro6Thread As Threading.Thread
    Private _CProcessPDFPro7Thread As Threading.Thread
    Private _CProcessPDFPro8Thread As Threading.Thread
    Private _CProcessPDFPro9Thread As Threading.Thread
    Private _CProcessPDFPro10Thread As Threading.Thread
    ''' <summary>
    ''' Handoff flag between the UI thread and the workers. The run loop sets it True before filling
    ''' _WorkStut, and the worker that takes the job sets it False only after copying every field,
    ''' so the loop cannot overwrite _WorkStut while a worker is still reading it.
    ''' </summary>
    Private _WorkStutLock As Boolean = False
    ''' <summary>
    ''' The single job record shared by all slots. It can hold only one job at a time, which is why
    ''' both run loops wait on _WorkStutLock after every DoPDFQue call.
    ''' </summary>
    Private _WorkStut As New SaveAsPDFPro.CProcessPDF.PassProccesStut
    ''' <summary>
    ''' Processors 1 to 4 are always created by InitCProcessPDF, and 5 to 10 only when
    ''' m_ProcessorCount is above 4. Each processor is used only by the worker thread of the slot
    ''' with the same number.
    ''' </summary>
    Private WithEvents CProcessPDFPro1 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro2 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro3 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro4 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro5 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro6 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro7 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro8 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro9 As SaveAsPDFPro.CProcessPDF
    Private WithEvents CProcessPDFPro10 As SaveAsPDFPro.CProcessPDF
#End Region
#Region "Properties"
    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Engine = m_engine
        End Get
        Set(ByVal Value As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = Value
        End Set
    End Property

    ''' <summary>
    ''' Later assignments are ignored while m_olApp is set; the property takes a value again only
    ''' after OK or FormClosed has cleared the field.
    ''' </summary>
    WriteOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Set(ByVal Value As Microsoft.Office.Interop.Outlook.Application)
            If m_olApp Is Nothing Then
                m_olApp = Value
            End If
        End Set
    End Property
#End Region
	''' <summary>
	''' Lowers TopMost so the folder picker can appear over this form, then lets PickOutlookFolders
	''' edit m_synchronizeFolderList in place. LoadIt redraws the list only when the picker reports
	''' success, and nothing is saved until OK or a run calls SaveIt.
	''' </summary>
	Private Sub cmdSingleFolder_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
        On Error GoTo PROC_ERR
        Dim pickedName As String
        Dim cExtProperties As ElnetoShared.CExtendedMAPIProperties

        Me.TopMost = False

        ' Displays the OL profile to get the user to pick the folder
        cExtProperties = New ElnetoShared.CExtendedMAPIProperties
        pickedName = ""
        ' Text 184 from the language strings is passed to the picker together with the shared
        ' dictionary; pickedName starts empty.
        If cExtProperties.PickOutlookFolders(m_olApp, False, m_synchronizeFolderList, ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 184), pickedName) Then
            LoadIt()
        End If
        cExtProperties = Nothing
        Me.TopMost = True
        Exit Sub
PROC_ERR:
        ' Any error in the picker ends up here; the message caption names the handler so that
        ' single-folder and multi-folder failures can be told apart.
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, CType(0, MsgBoxResult), "SaveAsPDFPro.ProcessNow.ChooseSingleFolder")
        Err.Clear()

    End Sub
	
	''' <summary>
	''' Same as cmdSingleFolder_Click, except that True is passed as the second PickOutlookFolders
	''' argument and the error caption differs.
	''' </summary>
	Private Sub cmdMultiFolders_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolder.Click
        On Error GoTo PROC_ERR
        Dim pickedName As String
        Dim cExtProperties As ElnetoShared.CExtendedMAPIProperties

        Me.TopMost = False

        ' Displays the OL profile to get the user to pick the folder
        cExtProperties = New ElnetoShared.CExtendedMAPIProperties
        pickedName = ""
        If cExtProperties.PickOutlookFolders(m_olApp, True, m_synchronizeFolderList, ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 184), pickedName) Then
            LoadIt()
        End If
        cExtProperties = Nothing
        Me.TopMost = True
        Exit Sub
PROC_ERR:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, CType(0, MsgBoxResult), "SaveAsPDFPro.ProcessNow.ChooseMultiFolder")
        Err.Clear()

    End Sub
	
	''' <summary>
	''' Rebuilds the folder list from the settings SaveIt wrote. ProcessNowFolderCount gives n, and
	''' entries 0 to n-1 are read as ProcessNowFolderName, ProcessNowFolderEntryId and
	''' ProcessNowFolderStoreId with the index appended. With no saved count the default "0" runs
	''' the loop zero times, and entries beyond the count are never read, so leftovers from a longer
	''' earlier list are ignored.
	''' </summary>
	Private Sub InitializeIt()
        Dim index As Integer
        Dim count As Integer
        Dim cFolder As ElnetoShared.CFolder

        count = CInt(GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderCount", CStr(0)))
        For index = 0 To count - 1

            cFolder = New ElnetoShared.CFolder
            cFolder.Name = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderName" & CStr(index), "")
            cFolder.EntryId = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderEntryId" & CStr(index), "")
            cFolder.StoreId = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderStoreId" & CStr(index), "")
            ' The key joins the entry and store IDs, e.g. "A1" and "S9" give "A1:S9". A repeated
            ' key makes Add throw, and with no handler in this method the exception passes out to
            ' Load.
            m_synchronizeFolderList.Add(cFolder.EntryId & ":" & cFolder.StoreId, cFolder)
            cFolder = Nothing
        Next index
    End Sub
	
	''' <summary>
	''' Shows each folder's Name in dictionary enumeration order, which is the order SaveIt writes,
	''' and restores the sort field and direction. With no saved sort it falls back to ReceivedTime,
	''' ascending.
	''' </summary>
	Private Sub LoadIt()
        Dim combinedEntryName As KeyValuePair(Of String, ElnetoShared.CFolder)
        Dim cFolder As ElnetoShared.CFolder

        'Turn off the column header
        lstProcessNow.ColumnHeaders = False

        'Allow control to extend column to adjust to control width
        lstProcessNow.ExtendRightColumn = True

        'Clear the lstFolders list
        lstProcessNow.ClearItems()

        '  list the first item
        For Each combinedEntryName In m_synchronizeFolderList
            cFolder = combinedEntryName.Value
            lstProcessNow.AddItem(cFolder.Name)
        Next

        '  list the sort information
        CBSort.Text = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "SortOrder", "ReceivedTime")
        ' The setting is stored by SaveIt as Boolean.ToString(), that is "True" or "False", which
        ' CBool reads back.
        ChkDescendingSort.Checked = CBool(GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "DescendingSort", "False"))

    End Sub

    ''' <summary>
    ''' Writes the count first and then one numbered triple per folder, numbering from 0 in
    ''' enumeration order so InitializeIt can read them back by index; index starts at 0 because a
    ''' local Integer starts at 0. Also saves the sort choice. cmdProcessNow_Click calls this before
    ''' every run, so the run and the saved state agree.
    ''' </summary>
    Private Sub SaveIt()
        Dim index As Integer
        Dim combinedEntryName As KeyValuePair(Of String, ElnetoShared.CFolder)
        Dim cFolder As ElnetoShared.CFolder

        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderCount", CStr(m_synchronizeFolderList.Count))
        For Each combinedEntryName In m_synchronizeFolderList
            cFolder = combinedEntryName.Value
            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderName" & CStr(index), cFolder.Name)
            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderEntryId" & CStr(index), cFolder.EntryId)
            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ProcessNowFolderStoreId" & CStr(index), cFolder.StoreId)
            index = index + 1
        Next

        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "SortOrder", CBSort.Text)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "DescendingSort", ChkDescendingSort.Checked.ToString())

    End Sub
	
    ''' <summary>
    ''' Persists the folder list and sort choice before closing; cmdMsgOK_Click_Click below does the
    ''' same for the other OK button.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        SaveIt()
        '  release OL
        'UPGRADE_NOTE: Object m_olApp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        m_olApp = Nothing
        Me.Close()
    End Sub
    Private Sub cmdMsgOK_Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMsgOK_Click.Click

        SaveIt()
        '  release OL
        'UPGRADE_NOTE: Object m_olApp may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        m_olApp = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the theme and the language strings before the captions are set, because
    ''' SetControlsWithLocalStrings reads m_langStrings. When neither an Outlook object nor an
    ''' Engine was supplied, the message is shown but loading goes on, and a later run creates its
    ''' own Outlook Application.
    ''' </summary>
    Private Sub frmProcessNow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ElnetoShared.CYSUtil.YSUtil_SetTheme(Me)
        ElnetoShared.CYSUtil.YSUtil_LoadLanguageStrings(m_langStrings, "SaveAsPDFPro")
        SetControlsWithLocalStrings()

        If m_olApp Is Nothing Then
            If m_engine Is Nothing Then
                ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  No valid Outlook object was found.", MsgBoxResult.Ok, "ProcessNow.Load")
            Else
                m_olApp = Engine.olApp
            End If
        End If

        '  clear the controls
        lstProcessNow.ClearItems()

        'create a new collection object
        m_synchronizeFolderList = New Dictionary(Of String, ElnetoShared.CFolder)
        ' The dictionary must exist before InitializeIt adds to it and before LoadIt enumerates
        ' it.
        InitializeIt()
        LoadIt()
    End Sub
	
	''' <summary>
	''' Drops the form's references to the folder list, Outlook and the language strings once the
	''' window has closed.
	''' </summary>
	Private Sub frmProcessNow_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        m_synchronizeFolderList = Nothing
        m_olApp = Nothing
        m_langStrings = Nothing
    End Sub

    ''' <summary>
    ''' Captions come from numbered language entries. FrameFolder is assigned twice, so it ends up
    ''' showing entry 107.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()

        Me.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 100)
        Me.cmdProcessNow.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 104)
        Me.FrameFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 106)
        Me.FrameFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 107)
        Me.cmdOK.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 108)
        Me.cmdSingleFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 270)
        Me.cmdMultiFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 282)

    End Sub

    ''' <summary>
    ''' Escape (ASCII 27) closes the form. The key is written back unchanged, and only a NUL
    ''' character (KeyAscii 0) is marked as handled.
    ''' </summary>
    Private Sub frmProcessNow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            Me.Close()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        'UPGRADE_NOTE: KeyAscii was upgraded to eventArgs.KeyChar. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="C198B5C1-B42F-4EEC-9E97-1D7D60FC9391"'
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets both stop flags: the item loops leave on _CancelConversion right after the current
    ''' handoff, and on m_keepGoing after each item. The click is handled during a run only because
    ''' the run loops call DoEvents, and the DoEvents here repaints the label at once.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_keepGoing = False
        _CancelConversion = True
        lblEmailAddress.Text = "Shuting down conversion"
        Application.DoEvents()
        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("cmdCancel", "Cancel requested...")
    End Sub
    ''' <summary>
    ''' MSG-run counterpart of cmdCancel_Click; it reports on lblMsgProgress instead of
    ''' lblEmailAddress.
    ''' </summary>
    Private Sub cmdMSGCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMSGCancel.Click
        m_keepGoing = False
        _CancelConversion = True
        lblMsgProgress.Text = "Shuting down conversion"
        Application.DoEvents()
        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("cmdCancel", "Cancel requested...")
    End Sub

    ''' <summary>
    ''' Opens the rule editor on the rule tagged for the folder run, and creates that rule if it is
    ''' missing. TopMost is lowered so the dialog is not hidden behind this form.
    ''' </summary>
    Private Sub cmdEditRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditRule.Click
        Me.TopMost = False
        EditButtonRule("Windows PDF Process Now Conversion (options button)")
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Same as cmdEditRule_Click for the rule tagged for the MSG file run.
    ''' </summary>
    Private Sub cmdEditMsgRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditMsgRule.Click
        Me.TopMost = False
        EditButtonRule("Windows PDF Process MSG Now Conversion (options button)")
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Converts every mail item in the chosen Outlook folders with the rule tagged "Windows PDF
    ''' Process Now Conversion (options button)". It announces Busy, saves the settings and opens an
    ''' RDO session on Outlook's MAPI session. It then walks the folders and their sorted items and
    ''' hands each MailItem to a free worker through _WorkStut and DoPDFQue. Every exit from the
    ''' loops meets at PROC_WAIT, which waits for the running workers before disposing the
    ''' processors and reporting totals; PROC_READY and PROC_ERR both send Ready again.
    ''' </summary>
    Private Sub cmdProcessNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcessNow.Click
        Dim outlookFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim folderItems As Microsoft.Office.Interop.Outlook.Items
        Dim item As Microsoft.Office.Interop.Outlook.MailItem
        Dim oNS As Microsoft.Office.Interop.Outlook.NameSpace
        Dim folderCount As Integer
        Dim MailItemObject As Object
        Dim mailOK As Boolean
        Dim index As Integer
        Dim combinedEntryName As KeyValuePair(Of String, ElnetoShared.CFolder)
        Dim singleFolder As ElnetoShared.CFolder
        Dim okCounter As Integer
        Dim badCounter As Integer
        Dim pdfFileName As String = ""
        Dim saveString As String
        Dim processingRule As SaveAsPDFPro.SaveAsPDFShared.CRule
        Dim rules As SaveAsPDFPro.SaveAsPDFShared.CRules
        Dim rdoSession As Redemption.RDOSession
        Dim rdoMail As Redemption.RDOMail
        Dim folderName As String
        Dim folderEntryId As String
        Dim folderStoreId As String
        Dim lastLine As Integer
        Dim saveAttachmentFolder As String = String.Empty
        Dim idx As Integer
        Dim nextJobIndex As Integer
        Dim sCount As Integer
        Dim renameKeywords As String
        Dim index1 As Integer

        On Error GoTo PROC_ERR

        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Busy")

        ' Saves the folder list and sort choice first, so the run works with exactly what is
        ' stored.
        SaveIt()

        'set the index
        index = 0

        'holds the full path picked in a save dialog
        saveString = ""

        'holds the PDF file name, without folder, for the current email
        pdfFileName = ""

        'Set the value of the globl FolderPromptForText option
        SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_FolderPromptForText = True

        'hide the dialog box
        Me.TopMost = False

        ' lastLine is a step marker that PROC_ERR reports as LastLineNumber. Its values are labels
        ' and some are reused; they are not real line numbers.
        lastLine = 2

        If m_olApp Is Nothing Then
            lastLine = 3
            ' Without a supplied Outlook object the run starts its own, so it can also work when
            ' Load found none.
            m_olApp = New Microsoft.Office.Interop.Outlook.Application
        End If
        oNS = m_olApp.GetNamespace("MAPI")
        ' The RDO session is given Outlook's own MAPIOBJECT so it works in the same logged-on MAPI
        ' session; this lets GetRDOObjectFromOutlookObject turn each Outlook item into an RDOMail
        ' further down.
        rdoSession = CreateObject("SSOutlook.SSRDOSession", "")
        rdoSession.MAPIOBJECT = oNS.MAPIOBJECT

        rules = New SaveAsPDFPro.SaveAsPDFShared.CRules
        ' Rules are loaded fresh on each run, so edits made through EditButtonRule are picked up.
        Call rules.Load("")

        ' FindByTag returns the first rule with exactly this Tag, or Nothing. Nothing sends
        ' control to the Else branch, which opens the editor instead of converting.
        processingRule = FindByTag("Windows PDF Process Now Conversion (options button)", rules)

        'did we find the rule?
        If Not processingRule Is Nothing Then
            ' DateLastUsed is stamped and saved before processing, and again after the workers
            ' finish.
            processingRule.DateLastUsed = Now
            Call rules.Save("")
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Batch Rule: " & processingRule.AsXML)

            '  intialize the count variables
            okCounter = 0
            badCounter = 0
            m_keepGoing = True

            cmdProcessNow.Enabled = False
            cmdCancel.Enabled = True

            folderCount = m_synchronizeFolderList.Count
            ' Starts at 1 to match the first job number handed out below.
            _NextIndexToComplete = 1

            lastLine = 24

            ' With no folders chosen the run skips straight to PROC_READY, before any processors
            ' exist, so there is nothing to wait for or dispose.
            If folderCount = 0 Then
                MsgBox(ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 185), , "Save As PDF Pro")
                Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "No Outlook folders chosen")
                GoTo PROC_READY
            End If

            lastLine = 26

            '  Get the sync source folders
            oNS = m_olApp.GetNamespace("MAPI")

            ' Initialize Process PDF Components Once for all folders
            SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount = Environment.ProcessorCount

            Call InitCProcessPDF()
            ' Job numbers continue across folders: two folders holding 3 mail items each give jobs
            ' 1 to 6.
            nextJobIndex = 1
            For Each combinedEntryName In m_synchronizeFolderList
                singleFolder = combinedEntryName.Value
                index = index + 1
                folderName = singleFolder.Name
                folderEntryId = singleFolder.EntryId
                folderStoreId = singleFolder.StoreId

                lastLine = 28
                '  get the Outlook folder
                On Error Resume Next
                outlookFolder = oNS.GetFolderFromID(folderEntryId)
                If outlookFolder Is Nothing Then
                    If folderStoreId <> "" Then
                        outlookFolder = oNS.GetFolderFromID(folderEntryId, folderStoreId)
                    End If
                    If outlookFolder Is Nothing Then
                        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Could not find folder " & folderName & ".  Skipping it...")
                    End If
                End If
                Err.Clear()
                'turn back on default handling of errors
                On Error GoTo PROC_ERR

                lastLine = 30
                If Not outlookFolder Is Nothing Then
                    'Check to see if it's email outlookFolder has email in it
                    If outlookFolder.DefaultItemType = Microsoft.Office.Interop.Outlook.OlItemType.olMailItem Or outlookFolder.DefaultItemType = Microsoft.Office.Interop.Outlook.OlItemType.olPostItem Then

                        'check to see if it is an email type of Folder
                        lastLine = 34
                        folderItems = outlookFolder.Items

                        '            Compose a string to hold the [field]='criteria' order clause

                        folderItems.Sort("[" & Trim(CBSort.Text) & "]", ChkDescendingSort.Checked)

                        lastLine = 35
                        ' Minimum is 1 and idx starts at 1. Maximum is the item count, or 2 when
                        ' the folder has 0 or 1 items, so Maximum always stays above Minimum.
                        ProgressBar1.Minimum = 1
                        lastLine = 36
                        If folderItems.Count > 1 Then
                            ProgressBar1.Maximum = folderItems.Count
                        Else
                            ProgressBar1.Maximum = 2
                        End If

                        ' roll through the items in this outlookFolder
                        idx = 1
                        ' The caption is text 186, the folder number, text 187, the folder count
                        ' and the folder name, e.g. the second of three folders named Inbox.
                        FrameFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 186) & CStr(index) & ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 187) & CStr(folderCount) & ": " & outlookFolder.Name
                        System.Windows.Forms.Application.DoEvents()

                        'For PDF Testing - Adds the fact that all email exists in Sent Items...
                        mailOK = False
                        If outlookFolder.Name = "Sent Items" Then
                            mailOK = True
                        End If

                        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Folder " & CStr(index) & " of " & CStr(folderCount) & ": " & outlookFolder.Name)

                        '   roll through the items
                        lastLine = 38
                        ' The count is read once. Items is indexed from 1, so index1 runs from 1
                        ' to sCount.
                        sCount = folderItems.Count
                        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Preparing to roll through " & CStr(sCount) & " items")
                        For index1 = 1 To sCount
                            MailItemObject = folderItems.Item(index1)
                            '  provide some feedback
                            lastLine = 39
                            ' idx equals index1 at the top of every pass, because both start at 1
                            ' and both advance once per completed pass.
                            ProgressBar1.Value = idx
                            ProgressBar1.Refresh()

                            System.Windows.Forms.Application.DoEvents()

                            '   give feedback and process the email, will need to modify for other Outlook object types
                            lastLine = 40
                            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Item " & CStr(index1) & " of " & CStr(sCount) & ": " & MailItemObject.Subject)

                            ' Only items whose type name is MailItem are converted; other item
                            ' types are released and skipped without being counted.
                            If ElnetoShared.CYSUtil.OutlookTypeName(MailItemObject) = "MailItem" Then
                                item = MailItemObject

                                rdoMail = rdoSession.GetRDOObjectFromOutlookObject(item)

                                ' Each of the three prompt blocks runs for every mail item while
                                ' its option is on. A chosen location updates the rule, which is
                                ' saved only when the folder or file really changed, so the choice
                                ' becomes the default for the next item. An empty answer from a
                                ' cancelled or failed prompt clears the rule and the folder and
                                ' jumps to PROC_WAIT, ending the whole run once the running jobs
                                ' finish.
                                If processingRule.PDFFileOptionsPromptBeforeFolderSaveWanted Then
                                    ' The suggested path is the rule's save folder followed by the
                                    ' name from PreparePDFFileName, and SaveAsPrompt splits it
                                    ' back into folder and file for the dialog.
                                    pdfFileName = PreparePDFFileName(rdoMail, processingRule)
                                    Dim defaultSaveFolder As String
                                    defaultSaveFolder = processingRule.PDFFileOptionsSaveFolder
                                    saveString = SaveAsPrompt(defaultSaveFolder & pdfFileName, "Choose where to save the PDF file")
                                    If saveString <> String.Empty Then
                                        ' The chosen path is split: its folder, passed through
                                        ' YSUtil_FixPath, becomes the rule's save folder, and its
                                        ' file name becomes this job's pdfFileName. When this
                                        ' prompt is off, pdfFileName stays empty and the job is
                                        ' handed over with an empty SavedFileName.
                                        processingRule.PDFFileOptionsSaveFolder = ElnetoShared.CYSUtil.YSUtil_FixPath(System.IO.Path.GetDirectoryName(saveString))
                                        pdfFileName = System.IO.Path.GetFileName(saveString)
                                        If processingRule.PDFFileOptionsSaveFolder <> defaultSaveFolder Then
                                            processingRule.DateModified = Now()
                                            processingRule.DateLastUsed = Now()
                                            Call rules.Save("")
                                        End If
                                    Else
                                        processingRule = Nothing
                                        outlookFolder = Nothing
                                        GoTo PROC_WAIT
                                    End If
                                End If

                                If processingRule.PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted Then
                                    Dim attachmentFolder As String
                                    attachmentFolder = processingRule.PDFFileOptionsSaveAttachmentsFolder
                                    ' FetchSaveAttachmentFolder is given the current attachment
                                    ' folder and returns the user's choice or an empty string.
                                    saveAttachmentFolder = SaveAsPDFPro.SaveAsPDFShared.GlobalShared.FetchSaveAttachmentFolder(attachmentFolder)
                                    If saveAttachmentFolder <> String.Empty Then
                                        processingRule.PDFFileOptionsSaveAttachmentsFolder = ElnetoShared.CYSUtil.YSUtil_FixPath(saveAttachmentFolder)
                                        If processingRule.PDFFileOptionsSaveAttachmentsFolder <> attachmentFolder Then
                                            processingRule.DateModified = Now()
                                            processingRule.DateLastUsed = Now()
                                            Call rules.Save("")
                                        End If
                                    Else
                                        processingRule = Nothing
                                        outlookFolder = Nothing
                                        GoTo PROC_WAIT
                                    End If
                                End If

                                If processingRule.PDFFileOptionsPromptBeforeFolderSavePortfolioWanted Then
                                    ' The portfolio prompt starts from the rule's current
                                    ' portfolio file and stores the full chosen path rather than
                                    ' only its folder.
                                    saveString = SaveAsPrompt(processingRule.PortfolioSettingsPDFPortfolioFileName, "Choose where to save Portfolio PDF file")
                                    If saveString <> String.Empty Then
                                        If processingRule.PortfolioSettingsPDFPortfolioFileName <> saveString Then
                                            processingRule.PortfolioSettingsPDFPortfolioFileName = saveString
                                            processingRule.DateModified = Now()
                                            processingRule.DateLastUsed = Now()
                                            Call rules.Save("")
                                        End If
                                    Else
                                        processingRule = Nothing
                                        outlookFolder = Nothing
                                        GoTo PROC_WAIT
                                    End If
                                End If

                                ' This does the PDF generation in multiUser or Multicore mode as needed
                                ' will sit in while loop until there is a PDFpro object available for use
                                lastLine = 20
                                ' encapsulate process commands
                                _WorkStutLock = True
                                ' Order matters: the lock goes up before _WorkStut is filled, and
                                ' a worker clears it only after copying every field.
                                _WorkStut.Rule = processingRule
                                _WorkStut.SavedFileName = pdfFileName
                                _WorkStut.Engine = m_engine
                                _WorkStut.RdoSession = rdoSession
                                _WorkStut.RDOMail = rdoMail
                                ' nextJobIndex numbers the jobs 1, 2, 3 and so on across all folders
                                ' in this run. _NextIndexToComplete also starts at 1, so the first
                                ' job submitted is the first one due.
                                _WorkStut.index = nextJobIndex
                                nextJobIndex += 1

                                'Is Monoloitic file need to be generated?
                                If (processingRule.PDFFileOptionsMonolithicFileWanted Or processingRule.PDFFileOptionsPortfolioWanted Or processingRule.ActionsPrintWanted Or processingRule.ActionsExecuteProgramWanted) Then
                                    _WorkStut.CompleteInOrder = True
                                Else
                                    renameKeywords = processingRule.PDFFileOptionsRenameKeywords & processingRule.PDFFileOptionsAttachmentsRenameKeywords
                                    If renameKeywords.IndexOf("<bates number>", StringComparison.OrdinalIgnoreCase) <> -1 Then
                                        _WorkStut.CompleteInOrder = True
                                    Else
                                        _WorkStut.CompleteInOrder = False
                                    End If
                                End If

                                ' New multi process implementation
                                DoPDFQue()

                                ' Wait till job is submitted
                                While _WorkStutLock
                                    ' Waits for the worker to copy the job and clear the lock;
                                    ' DoEvents keeps the form responsive and lets Cancel clicks
                                    ' and the workers' Me.Invoke calls run.
                                    Application.DoEvents()
                                    Thread.Sleep(200)
                                End While

                                ' A cancel seen here stops the item loop at once, and the folder
                                ' loop then stops too because the cancel buttons also clear
                                ' m_keepGoing. Both COM references are released here because Exit
                                ' For skips the releases below.
                                If _CancelConversion Then
                                    ElnetoShared.CYSUtil.YSUtil_DestroyComObject(item)
                                    ElnetoShared.CYSUtil.YSUtil_DestroyComObject(MailItemObject)
                                    Exit For
                                End If
                                If mailOK Then
                                    okCounter = okCounter + 1
                                Else
                                    badCounter = badCounter + 1
                                End If
                                ' release the mail item
                                ElnetoShared.CYSUtil.YSUtil_DestroyComObject(item)
                                item = Nothing
                            End If

                            ' released the item
                            lastLine = 56
                            ElnetoShared.CYSUtil.YSUtil_DestroyComObject(MailItemObject)
                            MailItemObject = Nothing

                            lastLine = 62
                            ' Checked after every item, so a cancel click picked up by DoEvents
                            ' stops the walk before the next item is fetched.
                            If Not m_keepGoing Then
                                Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "KeepGoing: " & m_keepGoing)
                                Exit For
                            End If

                            lastLine = 64
                            idx = idx + 1
                        Next index1
                        lastLine = 68
                        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "Completed rolling through " & CStr(folderItems.Count) & " items")
                        'UPGRADE_NOTE: Object folderItems may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                        folderItems = Nothing
                    End If ' If outlookFolder.DefaultItemType=olMailItem Then
                    ' release the Folder
                    'UPGRADE_NOTE: Object outlookFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
                    outlookFolder = Nothing
                End If ' If Not outlookFolder Is Nothing Then
                ' give feedback
                lastLine = 42
                ' A stopped item loop leaves m_keepGoing False, and that ends the folder loop here
                ' as well.
                If Not m_keepGoing Then
                    Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessNow", "keepGoing: " & m_keepGoing)
                    Exit For
                End If

            Next

            ' wait for all threads to finish before releasing the pdfpro objects
PROC_WAIT:
            ' Reached after the last folder, after a cancel, or by GoTo from a cancelled prompt.
            ' Setting the flag here stops late UpdateFileName calls from overwriting the wait
            ' message, and InitCProcessPDF clears it again at the start of the next run.
            _CancelConversion = True
            ' Polls slots 1 to 10 every 100 ms and lists the busy ones; with slots 2 and 5 busy
            ' the label reads "Waiting for Process 2, Process 5 to complete." DoEvents is required
            ' because workers finish through Me.Invoke calls that the UI thread has to process,
            ' and a worker frees its slot only after those calls return.
            While (_CProcessPDFBusy(1) Or _CProcessPDFBusy(2) Or _CProcessPDFBusy(3) Or _CProcessPDFBusy(4) Or _CProcessPDFBusy(5) Or _CProcessPDFBusy(6) Or _CProcessPDFBusy(7) Or _CProcessPDFBusy(8) Or _CProcessPDFBusy(9) Or _CProcessPDFBusy(10))
                Dim busyList As String = String.Empty
                Dim idx1 As Integer
                For idx1 = 1 To 10
                    If _CProcessPDFBusy(idx1) Then
                        If busyList.Length = 0 Then
                            busyList = busyList & "Process " & idx1.ToString()
                        Else
                            busyList = busyList & ", Process " & idx1.ToString()
                        End If
                    End If
                Next
                lblEmailAddress.Text = String.Concat("Waiting for ", busyList, " to complete.")
                Application.DoEvents()
                Thread.Sleep(100)
            End While

            ' A cancelled save prompt has cleared processingRule.
            If processingRule IsNot Nothing Then processingRule.DateLastUsed = Now
            ' Rules are saved even after a cancelled prompt, which keeps any folder changes chosen
            ' earlier in the run.
            Call rules.Save("")

            ' The processors are disposed only now, when no slot is busy any longer.
            Call DisposeCProcessPDF()

            'set the progress bars to min and max
            lastLine = 30
            lblEmailAddress.Text = "Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors"
            System.Windows.Forms.Application.DoEvents()

            Dim ExceptionSuppressWarningsWanted As Boolean = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", "False")
            ' Both suppression settings are read as text and converted to Boolean, defaulting to
            ' "False"; one covers the success message and the other the failure message.
            Dim ExceptionSuppressSuccessWanted As Boolean = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", "False")
            ' Add status
            If _TotalPDFErrorCount = 0 Then
                ' The success message appears only when no job failed; any failure shows the
                ' warning instead. For example, 40 saved with 2 errors gives "Failed to save email
                ' count 2 of 40 emails".
                If ExceptionSuppressSuccessWanted = False Then
                    Dim dontShowMeThisMsg As CheckState = CheckState.Unchecked
                    InfoBox.InformationBox.Show("Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors", dontShowMeThisMsg, "Save As PDF Pro", New Drawing.Icon(My.Application.Info.DirectoryPath & "\Images\ElnetoSoftware.ico"), InfoBox.InformationBoxCheckBox.Show, InfoBox.InformationBoxOrder.TopMost)
                    ' The check box state comes back through dontShowMeThisMsg, and only Checked
                    ' saves the matching suppression as "True" for later runs.
                    If dontShowMeThisMsg = CheckState.Checked Then
                        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", "True")
                        ExceptionSuppressSuccessWanted = True
                    End If
                End If
            Else
                If ExceptionSuppressWarningsWanted = False Then
                    Dim dontShowMeThisMsg As CheckState = CheckState.Indeterminate
                    InfoBox.InformationBox.Show("Failed to save email count " & CStr(_TotalPDFErrorCount) & " of " & CStr(_TotalPDFCount) & " emails", dontShowMeThisMsg, "Save As PDF Pro", New Drawing.Icon(My.Application.Info.DirectoryPath & "\Images\ElnetoSoftware.ico"), InfoBox.InformationBoxCheckBox.Show, InfoBox.InformationBoxOrder.TopMost)
                    If dontShowMeThisMsg = CheckState.Checked Then
                        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", "True")
                        ExceptionSuppressWarningsWanted = True
                    End If
                End If
            End If
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("YSButtonAction", "Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors")
        Else
            ' Without the rule nothing is converted. The editor opens on the missing tag so the
            ' user can create the rule, and the next click then finds it.
            Me.TopMost = False
            MsgBox("Error occurred.  Could not find rule Windows Process Now Conversion Button", , "Process Now")
            EditButtonRule("Windows PDF Process Now Conversion (options button)")
            Me.TopMost = True
        End If

' Common exit for a finished run, the no-folder case and the missing-rule case; it restores
' TopMost and the buttons and sends Ready.
PROC_READY:
        Me.TopMost = True
        cmdProcessNow.Enabled = True
        cmdCancel.Enabled = False

        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Ready")

        '  release OL
        'UPGRADE_NOTE: Object oNS may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        oNS = Nothing
        'UPGRADE_NOTE: Object MailItemObject may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        MailItemObject = Nothing
        'UPGRADE_NOTE: Object folderItems may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        folderItems = Nothing
        Exit Sub
' Any unhandled error in the run lands here. The buttons are reset, Ready is sent, and lastLine
' shows which step was reached.
PROC_ERR:
        cmdProcessNow.Enabled = True
        cmdCancel.Enabled = False
        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Ready")
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  LastLineNumber: " & lastLine & ";  Reason: " & Err.Description, CType(0, MsgBoxResult), "ProcessNow")
    End Sub

    ''' <summary>
    ''' Finds the rule with this Tag in a fresh copy of the rules, or creates a new enabled rule
    ''' with that Tag and a RuleId of the count plus one (7 stored rules give 8), and opens
    ''' frmEditRule on it. The list is saved only when the editor reports OK through either its
    ''' DialogResult or its Result property, and a new rule is added only then, so cancelling leaves
    ''' no trace. If Load returns False, nothing is shown.
    ''' </summary>
    Private Sub EditButtonRule(ByVal ruleName As String)
        Dim cRules As SaveAsPDFPro.SaveAsPDFShared.CRules
        Dim buttonRule As SaveAsPDFPro.SaveAsPDFShared.CRule
        Dim counter As Integer
        Dim lastLine As Integer
        Dim ruleIsNew As Boolean
        Dim isFound As Boolean
        Dim frmEdit As frmEditRule
        Dim tmpResult As System.Windows.Forms.DialogResult

        On Error GoTo PROC_ERR

        lastLine = 2
        cRules = New SaveAsPDFPro.SaveAsPDFShared.CRules
        If cRules.Load("") Then
            buttonRule = Nothing
            ruleIsNew = False
            isFound = False
            ' Linear search; buttonRule is cleared after each mismatch, so it is Nothing when the
            ' loop ends without a match.
            For counter = 0 To cRules.Count - 1
                buttonRule = cRules.Item(counter)
                If buttonRule.Tag = ruleName Then
                    isFound = True
                    Exit For
                End If
                buttonRule = Nothing
            Next
            If Not isFound Then
                buttonRule = New SaveAsPDFPro.SaveAsPDFShared.CRule
                buttonRule.Enabled = True
                buttonRule.RuleId = cRules.Count + 1
                buttonRule.Tag = ruleName
                ruleIsNew = True
            End If

            ' buttonRule is never Nothing here, because a missing rule has just been created.
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("EditButtonRule", "Rule: " & buttonRule.Tag & "; IsNew: " & ruleIsNew)

            'set up the interprocess communication object
            frmEdit = New frmEditRule
            frmEdit.LangStrings = m_langStrings
            frmEdit.Engine = Me.Engine
            frmEdit.Rule = buttonRule
            frmEdit.RuleIsNew = ruleIsNew

            tmpResult = frmEdit.ShowDialog()
            ' DateModified is stamped on both new and existing rules before the whole list is
            ' saved.
            If tmpResult = System.Windows.Forms.DialogResult.OK Or frmEdit.Result = MsgBoxResult.Ok Then
                If ruleIsNew Then
                    cRules.Add(buttonRule)
                End If
                buttonRule.DateModified = Now()
                cRules.Save("")
            End If
        End If
        Exit Sub
PROC_ERR:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, CType(0, MsgBoxResult), "SaveAsPDFProProp.EditButtonRule")

    End Sub

    ''' <summary>
    ''' Splits savePath into an initial folder and a file name for a PDF save dialog and returns the
    ''' full chosen path. It returns an empty string when the user cancels or any error occurs, and
    ''' both run loops treat that empty string as a cancel and stop the run. With AddExtension and
    ''' DefaultExt set, typing "report" returns a path ending in "report.pdf".
    ''' </summary>
    Public Function SaveAsPrompt(ByVal savePath As String, ByVal Title As String) As String
        On Error GoTo PROC_ERR
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim dlg As System.Windows.Forms.SaveFileDialog
        Dim saveFolder As String
        Dim saveFile As String

        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("SaveAs", "Entering SaveAs with: " & savePath)

        saveFolder = System.IO.Path.GetDirectoryName(savePath)
        saveFile = System.IO.Path.GetFileName(savePath)

        dlg = New System.Windows.Forms.SaveFileDialog
        dlg.AddExtension = True
        dlg.CheckPathExists = True
        dlg.DefaultExt = "pdf"
        dlg.FileName = saveFile
        dlg.Filter = "PDF Files (*.pdf)|*.pdf"
        dlg.Title = Title
        dlg.InitialDirectory = saveFolder

        dlgResult = dlg.ShowDialog
        If dlgResult = System.Windows.Forms.DialogResult.OK Then
            Return dlg.FileName
        Else
            Return ""
        End If
        Exit Function
PROC_ERR:
        SaveAsPrompt = ""
        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("SaveAs", "Error occurred.  Reason: " & Err.Description)
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, CType(0, MsgBoxResult), "SaveAsPDFPro.SaveAs")
    End Function
    ''' <summary>
    ''' Builds the PDF file name, without a folder, for one message. The trimmed subject, or "[no
    ''' email subject]" when it is blank, is made valid as a file name. When the rule wants
    ''' renaming, RenameIt builds the name from the message, a PassProccesStut carrying the rule and
    ''' its Bates setting, and the first attachment's name without extension, and an empty result
    ''' falls back to the subject. On error a message is shown and the function returns Nothing, as
    ''' no value was assigned.
    ''' </summary>
    Public Function PreparePDFFileName(ByVal myRDOEmail As Redemption.RDOMail, ByVal Rule As SaveAsPDFPro.SaveAsPDFShared.CRule) As String
        On Error GoTo PROC_ERR
        Dim lastLine As Integer
        ' Check globals for what folder to save if no folder has been chosen
        lastLine = 10
        Dim emailSubject As String
        emailSubject = Trim(myRDOEmail.Subject)
        If emailSubject = "" Then
            emailSubject = "[no email subject]"
        End If

        lastLine = 102
        'get rid of invalid file name characters
        Dim pdfFileName As String
        pdfFileName = ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(emailSubject)

        lastLine = 104
        If Rule.PDFFileOptionsRenameWanted Then
            lastLine = 108
            'modify the filename if the user wishes to customize it
            Dim attachments As Redemption.RDOAttachments = myRDOEmail.Attachments

            Dim firstAttachmentFileName As String = String.Empty

            ' Redemption collections are indexed from 1, so Item(1) is the first attachment; a
            ' message without attachments leaves the name empty.
            If (attachments IsNot Nothing) Then
                If attachments.Count > 0 Then
                    firstAttachmentFileName = System.IO.Path.GetFileNameWithoutExtension(attachments.Item(1).FileName)
                End If
            End If

            Dim cPdfPara As SaveAsPDFPro.CProcessPDF.PassProccesStut = New SaveAsPDFPro.CProcessPDF.PassProccesStut
            cPdfPara.Rule = Rule
            cPdfPara.BatesNumber = Rule.PDFFileOptionsBates
            ' The PassProccesStut here is a local one made only for naming; it is not the shared
            ' _WorkStut.
            pdfFileName = SaveAsPDFPro.SaveAsPDFShared.GlobalShared.RenameIt(myRDOEmail, cPdfPara, firstAttachmentFileName)
            If pdfFileName = "" Then
                lastLine = 110
                'use the email name instead
                pdfFileName = ElnetoShared.CYSUtil.YSUtil_MakeValidFileName(emailSubject)
            End If
        End If
        lastLine = 120
        ' Trimming also removes any spaces that renaming may have left at the ends.
        Return pdfFileName.Trim
        Exit Function
PROC_ERR:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred at line " & lastLine & ". Reason: " & Err.Description, CType(0, MsgBoxResult), "SaveAsPDFPro.PreparePDFFileName")

    End Function

    ''' <summary>
    ''' Returns the counter's next sample converted to Integer. A PerformanceCounter's first
    ''' NextValue reading is 0, so the first DoPDFQue call on this form does not wait, and any error
    ''' also returns 0, so the queue is never held back by a failing counter.
    ''' </summary>
    Public Function GetCPUPercent(ByVal cpu As PerformanceCounter) As Integer
        Try
            Return cpu.NextValue()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.GetCPUPercent")
            Return 0
        End Try
    End Function


#Region "Multi-PDF"
    ''' <summary>
    ''' Resets the run totals and the cancel flag, then creates the processors: four always, and ten
    ''' when m_ProcessorCount is above 4. It must run before the first DoPDFQue of a run, because
    ''' the workers use these objects.
    ''' </summary>
    Private Function InitCProcessPDF() As Boolean
        Try
            ' Initialize Process PDF Components Once
            _TotalPDFCount = 0
            _TotalPDFErrorCount = 0
            _CancelConversion = False
            CProcessPDFPro1 = New SaveAsPDFPro.CProcessPDF
            CProcessPDFPro2 = New SaveAsPDFPro.CProcessPDF
            CProcessPDFPro3 = New SaveAsPDFPro.CProcessPDF
            CProcessPDFPro4 = New SaveAsPDFPro.CProcessPDF
            If SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount > 4 Then
                CProcessPDFPro5 = New SaveAsPDFPro.CProcessPDF
                CProcessPDFPro6 = New SaveAsPDFPro.CProcessPDF
                CProcessPDFPro7 = New SaveAsPDFPro.CProcessPDF
                CProcessPDFPro8 = New SaveAsPDFPro.CProcessPDF
                CProcessPDFPro9 = New SaveAsPDFPro.CProcessPDF
                CProcessPDFPro10 = New SaveAsPDFPro.CProcessPDF
            End If


        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.InitCProcessPDF")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Disposes the same set InitCProcessPDF created, chosen by the same m_ProcessorCount test;
    ''' both runs call it only after every busy slot is clear. The first exception stops the
    ''' remaining disposals and is shown as a message.
    ''' </summary>
    Private Function DisposeCProcessPDF() As Boolean
        Try
            CProcessPDFPro1.Dispose()
            CProcessPDFPro2.Dispose()
            CProcessPDFPro3.Dispose()
            CProcessPDFPro4.Dispose()
            If SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount > 4 Then
                CProcessPDFPro5.Dispose()
                CProcessPDFPro6.Dispose()
                CProcessPDFPro7.Dispose()
                CProcessPDFPro8.Dispose()
                CProcessPDFPro9.Dispose()
                CProcessPDFPro10.Dispose()
            End If
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DisposeCProcessPDF")
        End Try

    End Function

    ''' <summary>
    ''' Hands the job in _WorkStut to the first free slot. It first waits, pumping messages, while
    ''' total CPU is above 80. It then scans slots 1 to 4, and 5 to 10 only when m_ProcessorCount is
    ''' above 4. The first free slot is marked busy before its thread starts, so no later call can
    ''' pick the same slot; when all are busy it sleeps 100 ms and scans again, so it returns only
    ''' after a job has started.
    ''' </summary>
    Public Function DoPDFQue() As Boolean
        Dim Pass As Boolean = False

        ' Don't overload CPU, So I'll wait until cpu percent is below 80%
        While (GetCPUPercent(_CPU) > 80)
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While

        'Any avalible process, start a new process
        While (Pass = False)
            If _CProcessPDFBusy(1) = False Then
                _CProcessPDFBusy(1) = True
                ProcessPDFFile1()
                Return True
            End If
            If _CProcessPDFBusy(2) = False Then
                _CProcessPDFBusy(2) = True
                ProcessPDFFile2()
                Return True
            End If
            If _CProcessPDFBusy(3) = False Then
                _CProcessPDFBusy(3) = True
                ProcessPDFFile3()
                Return True
            End If
            If _CProcessPDFBusy(4) = False Then
                _CProcessPDFBusy(4) = True
                ProcessPDFFile4()
                Return True
            End If
            ' Slots 5 to 10 are offered only under the same test that created their processors in
            ' InitCProcessPDF.
            If SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount > 4 Then
                If _CProcessPDFBusy(5) = False Then
                    _CProcessPDFBusy(5) = True
                    ProcessPDFFile5()
                    Return True
                End If
                If _CProcessPDFBusy(6) = False Then
                    _CProcessPDFBusy(6) = True
                    ProcessPDFFile6()
                    Return True
                End If
                If _CProcessPDFBusy(7) = False Then
                    _CProcessPDFBusy(7) = True
                    ProcessPDFFile7()
                    Return True
                End If
                If _CProcessPDFBusy(8) = False Then
                    _CProcessPDFBusy(8) = True
                    ProcessPDFFile8()
                    Return True
                End If
                If _CProcessPDFBusy(9) = False Then
                    _CProcessPDFBusy(9) = True
                    ProcessPDFFile9()
                    Return True
                End If
                If _CProcessPDFBusy(10) = False Then
                    _CProcessPDFBusy(10) = True
                    ProcessPDFFile10()
                    Return True
                End If
            End If
            ' all process are busy.  Wait a bit.
            Application.DoEvents()
            Thread.Sleep(100)
        End While
        Return False
    End Function

    ''' <summary>
    ''' Starts the worker for slot 1. A previous thread of this slot is aborted if still alive;
    ''' because the slot was free, that thread has already cleared its busy flag, which is its final
    ''' statement. The new thread runs DoPDFWork_1, which reads its job from _WorkStut.
    ''' </summary>
    Private Function ProcessPDFFile1() As Boolean
        Try
            If _CProcessPDFPro1Thread IsNot Nothing Then
                If _CProcessPDFPro1Thread.IsAlive Then
                    _CProcessPDFPro1Thread.Abort()
                End If
            End If
            _CProcessPDFPro1Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile1")
        End Try

        Try
            _CProcessPDFPro1Thread = New Threading.Thread(AddressOf DoPDFWork_1)
            _CProcessPDFPro1Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile1")
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 2 counterpart of ProcessPDFFile1, starting DoPDFWork_2; it returns False if the thread
    ''' cannot be started.
    ''' </summary>
    Private Function ProcessPDFFile2() As Boolean
        Try
            If _CProcessPDFPro2Thread IsNot Nothing Then
                If _CProcessPDFPro2Thread.IsAlive Then
                    _CProcessPDFPro2Thread.Abort()
                End If
            End If
            _CProcessPDFPro2Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile2")
        End Try

        Try
            _CProcessPDFPro2Thread = New Threading.Thread(AddressOf DoPDFWork_2)
            _CProcessPDFPro2Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile2")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 3 counterpart of ProcessPDFFile1, starting DoPDFWork_3.
    ''' </summary>
    Private Function ProcessPDFFile3() As Boolean
        Try
            If _CProcessPDFPro3Thread IsNot Nothing Then
                If _CProcessPDFPro3Thread.IsAlive Then
                    _CProcessPDFPro3Thread.Abort()
                End If
            End If
            _CProcessPDFPro3Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile3")
        End Try

        Try
            _CProcessPDFPro3Thread = New Threading.Thread(AddressOf DoPDFWork_3)
            _CProcessPDFPro3Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile3")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 4 counterpart of ProcessPDFFile1, starting DoPDFWork_4.
    ''' </summary>
    Private Function ProcessPDFFile4() As Boolean
        Try
            If _CProcessPDFPro4Thread IsNot Nothing Then
                If _CProcessPDFPro4Thread.IsAlive Then
                    _CProcessPDFPro4Thread.Abort()
                End If
            End If
            _CProcessPDFPro4Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile4")
        End Try

        Try
            _CProcessPDFPro4Thread = New Threading.Thread(AddressOf DoPDFWork_4)
            _CProcessPDFPro4Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile4")
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Slot 5 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile5() As Boolean
        Try
            If _CProcessPDFPro5Thread IsNot Nothing Then
                If _CProcessPDFPro5Thread.IsAlive Then
                    _CProcessPDFPro5Thread.Abort()
                End If
            End If
            _CProcessPDFPro5Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile5")
        End Try

        Try
            _CProcessPDFPro5Thread = New Threading.Thread(AddressOf DoPDFWork_5)
            _CProcessPDFPro5Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile5")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 6 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile6() As Boolean
        Try
            If _CProcessPDFPro6Thread IsNot Nothing Then
                If _CProcessPDFPro6Thread.IsAlive Then
                    _CProcessPDFPro6Thread.Abort()
                End If
            End If
            _CProcessPDFPro6Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile6")
        End Try

        Try
            _CProcessPDFPro6Thread = New Threading.Thread(AddressOf DoPDFWork_6)
            _CProcessPDFPro6Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile6")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 7 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile7() As Boolean
        Try
            If _CProcessPDFPro7Thread IsNot Nothing Then
                If _CProcessPDFPro7Thread.IsAlive Then
                    _CProcessPDFPro7Thread.Abort()
                End If
            End If
            _CProcessPDFPro7Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile7")
        End Try

        Try
            _CProcessPDFPro7Thread = New Threading.Thread(AddressOf DoPDFWork_7)
            _CProcessPDFPro7Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile7")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 8 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile8() As Boolean
        Try
            If _CProcessPDFPro8Thread IsNot Nothing Then
                If _CProcessPDFPro8Thread.IsAlive Then
                    _CProcessPDFPro8Thread.Abort()
                End If
            End If
            _CProcessPDFPro8Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile8")
        End Try

        Try
            _CProcessPDFPro8Thread = New Threading.Thread(AddressOf DoPDFWork_8)
            _CProcessPDFPro8Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile8")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 9 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile9() As Boolean
        Try
            If _CProcessPDFPro9Thread IsNot Nothing Then
                If _CProcessPDFPro9Thread.IsAlive Then
                    _CProcessPDFPro9Thread.Abort()
                End If
            End If
            _CProcessPDFPro9Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile9")
        End Try

        Try
            _CProcessPDFPro9Thread = New Threading.Thread(AddressOf DoPDFWork_9)
            _CProcessPDFPro9Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile9")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Slot 10 counterpart of ProcessPDFFile1, reached only when m_ProcessorCount is above 4.
    ''' </summary>
    Private Function ProcessPDFFile10() As Boolean
        Try
            If _CProcessPDFPro10Thread IsNot Nothing Then
                If _CProcessPDFPro10Thread.IsAlive Then
                    _CProcessPDFPro10Thread.Abort()
                End If
            End If
            _CProcessPDFPro10Thread = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile10")
        End Try

        Try
            _CProcessPDFPro10Thread = New Threading.Thread(AddressOf DoPDFWork_10)
            _CProcessPDFPro10Thread.Start()
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.ProcessPDFFile10")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Worker body for slot 1. It copies every job field from _WorkStut into
    ''' CProcessPDFPro1.ProcessInfo together with the current next-due number, and only then clears
    ''' _WorkStutLock, which frees the run loop to fill _WorkStut with the next job. After
    ''' ProcessToPDF it makes its own job number plus one the next due, then updates the labels and
    ''' totals on the UI thread through Me.Invoke, which blocks this thread until the UI thread has
    ''' run them.
    ''' </summary>
    Private Sub DoPDFWork_1()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro1
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder

            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            ' Clearing the lock any earlier would let the run loop overwrite _WorkStut before this
            ' copy is complete.
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_1")
        End Try

        ' Kept outside the Try so the slot is freed even when processing throws; from here
        ' DoPDFQue and the PROC_WAIT loops treat slot 1 as free.
        _CProcessPDFBusy(1) = False
    End Sub

    ''' <summary>
    ''' Slot 2 worker, the same as DoPDFWork_1 but using CProcessPDFPro2 and busy slot 2.
    ''' </summary>
    Private Sub DoPDFWork_2()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro2
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_2")
        End Try

        _CProcessPDFBusy(2) = False
    End Sub

    ''' <summary>
    ''' Slot 3 worker, the same as DoPDFWork_1 but using CProcessPDFPro3 and busy slot 3.
    ''' </summary>
    Private Sub DoPDFWork_3()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro3
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_3")
        End Try

        _CProcessPDFBusy(3) = False
    End Sub

    ''' <summary>
    ''' Slot 4 worker, the same as DoPDFWork_1 but using CProcessPDFPro4 and busy slot 4.
    ''' </summary>
    Private Sub DoPDFWork_4()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro4
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_4")
        End Try

        _CProcessPDFBusy(4) = False
    End Sub

    ''' <summary>
    ''' Slot 5 worker, the same as DoPDFWork_1 but using CProcessPDFPro5 and busy slot 5.
    ''' </summary>
    Private Sub DoPDFWork_5()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro5
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_5")
        End Try

        _CProcessPDFBusy(5) = False
    End Sub

    ''' <summary>
    ''' Slot 6 worker, the same as DoPDFWork_1 but using CProcessPDFPro6 and busy slot 6.
    ''' </summary>
    Private Sub DoPDFWork_6()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro6
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_6")
        End Try
        _CProcessPDFBusy(6) = False
    End Sub

    ''' <summary>
    ''' Slot 7 worker, the same as DoPDFWork_1 but using CProcessPDFPro7 and busy slot 7.
    ''' </summary>
    Private Sub DoPDFWork_7()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro7
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_7")
        End Try
        _CProcessPDFBusy(7) = False
    End Sub

    ''' <summary>
    ''' Slot 8 worker, the same as DoPDFWork_1 but using CProcessPDFPro8 and busy slot 8.
    ''' </summary>
    Private Sub DoPDFWork_8()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro8
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_8")
        End Try
        _CProcessPDFBusy(8) = False
    End Sub

    ''' <summary>
    ''' Slot 9 worker, the same as DoPDFWork_1 but using CProcessPDFPro9 and busy slot 9.
    ''' </summary>
    Private Sub DoPDFWork_9()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro9
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_9")
        End Try
        _CProcessPDFBusy(9) = False
    End Sub

    ''' <summary>
    ''' Slot 10 worker, the same as DoPDFWork_1 but using CProcessPDFPro10 and busy slot 10.
    ''' </summary>
    Private Sub DoPDFWork_10()
        Dim myCProcessPDF As SaveAsPDFPro.CProcessPDF
        Try
            myCProcessPDF = CProcessPDFPro10
            myCProcessPDF.ProcessInfo.Rule = _WorkStut.Rule
            myCProcessPDF.ProcessInfo.SavedFileName = _WorkStut.SavedFileName
            myCProcessPDF.ProcessInfo.Engine = _WorkStut.Engine
            myCProcessPDF.ProcessInfo.RdoSession = _WorkStut.RdoSession
            myCProcessPDF.ProcessInfo.RDOMail = _WorkStut.RDOMail
            myCProcessPDF.ProcessInfo.index = _WorkStut.index
            myCProcessPDF.ProcessInfo.CompleteInOrder = _WorkStut.CompleteInOrder
            myCProcessPDF.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            _WorkStutLock = False

            ' Generate PDF
            myCProcessPDF.ProcessToPDF()

            ' Let everyone else know we moved passed...
            UpdateCurrentIndex(myCProcessPDF.ProcessInfo.index)

            ' Save File Complete
            Me.Invoke(New DoFileUpdate(AddressOf UpdateFileName), myCProcessPDF.ProcessInfo.SavedFileName)

            ' Save File Count
            Me.Invoke(New DoFileCountUpdate(AddressOf UpdateFileCount), myCProcessPDF.ProcessInfo.ProgressCount)

            myCProcessPDF = Nothing
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.DoPDFWork_10")
        End Try
        _CProcessPDFBusy(10) = False
    End Sub

    ''' <summary>
    ''' Called on a worker thread after its job finishes. It sets the next due number to that job's
    ''' number plus one and writes it into every processor's ProcessInfo, so job 3 finishing makes 4
    ''' the next due everywhere.
    ''' </summary>
    Private Function UpdateCurrentIndex(ByVal index As Integer) As Boolean
        Try
            _NextIndexToComplete = index + 1
            CProcessPDFPro1.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            CProcessPDFPro2.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            CProcessPDFPro3.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            CProcessPDFPro4.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            ' Processors 5 to 10 exist only under this test, so they are updated only under it.
            If SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount > 4 Then
                CProcessPDFPro5.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
                CProcessPDFPro6.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
                CProcessPDFPro7.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
                CProcessPDFPro8.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
                CProcessPDFPro9.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
                CProcessPDFPro10.ProcessInfo.NextIndexToComplete = _NextIndexToComplete
            End If
        Catch ex As Exception
            ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & ex.Message, , "SaveAsPDFPro.UpdateCurrentIndex")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Delegate types for Me.Invoke, which runs UpdateFileName and UpdateFileCount on the UI thread
    ''' that owns the labels.
    ''' </summary>
    Public Delegate Sub DoFileUpdate(ByVal FileName As String)
    Public Delegate Sub DoFileCountUpdate(ByVal FileCount As Integer)

    ''' <summary>
    ''' Shows the finished file name on both progress labels, unless a cancel or PROC_WAIT has
    ''' already set _CancelConversion.
    ''' </summary>
    Public Sub UpdateFileName(ByVal FileName As String)
        If _CancelConversion = False Then
            lblEmailAddress.Text = FileName
            System.Windows.Forms.Application.DoEvents()
            lblMsgProgress.Text = FileName
        End If
    End Sub

    ''' <summary>
    ''' A ProgressCount of exactly 1 counts as a saved email, and any other value, such as 0, counts
    ''' as an error. It runs on the UI thread through Me.Invoke, so only one thread ever changes
    ''' these totals.
    ''' </summary>
    Public Sub UpdateFileCount(ByVal Count As Integer)
        If Count = 1 Then
            _TotalPDFCount = _TotalPDFCount + 1
        Else
            _TotalPDFErrorCount = _TotalPDFErrorCount + 1
        End If
        Application.DoEvents()
    End Sub
#End Region


    ''' <summary>
    ''' Lets the user pick a directory, lists its mail files through DirectoryScan and shows how
    ''' many were found; cancelling the dialog leaves the list as it was.
    ''' </summary>
    Private Sub cmdProcessNowMSGdirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProcessNowMSGdirectory.Click
        On Error GoTo PROC_ERR
        If (FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
            m_MsgSourceFolder = FolderBrowserDialog1.SelectedPath
            lblMsgProgress.Text = "Total Email Files = " & DirectoryScan(m_MsgSourceFolder).ToString
        End If
        Exit Sub
PROC_ERR:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred. Reason: " & Err.Description, CType(0, MsgBoxResult), "CmdProcessNowMSGdirectory_Click")
    End Sub
    ''' <summary>
    ''' Clears lstProcessNowFileList and fills it with the full paths of the .msg files and then the
    ''' .eml files lying directly in FilePath, not in subfolders, and returns the list's count. A
    ''' missing directory gives an empty list and 0, and the MSG run later takes its work from this
    ''' list.
    ''' </summary>
    Public Function DirectoryScan(ByVal FilePath As String) As Integer
        Dim files As String()
        On Error GoTo PROC_ERR

        FilePath = Trim(FilePath)
        'Turn off the column header
        lstProcessNowFileList.ColumnHeaders = False

        'Allow control to extend column to adjust to control width
        lstProcessNowFileList.ExtendRightColumn = True

        'Clear the lstProcessFile list
        lstProcessNowFileList.ClearItems()
        If System.IO.Directory.Exists(FilePath) Then
            files = System.IO.Directory.GetFiles(FilePath, "*.msg")
            For Each thisFile As String In files
                ' add the file to the list control
                lstProcessNowFileList.AddItem(thisFile)
            Next
            files = System.IO.Directory.GetFiles(FilePath, "*.eml")
            For Each thisFile As String In files
                ' add the file to the list control
                lstProcessNowFileList.AddItem(thisFile)
            Next
        End If
        Return lstProcessNowFileList.ListCount
        Exit Function
PROC_ERR:
        cmdProcessMsgNow.Enabled = True
        cmdCancel.Enabled = False
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred. Reason: " & Err.Description, CType(0, MsgBoxResult), "DirectoryScan")
        Return 0
    End Function

    ''' <summary>
    ''' Linear search that returns the first rule whose Tag equals lookForTag exactly and logs each
    ''' comparison. It returns Nothing when no rule matches, or after showing an error message.
    ''' </summary>
    Public Function FindByTag(ByVal lookForTag As String, ByVal Rules As SaveAsPDFPro.SaveAsPDFShared.CRules) As SaveAsPDFPro.SaveAsPDFShared.CRule
        On Error GoTo PROC_ERR
        Dim thisRule As SaveAsPDFPro.SaveAsPDFShared.CRule
        Dim index As Integer

        FindByTag = Nothing
        Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("FindByTag", "Rule count = " & Rules.Count)
        For index = 0 To Rules.Count - 1
            thisRule = Rules.Item(index)
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("FindByTag", "Rule Tag = " & thisRule.Tag & " Looking for Tag " & lookForTag)
            If thisRule.Tag = lookForTag Then
                Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("FindByTag", "Tag found " & lookForTag)
                Return thisRule
            End If
            thisRule = Nothing
        Next
        Exit Function
PROC_ERR:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxResult.Ok, "SaveAsPDFPro.CRules.FindByTag")

    End Function

    ''' <summary>
    ''' Converts every file listed by DirectoryScan with the rule tagged "Windows PDF Process MSG
    ''' Now Conversion (options button)". It follows cmdProcessNow_Click step by step: Busy message,
    ''' RDO session on Outlook's MAPI session, per-item prompts, handoff through _WorkStut and
    ''' DoPDFQue, then PROC_WAIT before disposal and totals. The work comes from
    ''' lstProcessNowFileList instead of Outlook folders, and each .eml file is first turned into a
    ''' temporary .msg file.
    ''' </summary>
    Private Sub cmdProcessMsgNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessMsgNow.Click

        Dim oNS As Microsoft.Office.Interop.Outlook.NameSpace
        Dim pdfFileName As String = ""
        Dim mailOK As Boolean
        Dim index As Integer
        Dim saveString As String
        Dim processingRule As SaveAsPDFPro.SaveAsPDFShared.CRule
        Dim rules As SaveAsPDFPro.SaveAsPDFShared.CRules
        Dim rdoSession As Redemption.RDOSession
        Dim rdoMail As Redemption.RDOMail
        Dim lastLine As Integer
        Dim saveAttachmentFolder As String = String.Empty
        Dim nextJobIndex As Integer
        Dim okCounter As Integer
        Dim badCounter As Integer
        Dim renameKeywords As String
        Dim tempEmlFolder As String = String.Empty
        Dim ExceptionSuppressWarningsWanted As Boolean
        Dim ExceptionSuppressSuccessWanted As Boolean

        On Error GoTo PROC_ERR

        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Busy")

        ' Get the default rule
        saveString = ""
        pdfFileName = ""
        SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_FolderPromptForText = True

        Me.TopMost = False
        lastLine = 2

        If m_olApp Is Nothing Then
            lastLine = 3
            m_olApp = New Microsoft.Office.Interop.Outlook.Application
        End If
        oNS = m_olApp.GetNamespace("MAPI")
        rdoSession = CreateObject("SSOutlook.SSRDOSession", "")
        rdoSession.MAPIOBJECT = oNS.MAPIOBJECT

        rules = New SaveAsPDFPro.SaveAsPDFShared.CRules
        rules.Load("")
        processingRule = FindByTag("Windows PDF Process MSG Now Conversion (options button)", rules)

        If Not processingRule Is Nothing Then
            processingRule.DateLastUsed = Now
            rules.Save("")
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "Batch Rule: " & processingRule.AsXML)

            okCounter = 0
            badCounter = 0
            m_keepGoing = True
            cmdProcessMsgNow.Enabled = False
            cmdMSGCancel.Enabled = True
            ' Starts at 1 to match the first job number handed out below.
            _NextIndexToComplete = 1
            lastLine = 24
            lastLine = 26
            oNS = m_olApp.GetNamespace("MAPI")

            ' Initialize Process PDF Components Once for all Messages Files
            SaveAsPDFPro.SaveAsPDFShared.GlobalShared.m_ProcessorCount = Environment.ProcessorCount
            Call InitCProcessPDF()

            nextJobIndex = 1
            lastLine = 28
            lastLine = 34
            lastLine = 35
            ProgressBar2.Minimum = 1
            lastLine = 36
            ' Maximum is the number of listed files, and Value is set to index plus 1, so the
            ' zero-based first file shows as 1.
            ProgressBar2.Maximum = lstProcessNowFileList.ListCount
            'Now getting MSG item into Outlook folder for processing
            System.Windows.Forms.Application.DoEvents()
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "Preparing to roll through " & CStr(lstProcessNowFileList.ListCount) & " items")
            lastLine = 38

            ' zero based loop
            For index = 0 To lstProcessNowFileList.ListCount - 1
                lastLine = 39
                ProgressBar2.Value = index + 1
                ProgressBar2.Refresh()
                System.Windows.Forms.Application.DoEvents()
                lastLine = 40
                Dim myMsgItemPathAndName As String
                ' Each list entry holds a full path; the extension is lowercased so that ".MSG"
                ' also takes the direct branch.
                myMsgItemPathAndName = lstProcessNowFileList.GetItemText(index, 0).ToString
                Dim fileExtension As String = System.IO.Path.GetExtension(myMsgItemPathAndName)
                fileExtension = fileExtension.ToLower
                If (fileExtension = ".msg") Then
                    ' .msg files are opened directly by Redemption without being copied.
                    rdoMail = rdoSession.GetMessageFromMsgFile(lstProcessNowFileList.GetItemText(index, 0).ToString, False)
                Else 'EML file
                    ' make a tmp *.msg file from the eml

                    Dim strTempEMLFile As String = ElnetoShared.CYSUtil.YSUtil_GetTempFileName("SaveAsPDFPro")
                    lastLine = 14
                    ' Any file at the temp name is deleted, and only the unique name is reused:
                    ' its ".tmp" becomes ".msg", so a temp name ending "abc.tmp" gives "abc.msg"
                    ' inside the EML folder.
                    Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.MyDeleteFile(strTempEMLFile) ' First Delete the File
                    lastLine = 16
                    strTempEMLFile = strTempEMLFile.Replace(".tmp", ".msg") ' Change extension
                    tempEmlFolder = System.IO.Path.GetDirectoryName(strTempEMLFile) & "\EML\"
                    If Not System.IO.Directory.Exists(tempEmlFolder) Then
                        My.Computer.FileSystem.CreateDirectory(System.IO.Path.GetDirectoryName(tempEmlFolder))
                    End If
                    strTempEMLFile = tempEmlFolder & System.IO.Path.GetFileName(strTempEMLFile) ' rebuild the save path with ext msg
                    ' Each EML file gets its own copy of the template, so jobs still running keep
                    ' reading their own files until PROC_WAIT removes the folder.
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\EML.Msg", strTempEMLFile)
                    rdoMail = rdoSession.GetMessageFromMsgFile(strTempEMLFile, False)
                    ' Now we want to change the Subject and Body
                    ' First import the EML
                    rdoMail.Import(myMsgItemPathAndName, Redemption.RedemptionSaveAsType.olRFC822)
                    ' Save the place holder msg with the EML overlay
                    rdoMail.MessageClass = "IPM.Note"
                    rdoMail.Save()
                    ' We now have an eml that looks like a Inbox/Sent msg file

                End If

                Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "Item " & index & " of " & CStr(lstProcessNowFileList.ListCount) & ": " & rdoMail.Subject)

                ' Same three prompt blocks as the folder run: a chosen location updates and saves
                ' the rule, and an empty answer clears the rule and jumps to PROC_WAIT, ending the
                ' run once the current jobs finish.
                If processingRule.PDFFileOptionsPromptBeforeFolderSaveWanted Then
                    pdfFileName = PreparePDFFileName(rdoMail, processingRule)
                    Dim defaultSaveFolder As String
                    defaultSaveFolder = processingRule.PDFFileOptionsSaveFolder
                    'This send a full path
                    saveString = SaveAsPrompt(defaultSaveFolder & pdfFileName, "Choose where to save the PDF file")
                    If saveString <> String.Empty Then
                        processingRule.PDFFileOptionsSaveFolder = ElnetoShared.CYSUtil.YSUtil_FixPath(System.IO.Path.GetDirectoryName(saveString))
                        pdfFileName = System.IO.Path.GetFileName(saveString)
                        If processingRule.PDFFileOptionsSaveFolder <> defaultSaveFolder Then
                            processingRule.DateModified = Now()
                            processingRule.DateLastUsed = Now()
                            rules.Save("")
                        End If
                    Else
                        processingRule = Nothing
                        GoTo PROC_WAIT
                    End If

                End If

                'Prompt for subfolder if wanted
                If processingRule.PDFFileOptionsPromptBeforeFolderSaveAttachmentsWanted Then
                    Dim attachmentFolder As String
                    attachmentFolder = processingRule.PDFFileOptionsSaveAttachmentsFolder
                    saveAttachmentFolder = SaveAsPDFPro.SaveAsPDFShared.GlobalShared.FetchSaveAttachmentFolder(attachmentFolder)
                    If saveAttachmentFolder <> String.Empty Then
                        processingRule.PDFFileOptionsSaveAttachmentsFolder = ElnetoShared.CYSUtil.YSUtil_FixPath(saveAttachmentFolder)
                        If processingRule.PDFFileOptionsSaveAttachmentsFolder <> attachmentFolder Then
                            processingRule.DateModified = Now()
                            processingRule.DateLastUsed = Now()
                            rules.Save("")
                        End If
                    Else
                        processingRule = Nothing
                        GoTo PROC_WAIT
                    End If
                End If

                If processingRule.PDFFileOptionsPromptBeforeFolderSavePortfolioWanted Then
                    saveString = SaveAsPrompt(processingRule.PortfolioSettingsPDFPortfolioFileName, "Choose where to save Portfolio PDF file")
                    If saveString <> String.Empty Then
                        If processingRule.PortfolioSettingsPDFPortfolioFileName <> saveString Then
                            processingRule.PortfolioSettingsPDFPortfolioFileName = saveString
                            processingRule.DateModified = Now()
                            processingRule.DateLastUsed = Now()
                            rules.Save("")
                        End If
                    Else
                        processingRule = Nothing
                        GoTo PROC_WAIT
                    End If
                End If

                lastLine = 20
                ' Encapsulated process mail messages
                _WorkStutLock = True
                ' Same handoff as the folder run: the lock is raised before the shared record is
                ' filled, and the worker clears it after copying.
                _WorkStut.Rule = processingRule
                _WorkStut.SavedFileName = pdfFileName
                _WorkStut.Engine = m_engine
                _WorkStut.RdoSession = rdoSession
                _WorkStut.RDOMail = rdoMail
                _WorkStut.index = nextJobIndex
                nextJobIndex += 1


                'Is Monoloitic file need to be generated?
                If (processingRule.PDFFileOptionsMonolithicFileWanted Or processingRule.PDFFileOptionsPortfolioWanted Or processingRule.ActionsPrintWanted Or processingRule.ActionsExecuteProgramWanted) Then
                    _WorkStut.CompleteInOrder = True
                Else
                    renameKeywords = processingRule.PDFFileOptionsRenameKeywords & processingRule.PDFFileOptionsAttachmentsRenameKeywords
                    If renameKeywords.IndexOf("<bates number>", StringComparison.OrdinalIgnoreCase) <> -1 Then
                        _WorkStut.CompleteInOrder = True
                    Else
                        _WorkStut.CompleteInOrder = False
                    End If
                End If

                ' New multi process implementation
                DoPDFQue()

                ' Wait till job is submitted
                While _WorkStutLock
                    Application.DoEvents()
                    Thread.Sleep(200)
                End While

                ' A cancel stops the file loop right after the current handoff; the jobs already
                ' started still finish at PROC_WAIT.
                If _CancelConversion Then
                    Exit For
                End If

                If mailOK Then
                    okCounter = okCounter + 1
                Else
                    badCounter = badCounter + 1
                End If

                lastLine = 56

                lastLine = 62

                If Not m_keepGoing Then
                    Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "KeepGoing: " & m_keepGoing)
                    Exit For
                End If
                lastLine = 64


                lastLine = 68
                Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "Completed rolling through " & CStr(index) & " items")

                lastLine = 42
                If Not m_keepGoing Then
                    Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("ProcessMSGNow", "keepGoing: " & m_keepGoing)
                    Exit For
                End If
            Next
            ' Need to wait for all Pro Objects to finish
PROC_WAIT:
            ' Same wait as the folder run. The EML folder and the processors are touched only
            ' after every slot is free.
            _CancelConversion = True
            While (_CProcessPDFBusy(1) Or _CProcessPDFBusy(2) Or _CProcessPDFBusy(3) Or _CProcessPDFBusy(4) Or _CProcessPDFBusy(5) Or _CProcessPDFBusy(6) Or _CProcessPDFBusy(7) Or _CProcessPDFBusy(8) Or _CProcessPDFBusy(9) Or _CProcessPDFBusy(10))
                Dim busyList As String = String.Empty
                Dim idx1 As Integer
                For idx1 = 1 To 10
                    If _CProcessPDFBusy(idx1) Then
                        If busyList.Length = 0 Then
                            busyList = busyList & "Process " & idx1.ToString()
                        Else
                            busyList = busyList & ", Process " & idx1.ToString()
                        End If
                    End If
                Next
                lblMsgProgress.Text = String.Concat("Waiting for ", busyList, " to complete.")
                Application.DoEvents()
                Thread.Sleep(100)
            End While

            ' The EML temp folder is removed only after every worker has finished, because queued
            ' jobs read their MSG copies from it. tempEmlFolder stays empty when no EML file
            ' was in the list, and then nothing is deleted.
            If tempEmlFolder <> "" Then
                Call ElnetoShared.CYSUtil.YSUtil_RecursiveDeleteFolder(tempEmlFolder, False)
            End If

            Call DisposeCProcessPDF()

            ' Guards the cancelled-prompt case, which leaves processingRule Nothing; the rules are
            ' saved either way.
            If processingRule IsNot Nothing Then processingRule.DateLastUsed = Now
            rules.Save("")

            'set the progress bars to min and max
            lastLine = 30
            lblMsgProgress.Text = "Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors"
            ' Cleared here because UpdateFileName also writes finished file names to this label
            ' during the MSG run.
            lblEmailAddress.Text = ""
            System.Windows.Forms.Application.DoEvents()

            ExceptionSuppressWarningsWanted = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", "False")
            ExceptionSuppressSuccessWanted = GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", "False")

            ' Add status
            If _TotalPDFErrorCount = 0 Then
                If ExceptionSuppressSuccessWanted = False Then
                    Dim dontShowMeThisMsg As CheckState = CheckState.Unchecked
                    InfoBox.InformationBox.Show("Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors", dontShowMeThisMsg, "Save As PDF Pro", New Drawing.Icon(My.Application.Info.DirectoryPath & "\Images\ElnetoSoftware.ico"), InfoBox.InformationBoxCheckBox.Show, InfoBox.InformationBoxOrder.TopMost)
                    If dontShowMeThisMsg = CheckState.Checked Then
                        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressSuccessWanted", "True")
                        ExceptionSuppressSuccessWanted = True
                    End If
                End If
            Else
                If ExceptionSuppressWarningsWanted = False Then
                    Dim dontShowMeThisMsg As CheckState = CheckState.Indeterminate
                    InfoBox.InformationBox.Show("Failed to save email count " & CStr(_TotalPDFErrorCount) & " of " & CStr(_TotalPDFCount) & " emails", dontShowMeThisMsg, "Save As PDF Pro", New Drawing.Icon(My.Application.Info.DirectoryPath & "\Images\ElnetoSoftware.ico"), InfoBox.InformationBoxCheckBox.Show, InfoBox.InformationBoxOrder.TopMost)
                    If dontShowMeThisMsg = CheckState.Checked Then
                        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", "ExceptionSuppressWarningsWanted", "True")
                        ExceptionSuppressWarningsWanted = True
                    End If
                End If
            End If
            Call SaveAsPDFPro.SaveAsPDFShared.GlobalShared.WriteToLog("YSButtonAction", "Successfully saved " & CStr(_TotalPDFCount) & " emails with " & CStr(_TotalPDFErrorCount) & " errors")
        Else
            ' Without the rule nothing is converted; the editor opens on the missing tag so the
            ' user can create it.
            Me.TopMost = False
            MsgBox("Error occurred.  Could not find rule  Windows Process Msg Now ", , "Process MSG Now")
            EditButtonRule("Windows PDF Process MSG Now Conversion (options button)")
            Me.TopMost = True
        End If
        ' Common exit for both the converted and the missing-rule paths: TopMost, the buttons and
        ' the Ready message are restored.
        Me.TopMost = True
        cmdProcessMsgNow.Enabled = True
        cmdMSGCancel.Enabled = False
        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Ready")
        '  release OL
        oNS = Nothing
        Exit Sub
' Any unhandled error in the MSG run lands here; the buttons are reset, Ready is sent, and
' lastLine shows which step was reached.
PROC_ERR:
        cmdProcessMsgNow.Enabled = True
        cmdMSGCancel.Enabled = False
        ' This makes sure that the Engine API QueueID isn't broadcasting simultaneously
        Engine.YSSendMessageToModule("EngineQueue", "SaveAsPDFPro; Status:Ready")
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  LastLineNumber: " & lastLine & ";  Reason: " & Err.Description, CType(0, MsgBoxResult), "ProcessMSGNow")

    End Sub
End Class
