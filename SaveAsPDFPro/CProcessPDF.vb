Imports SaveAsPDFPro.SaveAsPDFShared

''' <summary>Saves mails and files as PDF by a rule; one instance is one worker.</summary>
Public Class CProcessPDF
    Implements IDisposable

    ''' <summary>One job: the mail, its rule and where the job stands.</summary>
    Public Class PassProccesStut
        Public Rule As CRule
        Public SavedFileName As String = ""
        Public Engine As ElnetoInterfaceEngine.IEngineAPI
        Public RdoSession As Redemption.RDOSession
        Public RDOMail As Redemption.RDOMail
        Public index As Integer
        Public CompleteInOrder As Boolean
        Public NextIndexToComplete As Integer
        Public ProgressCount As Integer
        Public BatesNumber As String = ""
    End Class

    Public ReadOnly ProcessInfo As New PassProccesStut()

    Public Sub ProcessToPDF()
        Throw New NotImplementedException()
    End Sub

    Public Function SaveToMonolithicPDFFile(pdfFileName As String, files As List(Of String)) As Boolean
        Throw New NotImplementedException()
    End Function

    Public Function SaveToPDFPortfolio(portfolioFileName As String, files As List(Of String)) As Boolean
        Throw New NotImplementedException()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
