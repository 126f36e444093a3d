' Stand-in for the outside library LibLorbeto (not available): a keyed, 1-based, ordered collection.
Namespace LibLorbeto
    Public Class clsCollection(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly items As New List(Of T)
        Private ReadOnly keys As New List(Of String)

        ''' <summary>Before is a 1-based position; a key already in use throws.</summary>
        Public Sub Add(item As T, Optional Key As String = Nothing, Optional Before As Object = Nothing, Optional After As Object = Nothing)
            If Key IsNot Nothing AndAlso keys.Contains(Key) Then Throw New ArgumentException("Key already in the collection: " & Key)
            Dim pos As Integer = items.Count
            If Before IsNot Nothing Then
                pos = CInt(Before) - 1
            ElseIf After IsNot Nothing Then
                pos = CInt(After)
            End If
            items.Insert(pos, item)
            keys.Insert(pos, Key)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return items(index - 1)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As T
            Get
                Dim i As Integer = keys.IndexOf(key)
                If i < 0 Then Throw New ArgumentException("Key not in the collection: " & key)
                Return items(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Contains(key As String) As Boolean
            Return keys.Contains(key)
        End Function

        Public Sub Remove(key As String)
            Dim i As Integer = keys.IndexOf(key)
            If i < 0 Then Throw New ArgumentException("Key not in the collection: " & key)
            items.RemoveAt(i)
            keys.RemoveAt(i)
        End Sub

        Public Sub Remove(index As Integer)
            items.RemoveAt(index - 1)
            keys.RemoveAt(index - 1)
        End Sub

        Public Sub Clear()
            items.Clear()
            keys.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class
End Namespace
