' Stand-in for the WinControls.ListView tree list control library, which can't be had here.
' It is built on Windows Forms' TreeView and holds only the members that Report Organizer uses;
' columns are kept but not drawn.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ListView

    Public Class ContainerListView
        Inherits TreeView

        Public Enum GridLineSelections
            [Default]
        End Enum

        Public Property GridLines As GridLineSelections
        Public Property ColumnHeaderStyles As ColumnHeaderStyle
        Public ReadOnly Property Columns As New List(Of ContainerColumnHeader)
    End Class

    Public Class TreeListView
        Inherits ContainerListView

        Public Event AfterCheckStateChanged(ByVal sender As Object, ByVal e As EventArgClasses.ContainerListViewEventArgs)

        Public Property CheckBoxSelection As ItemActivation
        Public Property CheckBoxStyle As Enums.CheckBoxStyle

        Public Shadows ReadOnly Property Nodes As TreeListNodeCollection
            Get
                Return New TreeListNodeCollection(MyBase.Nodes)
            End Get
        End Property

        Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterCheck(e)
            RaiseEvent AfterCheckStateChanged(Me, New EventArgClasses.ContainerListViewEventArgs(CType(e.Node, TreeListNode)))
        End Sub
    End Class

    Public Class TreeListNode
        Inherits TreeNode

        Public Shadows ReadOnly Property Nodes As TreeListNodeCollection
            Get
                Return New TreeListNodeCollection(MyBase.Nodes)
            End Get
        End Property

        Public Property Font As Font
            Get
                Return NodeFont
            End Get
            Set(ByVal value As Font)
                NodeFont = value
            End Set
        End Property

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return CType(Parent, TreeListNode)
            End Get
        End Property

        Public WriteOnly Property Selected As Boolean
            Set(ByVal value As Boolean)
                If value Then TreeView.SelectedNode = Me
            End Set
        End Property
    End Class

    Public Class TreeListNodeCollection
        Implements IEnumerable(Of TreeListNode)

        Private ReadOnly items As TreeNodeCollection

        Friend Sub New(ByVal items As TreeNodeCollection)
            Me.items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Add(ByVal node As TreeListNode) As TreeListNode
            items.Add(node)
            Return node
        End Function

        Public Function Add(ByVal text As String) As TreeListNode
            Return Add(New TreeListNode With {.Text = text})
        End Function

        Public Function Add(ByVal text As String, ByVal imageIndex As Integer, ByVal selectedImageIndex As Integer) As TreeListNode
            Return Add(New TreeListNode With {.Text = text, .ImageIndex = imageIndex, .SelectedImageIndex = selectedImageIndex})
        End Function

        Public Sub Clear()
            items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeListNode) Implements IEnumerable(Of TreeListNode).GetEnumerator
            Return items.Cast(Of TreeListNode)().GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ContainerColumnHeader
        Public Property Font As Font
        Public Property Text As String
        Public Property TextAlign As HorizontalAlignment
        Public Property Width As Integer
    End Class

End Namespace

Namespace ListView.Enums
    Public Enum CheckBoxStyle
        CheckBoxes
    End Enum
End Namespace

Namespace ListView.EventArgClasses
    Public Class ContainerListViewEventArgs
        Inherits EventArgs

        Public ReadOnly Property Item As TreeListNode

        Public Sub New(ByVal item As TreeListNode)
            Me.Item = item
        End Sub
    End Class
End Namespace
