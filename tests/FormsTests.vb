Imports System.Windows.Forms
Imports Xunit

''' <summary>Every form opens, with its resources, through the buttons that open it from the host's page.</summary>
Public Class FormsTests

    <Fact>
    Public Sub ShowRulesOpensTheRulesGrid()
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            Press(window, "cmdShowRules")
            Dim grid = OpenForm("frmGridRules")
            Assert.True(grid.Visible)
            grid.Close()
            driver.Check()
        End Using
    End Sub

    <Fact>
    Public Sub ProcessNowOpensTheProcessNowForm()
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            Press(window, "cmdProcessNow2")
            Dim form = OpenForm("frmProcessNow")
            Assert.True(form.Visible)
            Assert.NotNull(Find.Control(Of Button)(form, "cmdProcessNow").Image)
            form.Close()
            driver.Check()
        End Using
    End Sub

    <Theory>
    <InlineData("cmdEditToolbarButtonSaveAsPDF")>
    <InlineData("cmdEditToolbarButtonSaveAsPDFPortfolio")>
    <InlineData("cmdBatchModeEditRuleMonolithic")>
    <InlineData("cmdBatchModeEditRulePDFPortfolio")>
    Public Sub EachEditButtonOpensTheRuleEditor(button As String)
        InRuleEditor(button, Sub(editor)
                             End Sub)
    End Sub

    ''' <summary>
    ''' Opens the rule editor from a button of the page, lets act use it, then cancels it (saying
    ''' No to saving). The windows of the classes named in closed, and no other, must open
    ''' meanwhile, in that order; each is closed.
    ''' </summary>
    Private Shared Sub InRuleEditor(pageButton As String, act As Action(Of Form), ParamArray closed As String())
        Using box As New Sandbox(), driver As New ModalDriver(), window = box.ShowPage()
            driver.Answer("frmEditRule", Sub(editor)
                                             act(editor)
                                             Press(editor, "cmdCancel")
                                         End Sub)
            For Each className In closed
                driver.Answer(className, Sub(f) f.Close())
            Next
            driver.Click("Save As PDF Pro", "No")
            Press(window, pageButton)
            driver.Check()
        End Using
    End Sub

    <Theory>
    <InlineData("cmdPDFFileOptionsRenameOptions", "frmRenameOptions")>
    <InlineData("cmdPDFFileOptionsFolderOptions", "frmRenameOptions")>
    <InlineData("cmdTimerConfiguration", "frmTimerConfiguration")>
    <InlineData("cmdPDFFileOptionsSaveFolder", "DialogForm")>
    <InlineData("cmdPDFFileOptionsAttachmentsSaveFolder", "DialogForm")>
    <InlineData("cmdActionsExecuteBuiltInFolder", "DialogForm")>
    Public Sub RuleEditorButtonsOpenTheirWindows(button As String, className As String)
        InRuleEditor("cmdEditToolbarButtonSaveAsPDF", Sub(editor) Press(editor, button), className)
    End Sub

    <Fact>
    Public Sub PreviousFormCanBeCreatedAndShown()
        Using form As New SaveAsPDFProProp.frmPrevious()
            form.Show()
            Assert.True(form.Visible)
        End Using
    End Sub

End Class
