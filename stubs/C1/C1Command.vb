' Stand-in for ComponentOne's C1.Win.C1Command docking tab: a TabControl whose pages can be hidden
' and whose SelectedIndex ignores indexes past the last page.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace C1.Win.C1Command

    Public Enum TabStyleEnum
        [Default] = 0
        Rounded = 1
        Sloping = 2
        Office2003 = 3
        Office2007 = 4
        Office2010 = 5
    End Enum

    Public Enum VisualStyle
        Custom
        System
        Office2007Blue
        Office2010Blue
        VS2010
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property TabTextAlignment As System.Drawing.StringAlignment
        Public Property VisualStyle As Global.C1.Win.C1Command.VisualStyle
        Public Property VisualStyleBase As Global.C1.Win.C1Command.VisualStyle

        ''' <summary>An index past the last visible page is ignored, as the forms set such indexes.</summary>
        Public Shadows Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then MyBase.SelectedIndex = value
            End Set
        End Property

        Public Sub ScrollToSelectedTab()
            If SelectedTab IsNot Nothing Then SelectedTab.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Private m_hiddenFrom As TabControl
        Private m_hiddenIndex As Integer

        ''' <summary>False takes the page out of its tab control; True puts it back where it was.</summary>
        Public Property TabVisible As Boolean
            Get
                Return m_hiddenFrom Is Nothing
            End Get
            Set(value As Boolean)
                If Not value AndAlso m_hiddenFrom Is Nothing Then
                    Dim owner = TryCast(Parent, TabControl)
                    If owner Is Nothing Then Return
                    m_hiddenIndex = owner.TabPages.IndexOf(Me)
                    m_hiddenFrom = owner
                    owner.TabPages.Remove(Me)
                ElseIf value AndAlso m_hiddenFrom IsNot Nothing Then
                    m_hiddenFrom.TabPages.Insert(Math.Min(m_hiddenIndex, m_hiddenFrom.TabPages.Count), Me)
                    m_hiddenFrom = Nothing
                End If
            End Set
        End Property
    End Class

End Namespace
