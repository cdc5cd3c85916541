Imports System.Windows.Forms
Imports Xunit

''' <summary>Every form opens, with its resources, through the buttons that open it from the host's page.</summary>
Public Class FormsTests

    ''' <summary>The page in the host stand-in's window, shown, for the length of action.</summary>
    Friend Shared Sub OnPage(box As Sandbox, action As Action(Of Form))
        Dim host = box.CreateHost()
        Using window = host.CreateWindow()
            window.Show()
            action(window)
        End Using
    End Sub

    ''' <summary>The open form of this class (the forms are Friend, so found by class name).</summary>
    Friend Shared Function OpenForm(className As String) As Form
        Return Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f.GetType().Name = className)
    End Function

    ''' <summary>Brings the tab pages holding the button to the front, as a user would, and clicks it.</summary>
    Friend Shared Sub Press(parent As Control, buttonName As String)
        Dim button = Find.Control(Of Button)(parent, buttonName)
        Dim pages As New List(Of TabPage)
        Dim c = button.Parent
        While c IsNot Nothing
            If TypeOf c Is TabPage Then pages.Insert(0, DirectCast(c, TabPage))
            c = c.Parent
        End While
        For Each page In pages
            DirectCast(page.Parent, TabControl).SelectedTab = page
        Next
        button.PerformClick()
    End Sub

    <Fact>
    Public Sub ShowRulesOpensTheRulesGrid()
        Using box As New Sandbox(), watcher As New FormWatcher(Sub(f) f.Close())
            OnPage(box, Sub(window)
                            Press(window, "cmdShowRules")
                            Dim grid = OpenForm("frmGridRules")
                            Assert.True(grid.Visible)
                            grid.Close()
                        End Sub)
            Assert.Empty(watcher.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowOpensTheProcessNowForm()
        Using box As New Sandbox(), watcher As New FormWatcher(Sub(f) f.Close())
            OnPage(box, Sub(window)
                            Press(window, "cmdProcessNow2")
                            Dim form = OpenForm("frmProcessNow")
                            Assert.True(form.Visible)
                            Assert.NotNull(Find.Control(Of Button)(form, "cmdProcessNow").Image)
                            form.Close()
                        End Sub)
            Assert.Empty(watcher.Seen)
        End Using
    End Sub

    <Theory>
    <InlineData("cmdEditToolbarButtonSaveAsPDF")>
    <InlineData("cmdEditToolbarButtonSaveAsPDFPortfolio")>
    <InlineData("cmdBatchModeEditRuleMonolithic")>
    <InlineData("cmdBatchModeEditRulePDFPortfolio")>
    Public Sub EachEditButtonOpensTheRuleEditor(button As String)
        Dim seen = InRuleEditor(button, Sub(editor)
                                        End Sub)
        Assert.Equal({"frmEditRule"}, seen)
    End Sub

    ''' <summary>
    ''' Opens the rule editor from a button of the page, lets act use it, then cancels it (saying
    ''' No to saving). Every other modal window that opens meanwhile is closed. Gives the class
    ''' names of the modal windows seen.
    ''' </summary>
    Private Shared Function InRuleEditor(pageButton As String, act As Action(Of Form)) As List(Of String)
        Using box As New Sandbox(), driver As New ModalDriver(),
              watcher As New FormWatcher(Sub(f)
                                             If f.GetType().Name <> "frmEditRule" Then
                                                 f.Close()
                                                 Return
                                             End If
                                             act(f)
                                             Press(f, "cmdCancel")
                                         End Sub, "Save As PDF Pro")
            driver.Click("Save As PDF Pro", "No")
            OnPage(box, Sub(window) Press(window, pageButton))
            Return watcher.Seen
        End Using
    End Function

    <Theory>
    <InlineData("cmdPDFFileOptionsRenameOptions", "frmRenameOptions")>
    <InlineData("cmdPDFFileOptionsFolderOptions", "frmRenameOptions")>
    <InlineData("cmdTimerConfiguration", "frmTimerConfiguration")>
    <InlineData("cmdPDFFileOptionsSaveFolder", "DialogForm")>
    <InlineData("cmdPDFFileOptionsAttachmentsSaveFolder", "DialogForm")>
    <InlineData("cmdActionsExecuteBuiltInFolder", "DialogForm")>
    Public Sub RuleEditorButtonsOpenTheirWindows(button As String, className As String)
        Dim seen = InRuleEditor("cmdEditToolbarButtonSaveAsPDF", Sub(editor) Press(editor, button))
        Assert.Equal({"frmEditRule", className}, seen)
    End Sub

    <Fact>
    Public Sub PreviousFormCanBeCreatedAndShown()
        Using form As New SaveAsPDFProProp.frmPrevious()
            form.Show()
            Assert.True(form.Visible)
        End Using
    End Sub

End Class

''' <summary>
''' Acts once on each modal window that is shown while it watches, by its class rather than its
''' title (some titles come from the language strings), and notes the class names it saw. Windows
''' titled with one of the ignored titles are left to a ModalDriver.
''' </summary>
Friend Class FormWatcher
    Implements IDisposable

    Private ReadOnly m_timer As New Timer() With {.Interval = 50}
    Private ReadOnly m_handled As New HashSet(Of Form)
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(action As Action(Of Form), ParamArray ignoredTitles As String())
        AddHandler m_timer.Tick,
            Sub()
                For Each form In Application.OpenForms.Cast(Of Form)().ToList()
                    If form.Visible AndAlso form.Modal AndAlso Not m_handled.Contains(form) AndAlso Not ignoredTitles.Contains(form.Text) Then
                        m_handled.Add(form)
                        Seen.Add(form.GetType().Name)
                        ' Run from the message loop, so that a modal window the action opens is watched too.
                        form.BeginInvoke(New Action(Sub() action(form)))
                    End If
                Next
            End Sub
        m_timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
    End Sub
End Class
