' STAND-IN for DevExpress.XtraTab and DevExpress.XtraTabbedMdi (DevExpress WinForms, which no registry serves):
' plain Windows Forms tab pages; a page that is not PageVisible is taken out of its tab control until it is shown.
Imports System.ComponentModel

Namespace DevExpress.XtraTab

    Public Enum ClosePageButtonShowMode
        [Default]
        InActiveTabPageHeader
        InAllTabPageHeaders
        InActiveTabPageAndTabControlHeader
        InTabControlHeader
    End Enum

    Public Class XtraTabPage
        Inherits TabPage

        Private _PageVisible As Boolean = True
        Private _Owner As XtraTabControl
        Private _Index As Integer

        Public Property Image As Image

        Public Property PageVisible As Boolean
            Get
                Return _PageVisible
            End Get
            Set(ByVal value As Boolean)
                ' Hiding takes the page out of TabPages and showing puts it back at its old index,
                ' capped at the current count, unlike DevExpress, where a hidden page stays in
                ' TabPages; here counts and later indexes shift while it is hidden.
                If value = _PageVisible Then Return
                _PageVisible = value
                If Not value Then
                    _Owner = TryCast(Parent, XtraTabControl)
                    If _Owner IsNot Nothing Then
                        _Index = _Owner.TabPages.IndexOf(Me)
                        _Owner.TabPages.Remove(Me)
                    End If
                ElseIf _Owner IsNot Nothing Then
                    _Owner.TabPages.Insert(Math.Min(_Index, _Owner.TabPages.Count), Me)
                End If
            End Set
        End Property
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Event SelectedPageChanged As EventHandler

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedPageChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTabbedMdi

    ''' <summary>Shows the MDI children of its parent as tabs; the stand-in leaves them as plain MDI windows.</summary>
    Public Class XtraTabbedMdiManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public Property MdiParent As Form
        Public Property ClosePageButtonShowMode As XtraTab.ClosePageButtonShowMode
    End Class

End Namespace
