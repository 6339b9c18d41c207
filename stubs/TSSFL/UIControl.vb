' Stand-in for the maker's UI library (namespace TSSFL), which no registry serves: only the
' members that the program calls, written from its callers.
Namespace TSSFL.UIControl

    ' The main window's list.
    Public Class TListView
        Inherits ListView
    End Class

    ' Compares two rows by their text in one column, reversed for a descending order.
    Public Class ListViewItemComparer
        Implements IComparer

        Private ReadOnly column As Integer
        Private ReadOnly order As SortOrder

        Public Sub New(column As Integer, order As SortOrder)
            Me.column = column
            Me.order = order
        End Sub

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim result = String.Compare(CType(x, ListViewItem).SubItems(column).Text, CType(y, ListViewItem).SubItems(column).Text)
            Return If(order = SortOrder.Descending, -result, result)
        End Function
    End Class

    ' Paints the menu item under the mouse in the given colour.
    Public Class CMSMouseOverColorRenderer
        Inherits ToolStripProfessionalRenderer

        Private ReadOnly colour As Color

        Public Sub New(colour As Color)
            Me.colour = colour
        End Sub

        Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
            If e.Item.Selected Then
                Using b As New SolidBrush(colour)
                    e.Graphics.FillRectangle(b, New Rectangle(Point.Empty, e.Item.Size))
                End Using
            Else
                MyBase.OnRenderMenuItemBackground(e)
            End If
        End Sub
    End Class
End Namespace
