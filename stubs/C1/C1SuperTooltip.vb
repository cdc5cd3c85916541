' Stand-in for ComponentOne's C1.Win.C1SuperTooltip label, which renders HTML: here a plain Label
' that shows "<br>" as a line break.
Imports System.Windows.Forms

Namespace C1.Win.C1SuperTooltip

    Public Class C1SuperLabel
        Inherits Label

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = If(value, "").Replace("<br>", Environment.NewLine)
            End Set
        End Property
    End Class

End Namespace
