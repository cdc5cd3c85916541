Imports System.IO
Imports System.Xml.Serialization

Namespace SaveAsPDFShared

    ''' <summary>The rules, kept in order in an XML file.</summary>
    Public Class CRules
        Private Shared ReadOnly Serializer As New XmlSerializer(GetType(List(Of CRule)), New XmlRootAttribute("Rules"))
        Private m_rules As New List(Of CRule)

        ''' <summary>The default rules file in the app data folder.</summary>
        Public Shared Function FetchRulesLocation() As String
            Return ElnetoShared.CYSUtil.YSUtil_GetAppDataFolder() & "SaveAsPDFProRules.xml"
        End Function

        ''' <summary>
        ''' Reads the rules from path, or from the default file when path is "". A missing default file
        ''' is an empty set of rules; an unreadable file answers False and leaves the rules as they were.
        ''' </summary>
        Public Function Load(Optional path As String = "") As Boolean
            Dim file = If(path = "", FetchRulesLocation(), path)
            Try
                If path = "" AndAlso Not System.IO.File.Exists(file) Then
                    m_rules = New List(Of CRule)
                    Return True
                End If
                Using reader = System.IO.File.OpenRead(file)
                    m_rules = DirectCast(Serializer.Deserialize(reader), List(Of CRule))
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is UnauthorizedAccessException
                GlobalShared.WriteToLog("CRules.Load", "Could not read the rules from " & file & ": " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Writes the rules to path, or to the default file when path is ""; False when it fails. The
        ''' XML is made in full before the file is written, so a failure while making it leaves the
        ''' file as it was.
        ''' </summary>
        Public Function Save(Optional path As String = "") As Boolean
            Dim file = If(path = "", FetchRulesLocation(), path)
            Try
                Using buffer As New MemoryStream()
                    Serializer.Serialize(buffer, m_rules)
                    System.IO.File.WriteAllBytes(file, buffer.ToArray())
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is UnauthorizedAccessException
                GlobalShared.WriteToLog("CRules.Save", "Could not write the rules to " & file & ": " & ex.Message)
                Return False
            End Try
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_rules.Count
            End Get
        End Property

        ''' <summary>Zero-based.</summary>
        Default Public ReadOnly Property Item(index As Integer) As CRule
            Get
                Return m_rules(index)
            End Get
        End Property

        ''' <summary>
        ''' Appends rule. The callers number a new rule Count + 1, which after a removal can be an id
        ''' still in use; such a rule gets the next free id, so that Find and RemoveByRuleId reach it.
        ''' </summary>
        Public Sub Add(rule As CRule)
            If Find(rule.RuleId) IsNot Nothing Then rule.RuleId = m_rules.Max(Function(r) r.RuleId) + 1
            m_rules.Add(rule)
        End Sub

        ''' <summary>The first rule with this stored RuleId, or Nothing.</summary>
        Public Function Find(ruleId As Integer) As CRule
            Return m_rules.FirstOrDefault(Function(r) r.RuleId = ruleId)
        End Function

        Public Sub RemoveByRuleId(ruleId As Integer)
            Dim rule = Find(ruleId)
            If rule IsNot Nothing Then m_rules.Remove(rule)
        End Sub

        ''' <summary>The first rule whose Tag is exactly tag, or Nothing.</summary>
        Public Function FindByTag(tag As String) As CRule
            Return m_rules.FirstOrDefault(Function(r) r.Tag = tag)
        End Function
    End Class

End Namespace
