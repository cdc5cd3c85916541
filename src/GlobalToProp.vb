' Holds public string constants that name width keys for eight grid rule fields, plus keys for the
' rules grid's sort column and sort flags.
Imports System.Windows.Forms
Imports ElnetoShared
Imports ElnetoShared.CollectionsShared
Imports System.Reflection
Imports System.Object

Module GlobalToProp
#Region "Public Shared Members"
    ''' <summary>
    ''' Each value equals its constant's name without the m_pref prefix, so editing a value changes
    ''' the key text every caller receives.
    ''' </summary>
    Public Const m_prefWidthGridRulesEnabled As String = "WidthGridRulesEnabled"
    Public Const m_prefWidthGridRulesTag As String = "WidthGridRulesTag"
    Public Const m_prefWidthGridRulesDateCreated As String = "WidthGridRulesDateCreated"
    Public Const m_prefWidthGridRulesDateLastUsed As String = "WidthGridRulesDateLastUsed"
    Public Const m_prefWidthGridRulesFolderName As String = "WidthGridRulesFolderName"
    Public Const m_prefWidthGridRulesConditions As String = "WidthGridRulesConditions"
    Public Const m_prefWidthGridRulesActions As String = "WidthGridRulesActions"
    Public Const m_prefWidthGridRulesExceptions As String = "WidthGridRulesExceptions"

    ''' <summary>
    ''' Sort state uses two separate keys, one for the column and one for the flags.
    ''' </summary>
    Public Const m_prefGridRulesSortColumn As String = "GridRulesSortColumn"
    Public Const m_prefGridRulesSortFlags As String = "GridRulesSortFlags"


#End Region 'Public Shared Members

End Module
