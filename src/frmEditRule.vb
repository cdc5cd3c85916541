#Region " Option Statements "
Option Explicit On
Option Strict On
#End Region

#Region " Imports "

Imports ElnetoInterfaceEngine.IEngineFunctions
Imports ElnetoInterfaceEngine.IEngineDate
Imports ElnetoInterfaceEngine.IEngineAPI
Imports outlook = Microsoft.Office.Interop.Outlook

#End Region

#Region " frmEditRule "

Partial Public Class frmEditRule

#Region " Variables "

    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    Private m_olApp As outlook.Application
    ''' <summary>
    ''' Reading a missing key through the indexer throws KeyNotFoundException.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)
    Private m_rule As SaveAsPDFPro.SaveAsPDFShared.CRule
    Private m_ruleIsNew As Boolean
    ''' <summary>
    ''' The default string comparer is ordinal and case-sensitive, so keys that differ only in case
    ''' are stored as separate entries.
    ''' </summary>
    Private m_synchronizeFolderList As Dictionary(Of String, ElnetoShared.CFolder)

    Private m_justDisabledTheRule As Boolean
    Private m_initializing As Boolean ' holds whether or not the window is initializing.

    ''' <summary>
    ''' Until assigned this holds 0, which matches no MsgBoxResult member, so comparing it with OK,
    ''' Cancel, Yes or No gives False.
    ''' </summary>
    Private m_result As MsgBoxResult

    Private m_warningPromptWanted As Boolean

    Private m_saving As Boolean

    Private m_formClosing As Boolean

#End Region

#Region " Sending Back To The Main Form "

    Public Event AllDone As AllDoneEventHandler

#End Region

#Region " All Windows Messages "

#Region " Import DLL's "
    ''' <summary>
    ''' Retrieves the window handle to the active window attached to the 
    ''' calling thread's message queue.
    ''' </summary>
    ''' <returns>Returns the return value is the window handle 
    ''' to the active window attached to the 
    ''' calling thread's message queue. If there is no such 
    ''' window, the return value is NULL. To get extended error 
    ''' information, call GetLastError.</returns>
    ''' <remarks>The GetActiveWindow function does not retrieve 
    ''' a window handle to a window of a message queue 
    ''' attached to another thread.</remarks>
    Private Declare Function GetActiveWindow Lib "user32" () As Integer

#End Region

#End Region

End Class

#End Region
