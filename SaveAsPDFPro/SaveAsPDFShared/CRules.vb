Namespace SaveAsPDFShared

    ''' <summary>The rules, kept in an XML file.</summary>
    Public Class CRules
        Private ReadOnly m_rules As New List(Of CRule)

        Public Shared Function FetchRulesLocation() As String
            Throw New NotImplementedException()
        End Function

        Public Function Load(Optional path As String = "") As Boolean
            Throw New NotImplementedException()
        End Function

        Public Function Save(Optional path As String = "") As Boolean
            Throw New NotImplementedException()
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_rules.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As CRule
            Get
                Return m_rules(index)
            End Get
        End Property

        Public Sub Add(rule As CRule)
            m_rules.Add(rule)
        End Sub

        Public Function Find(ruleId As Integer) As CRule
            Return m_rules.FirstOrDefault(Function(r) r.RuleId = ruleId)
        End Function

        Public Sub RemoveByRuleId(ruleId As Integer)
            Dim rule = Find(ruleId)
            If rule IsNot Nothing Then m_rules.Remove(rule)
        End Sub

        Public Function FindByTag(tag As String) As CRule
            Return m_rules.FirstOrDefault(Function(r) r.Tag = tag)
        End Function
    End Class

End Namespace
