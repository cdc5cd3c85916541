Imports System.Windows.Forms
Imports Xunit

''' <summary>The property page as the host uses it.</summary>
Public Class UC1Tests

    ''' <summary>
    ''' Settings are stored before the host is created so the page reads them on load. Loading alone
    ''' must leave the page clean and raise no status change.
    ''' </summary>
    <Fact>
    Public Sub OpeningThePageShowsTheStoredPromptSettings()
        Using box As New Sandbox()
            box.SetSetting("ExceptionSuppressWarningsWanted", "True")
            box.SetSetting("ExceptionSuppressSuccessWanted", "False")
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                Assert.True(Find.Control(Of CheckBox)(window, "chkExceptionSuppressWarningsWanted").Checked)
                ' The success checkbox's name differs from its stored key
                ' "ExceptionSuppressSuccessWanted". The test relies on this pairing.
                Assert.False(Find.Control(Of CheckBox)(window, "chkExceptionsSuppressSuccessPromptsWanted").Checked)
                Assert.False(host.Page.Dirty)
                Assert.Equal(0, host.StatusChanges)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' No settings are stored beforehand. One checkbox change must mark the page dirty and notify
    ''' the host exactly once before Apply.
    ''' </summary>
    <Fact>
    Public Sub ApplyStoresBothSettingsAfterTheHostIsToldOfTheChange()
        Using box As New Sandbox()
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                Find.Control(Of CheckBox)(window, "chkExceptionsSuppressSuccessPromptsWanted").Checked = True
                Assert.True(host.Page.Dirty)
                Assert.Equal(1, host.StatusChanges)

                ' Apply is located by its caption among the window's direct child controls. Single
                ' throws if there is no such button or more than one.
                window.Controls.OfType(Of Button)().Single(Function(b) b.Text = "Apply").PerformClick()

                Assert.Equal("True", box.Setting("ExceptionSuppressSuccessWanted"))
                ' The untouched checkbox is still written on Apply, as "False".
                Assert.Equal("False", box.Setting("ExceptionSuppressWarningsWanted"))
                Assert.False(host.Page.Dirty)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Only the page is used here, no window. The same message answers "yes" before SavePath is
    ''' stored and "ok" after.
    ''' </summary>
    <Fact>
    Public Sub ModuleIsReportedConfiguredOnlyWhileNoSavePathIsSet()
        Using box As New Sandbox()
            Dim host = box.CreateHost()
            Assert.Equal("yes", host.Page.SendPropMessage("ModuleConfiguredCorrectly", ""))
            box.SetSetting("SavePath", "/tmp/pdf")
            Assert.Equal("ok", host.Page.SendPropMessage("ModuleConfiguredCorrectly", ""))
            Assert.Equal("ok", host.Page.SendPropMessage("ResetHelpText", ""))
        End Using
    End Sub

    <Fact>
    Public Sub DisablingThePageDisablesItsControls()
        Using box As New Sandbox()
            Dim host = box.CreateHost()
            Using window = host.CreateWindow()
                window.Show()
                ' Disabling the page must reach nested controls. A disabled button also reports
                ' CanFocus as false.
                host.Page.Enabled = False
                Assert.False(Find.Control(Of Control)(window, "vsIndexTab1").Enabled)
                Assert.False(Find.Control(Of Control)(window, "cmdShowRules").CanFocus)
            End Using
        End Using
    End Sub
End Class
