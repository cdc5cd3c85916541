' Stand-in for the add-in's host program, which loads the property page inside Outlook. It does the
' host's part and no more: it makes the page by its ProgId, hands itself to it with SetHost, offers
' the engine and Outlook, hears the page's status changes and calls Apply from its Apply button.
' The mailbox is the folder given as the first argument, else the one named by the environment
' variable OUTLOOK_STANDIN_MAILBOX.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class PageHost

    Private ReadOnly m_page As ElnetoInterfaceEngine.IModulePropAPI

    Public Sub New(outlookApplication As Outlook.Application)
        Me.OutlookApplication = outlookApplication
        Engine = New ElnetoInterfaceEngine.IEngineAPI(outlookApplication)
        ' The host loads the page's library and makes the page by its ProgId.
        Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SaveAsPDFProProp.dll"))
        m_page = DirectCast(CreateObject("UC1_NET.UC1"), ElnetoInterfaceEngine.IModulePropAPI)
        m_page.SetHost(Me)
    End Sub

    Public ReadOnly Property Engine As ElnetoInterfaceEngine.IEngineAPI
    Public ReadOnly Property OutlookApplication As Outlook.Application

    ''' <summary>The page, as the host sees it.</summary>
    Public ReadOnly Property Page As ElnetoInterfaceEngine.IModulePropAPI
        Get
            Return m_page
        End Get
    End Property

    ''' <summary>How many times the page reported a change since the last Apply.</summary>
    Public ReadOnly Property StatusChanges As Integer

    ''' <summary>The page reports an unsaved change.</summary>
    Public Sub OnStatusChange()
        _StatusChanges += 1
    End Sub

    ''' <summary>The window the host shows the page in, with an Apply button.</summary>
    Public Function CreateWindow() As Form
        Dim pageControl = DirectCast(m_page, Control)
        Dim apply As New Button() With {.Text = "Apply", .Dock = DockStyle.Bottom}
        Dim window As New Form() With {.Text = "Save As PDF Pro - Options", .ClientSize = New Drawing.Size(pageControl.Width, pageControl.Height + apply.Height)}
        pageControl.Dock = DockStyle.Fill
        AddHandler apply.Click, Sub()
                                    m_page.Apply()
                                    _StatusChanges = 0
                                End Sub
        window.Controls.Add(pageControl)
        window.Controls.Add(apply)
        Return window
    End Function
End Class

Public Module Program

    <STAThread>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim mailbox = If(args.Length > 0, args(0), Environment.GetEnvironmentVariable(Outlook.Application.MailboxVariable))
        Dim host As New PageHost(New Outlook.Application(mailbox))
        Application.Run(host.CreateWindow())
    End Sub
End Module
