' Stand-in for DevExpress.Utils.NotificationCollection: a list that tells its handlers when it changes (the base of the
' scheduler's collections).
Imports System.Collections.ObjectModel

Namespace DevExpress.Utils
    Public Class NotificationCollection(Of T)
        Inherits Collection(Of T)

        Public Event CollectionChanged As EventHandler

        Public Sub AddRange(ByVal items As IEnumerable(Of T))
            For Each item As T In items
                Add(item)
            Next
        End Sub

        ''' <summary>
        ''' Empty here, so each Add, even inside AddRange, raises CollectionChanged at once, unlike
        ''' DevExpress, which holds notifications until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            MyBase.SetItem(index, item)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent CollectionChanged(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
