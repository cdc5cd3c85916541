Imports System.IO
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports SaveAsPDFPro.SaveAsPDFShared
Imports Xunit

' The tests share the settings store, the app data folder and the WinForms message loop: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A clean place for one test: the add-in's settings are cleared, the app data folder and a mailbox
''' are new temporary folders.
''' </summary>
Public Class Sandbox
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "SaveAsPDFProTests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Mailbox As String

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Folder, "config"))
        Mailbox = Path.Combine(Folder, "Mailbox")
        Directory.CreateDirectory(Path.Combine(Mailbox, "Inbox"))
        ClearSettings()
    End Sub

    Private Shared Sub ClearSettings()
        Try
            DeleteSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle())
        Catch ex As ArgumentException
            ' Nothing stored.
        End Try
    End Sub

    Public Sub SetSetting(key As String, value As String)
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", key, value)
    End Sub

    Public Function Setting(key As String) As String
        Return GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "SaveAsPDFPro", key, Nothing)
    End Function

    ''' <summary>The host stand-in with its page, over this sandbox's mailbox.</summary>
    Public Function CreateHost() As Host.PageHost
        Return New Host.PageHost(New Microsoft.Office.Interop.Outlook.Application(Mailbox))
    End Function

    ''' <summary>The host stand-in's window with its page, shown.</summary>
    Public Function ShowPage() As Form
        Dim window = CreateHost().CreateWindow()
        window.Show()
        Return window
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
        ClearSettings()
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>
''' Answers the modal windows (message boxes, dialogs, the forms) that the code under test opens, in
''' the order given: each answer waits until the newest modal window is of the named form class (some
''' titles come from the language strings) or has a title containing the text, then acts on it from
''' the message loop, so that a window the action opens is answered too (a timer does not tick again
''' inside its own Tick handler). A window left unanswered for Patience, and every window after
''' that or after a failed answer, is closed (No, else Cancel) so that the test ends; Check reports it.
''' </summary>
Public Class ModalDriver
    Implements IDisposable

    Private Shared ReadOnly Patience As TimeSpan = TimeSpan.FromSeconds(10)
    Private ReadOnly m_timer As New Timer() With {.Interval = 50}
    Private ReadOnly m_answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly m_running As New HashSet(Of Form)
    Private m_posted As Form
    Private m_waiting As Form
    Private m_since As Date
    Private m_failure As Exception
    ''' <summary>Each window answered: its title, then its message or labels.</summary>
    Public ReadOnly Seen As New List(Of String)
    ''' <summary>Each window closed because no answer came for it.</summary>
    Public ReadOnly Unanswered As New List(Of String)

    Public Sub New()
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    ''' <summary>When the newest window is of this form class, or titled with this text, act on it.</summary>
    Public Function Answer(formOrTitle As String, action As Action(Of Form)) As ModalDriver
        m_answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(formOrTitle, action))
        Return Me
    End Function

    ''' <summary>When a window titled with title appears, click its button with this text.</summary>
    Public Function Click(title As String, button As String) As ModalDriver
        Return Answer(title, Sub(f) ClickButton(f, button))
    End Function

    ''' <summary>When a message box titled title appears, keep its text in texts and click its button.</summary>
    Public Function Reply(title As String, button As String, texts As List(Of String)) As ModalDriver
        Return Answer(title, Sub(f)
                                 texts.Add(Message(f))
                                 ClickButton(f, button)
                             End Sub)
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        ' An action posted and not started yet: its window is still to be acted on.
        If m_posted IsNot Nothing AndAlso m_posted.Visible AndAlso Not m_posted.IsDisposed Then Return
        m_posted = Nothing
        Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        If top Is Nothing OrElse m_running.Contains(top) Then
            m_waiting = Nothing
            Return
        End If
        If top IsNot m_waiting Then
            m_waiting = top
            m_since = Now
        End If
        Dim broken = m_failure IsNot Nothing OrElse Unanswered.Count > 0
        If Not broken AndAlso m_answers.Count > 0 Then
            Dim key = m_answers.Peek().Key
            If top.GetType().Name = key OrElse top.Text.Contains(key) Then
                Seen.Add(Describe(top))
                Post(top, m_answers.Dequeue().Value)
                Return
            End If
        End If
        If broken OrElse Now - m_since > Patience Then
            Unanswered.Add(Describe(top))
            Post(top, AddressOf Dismiss)
        End If
    End Sub

    ''' <summary>Runs action on form once this tick is over; a failure is kept and closes the window.</summary>
    Private Sub Post(form As Form, action As Action(Of Form))
        m_posted = form
        m_waiting = Nothing
        form.BeginInvoke(New MethodInvoker(Sub()
                                               m_posted = Nothing
                                               m_running.Add(form)
                                               Try
                                                   action(form)
                                               Catch ex As Exception
                                                   If m_failure Is Nothing Then m_failure = ex
                                                   Dismiss(form)
                                               Finally
                                                   m_running.Remove(form)
                                               End Try
                                           End Sub))
    End Sub

    ''' <summary>Closes a window as a user who does not want it: No, else Cancel.</summary>
    Private Shared Sub Dismiss(form As Form)
        Dim no = AllControls(form).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "No")
        If no IsNot Nothing Then
            no.PerformClick()
        Else
            form.DialogResult = DialogResult.Cancel
            form.Close()
        End If
    End Sub

    ''' <summary>The text of a Mono message box; for another window, its title.</summary>
    Public Shared Function Message(form As Form) As String
        Dim field = form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, form.Text, CStr(field.GetValue(form)))
    End Function

    ''' <summary>The title, then the message of a message box or the labels of another window.</summary>
    Private Shared Function Describe(form As Form) As String
        Dim labels = AllControls(form).OfType(Of Label)().Select(Function(l) l.Text)
        Return form.Text & ": " & If(labels.Any(), String.Join(" | ", labels), Message(form))
    End Function

    Public Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandChild In AllControls(child)
                Yield grandChild
            Next
        Next
    End Function

    Public Shared Sub ClickButton(form As Form, text As String)
        AllControls(form).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub

    ''' <summary>A Mono file dialog's "File name" box.</summary>
    Public Shared Function FileNameBox(form As Form) As ComboBox
        Return AllControls(form).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
    End Function

    ''' <summary>Fills a Mono file dialog's "File name" box and presses its Open or Save button.</summary>
    Public Shared Sub ChooseFile(form As Form, fileName As String)
        FileNameBox(form).Text = fileName
        AllControls(form).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>True when all answers were used, none failed and no window was left unanswered.</summary>
    Public ReadOnly Property Done As Boolean
        Get
            Return m_answers.Count = 0 AndAlso m_failure Is Nothing AndAlso Unanswered.Count = 0
        End Get
    End Property

    ''' <summary>Fails the test when an answer failed or was never used, or a window was left unanswered.</summary>
    Public Sub Check()
        Dim seenTitles = String.Join(", ", Seen.Select(Function(s) s.Split(":"c)(0)))
        If m_failure IsNot Nothing Then Throw New Exception("An answer failed; seen: " & seenTitles, m_failure)
        Assert.True(Unanswered.Count = 0, "Left unanswered: " & String.Join(", ", Unanswered))
        Assert.True(m_answers.Count = 0, "Never answered: " & String.Join(", ", m_answers.Select(Function(a) a.Key)) & "; seen: " & seenTitles)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        m_timer.Dispose()
    End Sub
End Class

Public Module Find
    ''' <summary>The control of this name anywhere inside parent.</summary>
    Public Function Control(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>The one open form of this class (some forms are Friend, so found by class name).</summary>
    Public Function OpenForm(className As String) As Form
        Return Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = className)
    End Function

    ''' <summary>The one open form of this type.</summary>
    Public Function OpenForm(Of T As Form)() As T
        Return DirectCast(OpenForm(GetType(T).Name), T)
    End Function
End Module

''' <summary>What a user does with the forms' controls.</summary>
Public Module UserActions
    ''' <summary>Brings the tab pages holding the named button to the front, as a user does, and clicks it.</summary>
    Public Sub Press(parent As Control, name As String)
        Dim button = Find.Control(Of Button)(parent, name)
        Dim pages As New Stack(Of TabPage)
        Dim c = button.Parent
        While c IsNot Nothing
            If TypeOf c Is TabPage Then pages.Push(DirectCast(c, TabPage))
            c = c.Parent
        End While
        For Each page In pages
            DirectCast(page.Parent, TabControl).SelectedTab = page
        Next
        Assert.True(button.Enabled, name & " is disabled")
        button.PerformClick()
    End Sub

    ''' <summary>Presses the page's "Process Now...": the window it opens.</summary>
    Public Function OpenProcessNow(window As Form) As Form
        Press(window, "cmdProcessNow2")
        Return OpenForm("frmProcessNow")
    End Function

    ''' <summary>Chooses folder in Mono's folder browser, as its tree would, and presses OK.</summary>
    Public Sub BrowseTo(dialog As Form, folder As String)
        Dim owner = dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
        DirectCast(owner, FolderBrowserDialog).SelectedPath = folder
        ModalDriver.ClickButton(dialog, "OK")
    End Sub

    ''' <summary>
    ''' Selects these rows of the rules grid (1 is the first rule) as Ctrl+Click does, in the order
    ''' given: the last one is current.
    ''' </summary>
    Public Sub SelectRows(grid As Form, ParamArray rows As Integer())
        Dim view As DataGridView = Find.Control(Of C1FlexGrid)(grid, "grdRules")
        view.CurrentCell = view.Rows(rows.Last() - 1).Cells(0)
        view.ClearSelection()
        For Each row In rows
            view.Rows(row - 1).Selected = True
        Next
    End Sub
End Module

''' <summary>The default rules store, as the tests fill and read it.</summary>
Public Module RuleStore
    ''' <summary>The rules as the default store holds them now.</summary>
    Public Function StoredRules() As CRules
        Dim rules As New CRules()
        Assert.True(rules.Load())
        Return rules
    End Function

    ''' <summary>The tags of the stored rules, in order.</summary>
    Public Function StoredTags() As String()
        Dim rules = StoredRules()
        Return Enumerable.Range(0, rules.Count).Select(Function(i) rules(i).Tag).ToArray()
    End Function

    ''' <summary>Makes these rules the default store.</summary>
    Public Sub StoreRules(ParamArray rules As CRule())
        Dim store As New CRules()
        For Each rule In rules
            store.Add(rule)
        Next
        Assert.True(store.Save())
    End Sub

    ''' <summary>A rule as the grid's Add makes it, watching the Inbox.</summary>
    Public Function NewRule(id As Integer, tag As String) As CRule
        Dim rule As New CRule With {.RuleId = id, .Tag = tag, .Enabled = True, .ConditionTypeAllWanted = True,
                                    .PDFFileOptionsSaveAllAsOneWanted = True, .DateCreated = New Date(2024, 5, 1, 9, 30, 0)}
        rule.MonitoredFolderList.Add(New COutlookFolder With {.Name = "Inbox", .EntryId = "Inbox", .StoreId = "Mailbox", .FullPathName = "\\Mailbox\Inbox"})
        Return rule
    End Function
End Module
