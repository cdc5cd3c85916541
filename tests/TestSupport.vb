Imports System.IO
Imports System.Windows.Forms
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
''' Answers the modal windows (message boxes, dialogs) that the code under test opens: each answer
''' waits for a window whose title contains its text and then acts on it, in the order given.
''' </summary>
Public Class ModalDriver
    Implements IDisposable

    Private ReadOnly m_timer As New Timer() With {.Interval = 50}
    Private ReadOnly m_answers As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Public ReadOnly Seen As New List(Of String)

    Public Sub New()
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    ''' <summary>When a window titled with title appears, act on it.</summary>
    Public Function Answer(title As String, action As Action(Of Form)) As ModalDriver
        m_answers.Enqueue(New KeyValuePair(Of String, Action(Of Form))(title, action))
        Return Me
    End Function

    ''' <summary>When a window titled with title appears, click its button with this text.</summary>
    Public Function Click(title As String, button As String) As ModalDriver
        Return Answer(title, Sub(f) ClickButton(f, button))
    End Function

    Private Sub Tick(sender As Object, e As EventArgs)
        If m_answers.Count = 0 Then Return
        For Each form In Application.OpenForms.Cast(Of Form)().Reverse()
            If form.Visible AndAlso form.Modal AndAlso form.Text.Contains(m_answers.Peek().Key) Then
                Dim answer = m_answers.Dequeue()
                Seen.Add(form.Text & ": " & String.Join(" | ", AllControls(form).OfType(Of Label)().Select(Function(l) l.Text)))
                answer.Value.Invoke(form)
                Return
            End If
        Next
    End Sub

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

    ''' <summary>Fills a Mono file dialog's "File name" box and presses its Open or Save button.</summary>
    Public Shared Sub ChooseFile(form As Form, fileName As String)
        Dim nameBox = AllControls(form).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        nameBox.Text = fileName
        AllControls(form).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
    End Sub

    ''' <summary>True when all answers were used.</summary>
    Public ReadOnly Property Done As Boolean
        Get
            Return m_answers.Count = 0
        End Get
    End Property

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
End Module
