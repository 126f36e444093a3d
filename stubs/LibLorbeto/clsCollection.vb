' Stand-in for the outside library LibLorbeto (not available): a keyed, 1-based, ordered collection,
' a typed Microsoft.VisualBasic.Collection (keys ignore letter case; items may be removed during For Each).
Namespace LibLorbeto
    Public Class clsCollection(Of T)
        Implements IEnumerable(Of T)

        Private Class Entry
            Public Item As T
            Public Key As String
        End Class

        Private ReadOnly entries As New List(Of Entry)
        Private ReadOnly byKey As New Dictionary(Of String, Entry)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Before and After are 1-based positions; a key already in use throws.</summary>
        Public Sub Add(item As T, Optional Key As String = Nothing, Optional Before As Object = Nothing, Optional After As Object = Nothing)
            If Key IsNot Nothing AndAlso byKey.ContainsKey(Key) Then Throw New ArgumentException("Key already in the collection: " & Key)
            Dim pos As Integer = entries.Count
            If Before IsNot Nothing Then
                pos = CInt(Before) - 1
            ElseIf After IsNot Nothing Then
                pos = CInt(After)
            End If
            Dim e As New Entry With {.Item = item, .Key = Key}
            entries.Insert(pos, e)
            If Key IsNot Nothing Then byKey.Add(Key, e)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return entries(index - 1).Item
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As T
            Get
                Return Find(key).Item
            End Get
        End Property

        Private Function Find(key As String) As Entry
            Dim e As Entry = Nothing
            If key Is Nothing OrElse Not byKey.TryGetValue(key, e) Then Throw New ArgumentException("Key not in the collection: " & key)
            Return e
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return entries.Count
            End Get
        End Property

        Public Function Contains(key As String) As Boolean
            Return key IsNot Nothing AndAlso byKey.ContainsKey(key)
        End Function

        Public Sub Remove(key As String)
            Dim e As Entry = Find(key)
            entries.Remove(e)
            byKey.Remove(key)
        End Sub

        Public Sub Remove(index As Integer)
            Dim e As Entry = entries(index - 1)
            entries.RemoveAt(index - 1)
            If e.Key IsNot Nothing Then byKey.Remove(e.Key)
        End Sub

        Public Sub Clear()
            entries.Clear()
            byKey.Clear()
        End Sub

        ''' <summary>As with a VB Collection, the item just given may be removed before moving on.</summary>
        Public Iterator Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Dim i As Integer = 0
            Do While i < entries.Count
                Dim e As Entry = entries(i)
                Yield e.Item
                If i < entries.Count AndAlso entries(i) Is e Then
                    i += 1
                ElseIf entries.Contains(e) Then
                    i = entries.IndexOf(e) + 1
                End If
                ' Otherwise it was removed, and the next item now stands at i.
            Loop
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
