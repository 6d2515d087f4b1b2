''' <summary>
''' A keyed list of Forwarder backed by a VB Collection, so positions start at 1.
''' </summary>
Public Class Forwarders
    Implements IEnumerable

    Private mCol As New Collection

    ''' <summary>
    ''' An empty Key adds the item without a key. A key already in the Collection makes Add throw.
    ''' </summary>
    Function Add(Optional ByRef Key As String = "") As Forwarder
        Dim objNewMember As New Forwarder
        If Len(Key) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, Key)
        End If
        Return objNewMember
    End Function

    Default ReadOnly Property Item(ByVal IndexKey As Object) As Forwarder
        Get
            ' IndexKey may be a 1-based position or a key string, because Collection accepts both.
            ' A missing one throws.
            Return mCol.Item(IndexKey)
        End Get
    End Property

    ReadOnly Property Count() As Integer
        Get
            Return mCol.Count
        End Get
    End Property

    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' Forwarders are enumerated in the order they were added.
        Return mCol.GetEnumerator()
    End Function
End Class
