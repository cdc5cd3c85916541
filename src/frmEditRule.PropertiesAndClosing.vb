' Exposes the rule editor's engine, rule, language strings, new-rule flag and result, and decides
' what happens when the form closes. The OK button's enabled state doubles as the unsaved-changes
' flag, which SetDirty sets. On closing, unless a save is under way, an enabled OK button brings
' up a Yes/No/Cancel prompt. Yes runs the OK handler, while No, or a form with no changes, reports
' Cancel through AllDone. The Cancel button closes the form, so it goes through the same prompt.
Imports SaveAsPDFPro.SaveAsPDFShared
Imports ElnetoShared.Support
Imports SaveAsPDFPro.MailMessageShared
Imports SaveAsPDFPro.SharedUtils
Imports Microsoft.VisualBasic.CompilerServices
Imports SaveAsPDFPro.Utils

Partial Public Class frmEditRule
    Inherits System.Windows.Forms.Form

    '======================================================================
    '          usercontrol form scope private storage 
    '----------------------------------------------------------------------


    '======================================================================
    '          properties
    '----------------------------------------------------------------------
    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Return m_engine
        End Get
        Set(ByVal value As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = value
            ' Each assignment also reads olApp from the new engine, so m_olApp follows the current
            ' engine.
            m_olApp = m_engine.olApp
        End Set
    End Property
    Public Property Rule() As CRule
        Get
            Return m_rule
        End Get
        Set(ByVal value As CRule)
            m_rule = value
        End Set
    End Property
    Public Property LangStrings() As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property
    Public Property RuleIsNew() As Boolean
        Get
            Return m_ruleIsNew
        End Get
        Set(ByVal value As Boolean)
            m_ruleIsNew = value
        End Set
    End Property
    Public Property Result() As Global.Microsoft.VisualBasic.MsgBoxResult
        Get
            Return m_result
        End Get
        Set(ByVal value As Global.Microsoft.VisualBasic.MsgBoxResult)
            m_result = value
        End Set
    End Property


    Private Sub SetDirty()
        ' Control changes made while the form is being filled are not counted as edits.
        If Not m_initializing Then
            Me.cmdOk.Enabled = True
        End If
    End Sub

    Private Sub frmEditRule_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        On Error GoTo procError

        ' When m_saving is set, the close goes ahead with no prompt and no AllDone raised here.
        If Not m_saving Then
            If Me.cmdOk.Enabled Then
                Select Case MsgBox("Save changes?", MsgBoxStyle.YesNoCancel, "Save As PDF Pro")

                    Case MsgBoxResult.Yes

                        ' This is set before the OK handler runs and cleared if the save fails, so
                        ' it stays True only when the close goes ahead.
                        m_formClosing = True
                        Me.cmdOk_Click(Me, New System.EventArgs)
                        ' A check that stopped the save keeps the form open for the fix.
                        If m_result <> MsgBoxResult.Ok Then
                            m_formClosing = False
                            e.Cancel = True
                        End If

                    Case MsgBoxResult.No
                        'tell our parent the form has been closed by the user.
                        m_result = MsgBoxResult.Cancel
                        RaiseEvent AllDone(m_result)

                    Case MsgBoxResult.Cancel
                        ' Choosing Cancel in the prompt keeps the form open with its edits.
                        e.Cancel = True
                        Exit Sub

                End Select
            Else
                'tell our parent the form has been closed by the user.
                m_result = MsgBoxResult.Cancel
                RaiseEvent AllDone(m_result)
            End If
        End If

        Exit Sub

procError:
        ' After an error is shown, the close still goes ahead unless e.Cancel was already set.
        Dim emsg As String = "Error occurred.  Reason: " & Err.Description
        ElnetoShared.CYSUtil.YSUtil_MsgBox(emsg, MsgBoxResult.Ok, "SaveAsPDFPro.frmEditRule.FormClosing")

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Close raises FormClosing, so unsaved edits still bring up the save prompt.
        Me.Close()

    End Sub

End Class
