' Stand-in for the add-in host's interface library (ElnetoInterfaceEngine): the property page
' interface the host calls, and the host's engine as the pages see it. The engine here hosts no
' other module: it keeps the status the modules report through its queue and answers any other
' module with "error".
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>What the host calls on a module's property page.</summary>
Public Interface IModulePropAPI
    Sub SetHost(ByRef theHost As Object)
    ReadOnly Property Dirty As Boolean
    WriteOnly Property Enabled As Boolean
    Sub Apply()
    Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
End Interface

''' <summary>The host's engine, handed to the pages by the host.</summary>
Public Class IEngineAPI

    Public Sub New(outlookApplication As Outlook.Application)
        olApp = outlookApplication
    End Sub

    ''' <summary>The Outlook the host runs in.</summary>
    Public ReadOnly Property olApp As Outlook.Application

    ''' <summary>The last status each module reported to the "EngineQueue", e.g. "Busy" for "SaveAsPDFPro".</summary>
    Public ReadOnly Property ModuleStatus As New Dictionary(Of String, String)

    ''' <summary>
    ''' Sends a message to a module hosted by the engine. "EngineQueue" takes status messages of the
    ''' form "Module; Status:State"; no other module is hosted here, so any other module answers "error".
    ''' </summary>
    Public Overridable Function YSSendMessageToModule(moduleName As String, message As String) As String
        If moduleName <> "EngineQueue" Then Return "error"
        Dim parts = message.Split(";"c)
        Dim status = If(parts.Length > 1, parts(1).Trim(), "")
        If parts.Length < 2 OrElse Not status.StartsWith("Status:") Then Return "error"
        SyncLock ModuleStatus
            ModuleStatus(parts(0).Trim()) = status.Substring("Status:".Length)
        End SyncLock
        Return "ok"
    End Function
End Class

''' <summary>The engine's shared functions; the pages import the name and use none of them.</summary>
Public Class IEngineFunctions
End Class

''' <summary>The engine's date functions; the pages import the name and use none of them.</summary>
Public Class IEngineDate
End Class
