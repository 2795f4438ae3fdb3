' Stand-in for Infragistics.Win.UltraWinTabControl: the tab control, its tabs and tab pages,
' built on the plain TabControl. A hidden tab's page is taken out of the TabControl.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabControl

    Public Enum ViewStyle
        [Default]
        Standard
    End Enum

    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    ''' <summary>Controls shown on every tab; never shown as a tab of its own.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits TabPage
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Tab As UltraTab
        Public Sub New(ByVal tab As UltraTab)
            Me.Tab = tab
        End Sub
    End Class

    Public Delegate Sub SelectedTabChangedEventHandler(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs)

    Public Class UltraTab
        Friend Owner As UltraTabControl
        Public Property Key As String

        Private _text As String = ""
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                If _page IsNot Nothing Then _page.Text = value
            End Set
        End Property

        Private _page As UltraTabPageControl
        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(ByVal value As UltraTabPageControl)
                _page = value
                If value IsNot Nothing Then value.Text = _text
            End Set
        End Property

        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                If _visible = value Then Return
                _visible = value
                If Owner IsNot Nothing Then Owner.ShowPages()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso Owner IsNot Nothing Then Owner.SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class UltraTabsCollection
        Implements IEnumerable

        Private ReadOnly _list As New List(Of UltraTab)
        Private ReadOnly _owner As UltraTabControl

        Friend Sub New(ByVal owner As UltraTabControl)
            _owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraTab
            Get
                Return _list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal key As String) As UltraTab
            Get
                For Each t As UltraTab In _list
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Throw New KeyNotFoundException("No tab with key '" & key & "'.")
            End Get
        End Property

        Public Sub AddRange(ByVal tabs() As UltraTab)
            For Each t As UltraTab In tabs
                t.Owner = _owner
                _list.Add(t)
            Next
            _owner.ShowPages()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class UltraTabControl
        Inherits System.Windows.Forms.TabControl
        Implements ISupportInitialize

        Public ReadOnly Property Tabs As UltraTabsCollection
        Public Property SharedControlsPage As UltraTabSharedControlsPage
        ''' <summary>
        ''' ViewStyle and TabHeaderAreaAppearance, like ClientAreaAppearance below, are only stored
        ''' here. The plain TabControl keeps its own look, unlike the real control, which draws its
        ''' tabs and client area by them.
        ''' </summary>
        Public Property ViewStyle As ViewStyle
        Public Property TabHeaderAreaAppearance As Appearance
        Public Event SelectedTabChanged As SelectedTabChangedEventHandler

        Private _clientAppearance As Appearance
        Public Property ClientAreaAppearance As Appearance
            Get
                Return _clientAppearance
            End Get
            Set(ByVal value As Appearance)
                _clientAppearance = value
            End Set
        End Property

        Private _quiet As Boolean
        Private _again As Boolean
        Private _lastSelected As UltraTab

        Public Sub New()
            Tabs = New UltraTabsCollection(Me)
        End Sub

        Public Shadows Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                MyBase.BackColor = value
            End Set
        End Property

        Public Shadows Property SelectedTab As UltraTab
            Get
                Dim page As TabPage = MyBase.SelectedTab
                For Each t As UltraTab In Tabs
                    If t.TabPage Is page AndAlso page IsNot Nothing Then Return t
                Next
                Return Nothing
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing AndAlso value.TabPage IsNot Nothing AndAlso TabPages.Contains(value.TabPage) Then
                    MyBase.SelectedTab = value.TabPage
                End If
            End Set
        End Property

        ''' <summary>Shows the pages of the visible tabs in tab order; the shared page is never a tab.</summary>
        Friend Sub ShowPages()
            ' A page put in can take the focus, and a focus change can show or hide tabs: that waits for this call.
            If _quiet Then _again = True : Return
            Dim keep As UltraTab = _lastSelected
            _quiet = True
            Try
                Dim pos As Integer = 0
                For Each t As UltraTab In Tabs
                    If t.TabPage Is Nothing Then Continue For
                    Dim shown As Boolean = TabPages.Contains(t.TabPage)
                    If t.Visible Then
                        If Not shown Then
                            TabPages.Insert(pos, t.TabPage)
                        ElseIf TabPages.IndexOf(t.TabPage) <> pos Then
                            TabPages.Remove(t.TabPage)
                            TabPages.Insert(pos, t.TabPage)
                        End If
                        pos += 1
                    ElseIf shown Then
                        TabPages.Remove(t.TabPage)
                    End If
                Next
                For i As Integer = TabPages.Count - 1 To 0 Step -1
                    If TypeOf TabPages(i) Is UltraTabSharedControlsPage Then TabPages.RemoveAt(i)
                Next
                ' Showing or hiding another tab leaves the selected one selected.
                If keep IsNot Nothing AndAlso keep.Visible AndAlso TabPages.Contains(keep.TabPage) Then MyBase.SelectedTab = keep.TabPage
            Finally
                _quiet = False
            End Try
            If _again Then _again = False : ShowPages()
            CheckSelection()
        End Sub

        Private Sub CheckSelection()
            Dim now As UltraTab = SelectedTab
            If now IsNot _lastSelected Then
                _lastSelected = now
                If now IsNot Nothing Then RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(now))
            End If
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _quiet Then CheckSelection()
        End Sub

        ''' <summary>
        ''' When the form scales (AutoScaleBaseSize), the pages take the new size from this control
        ''' first; their layout waits, so anchored controls on them are scaled once, not twice.
        ''' </summary>
        Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
            For Each p As TabPage In TabPages
                p.SuspendLayout()
            Next
            MyBase.ScaleCore(dx, dy)
            For Each p As TabPage In TabPages
                p.ResumeLayout()
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowPages()
        End Sub
    End Class

End Namespace
