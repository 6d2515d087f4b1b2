''' <summary>
''' A keyed list of LabelItem backed by a VB Collection, so positions start at 1.
''' </summary>
<System.Runtime.InteropServices.ProgId("LabelItems_NET.LabelItems")> Public Class LabelItems
    Implements IEnumerable

    Private mCol As Collection

    Function Add(Optional ByRef Key As String = "") As LabelItem
        'create a new object
        Dim objNewMember As LabelItem
        objNewMember = New LabelItem

        '追加処理。キーがある場合は
        'Add メソッドでキーの配列に文字列を追加するときは、文字列の前後に引用符を付けます。

        'set the properties passed into the method
        objNewMember.Key = Key
        If Len(Key) = 0 Then
            ' Without a key, the entry can be reached only by position or enumeration.
            mCol.Add(objNewMember)
        Else
            ' A duplicate key makes Collection.Add throw, and nothing is added.
            mCol.Add(objNewMember, Key)
        End If

        'return the object created
        Add = objNewMember

    End Function

    ''' <summary>
    ''' An Integer is taken as a 1-based position and a String as a key. An unknown key or
    ''' out-of-range position throws.
    ''' </summary>
    Default ReadOnly Property Item(ByVal IndexKey As Object) As LabelItem
        Get
            Item = mCol.Item(IndexKey)
        End Get
    End Property



    ReadOnly Property Count() As Integer
        Get
            '       return the number of objects in the collection
            Count = mCol.Count
        End Get
    End Property

    Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator()
    End Function

    Sub Remove(ByRef IndexKey As Object)
        mCol.Remove(IndexKey)
    End Sub

    Private Sub Class_Initialize_Renamed()
        'creates the collection when this class is created
        mCol = New Collection
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()
        'destroys collection when this class is terminated
        mCol = Nothing
    End Sub
End Class
