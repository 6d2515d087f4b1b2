' Parses a delimited list of numbers and ranges, such as "1,3-5", into a Long array holding every
' value it names. IsCountup and the two properties share the module-level separator fields, and
' GetCountupNumber reads them. IsCountup overwrites a field only when its argument is non-empty,
' so a value set through a property is replaced by the defaults unless the call passes empty
' strings.
Option Strict Off
Option Explicit On
Module Casemark

    Private mstrRangeChar As String
    Private mstrDelimiterChar As String

    Public Function IsCountup(ByVal Expression As String, Optional ByVal RangeChar As String = "-", Optional ByVal Delimiter As String = ",") As Long()

        If RangeChar <> "" Then
            mstrRangeChar = RangeChar
        End If

        If Delimiter <> "" Then
            mstrDelimiterChar = Delimiter
        End If
        IsCountup = GetCountupNumber(Expression)

    End Function

    Private Function GetCountupNumber(ByVal Target As String) As Long()
        Dim lngArray() As Long
        Dim bCheck As Boolean = False
        ' Only the first character of the delimiter splits the text.
        Dim strData() As String = Target.Split(CChar(mstrDelimiterChar))
        Dim lngLbound, lngUbound As Long
        Dim lngIndex As Long
        Dim intLoop As Integer

        lngLbound = LBound(strData)
        lngUbound = UBound(strData)
        For lngIndex = lngLbound To lngUbound
            Dim lngPos As Integer = InStr(strData(lngIndex), mstrRangeChar)
            If lngPos Then
                ' Both sides of the range character must be numeric, or the whole result is
                ' Nothing. For example, "3-5" appends 3, 4 and 5, while "5-3" appends nothing
                ' because the loop does not run.
                If IsNumeric(Left(strData(lngIndex), lngPos - 1)) And IsNumeric(Right(strData(lngIndex), Len(strData(lngIndex)) - lngPos)) Then
                    Dim lngStart As Integer = CLng(Left(strData(lngIndex), lngPos - 1))
                    Dim lngEnd As Integer = CLng(Right(strData(lngIndex), Len(strData(lngIndex)) - lngPos))
                    For intLoop = lngStart To lngEnd
                        ' The array grows by one element per value, and Nothing marks it as still
                        ' empty.
                        If lngArray Is Nothing Then
                            ReDim Preserve lngArray(0)
                        Else
                            ReDim Preserve lngArray(UBound(lngArray) + 1)
                        End If
                        lngArray(UBound(lngArray)) = intLoop
                    Next
                Else
                    Return Nothing
                End If
            ElseIf IsNumeric(strData(lngIndex)) Then
                If lngArray Is Nothing Then
                    ReDim Preserve lngArray(0)
                Else
                    ReDim Preserve lngArray(UBound(lngArray) + 1)
                End If
                lngArray(UBound(lngArray)) = CLng(strData(lngIndex))
            Else
                ' A token that is neither a range nor a number discards every value gathered so
                ' far.
                Return Nothing
            End If
        Next

        Return lngArray

    End Function

    Public Property RangeChar() As String
        Get
            Return mstrRangeChar
        End Get

        Set(ByVal Value As String)
            mstrRangeChar = Value
        End Set
    End Property

    Public Property DelimiterChar() As String
        Get
            Return mstrDelimiterChar
        End Get

        Set(ByVal Value As String)
            mstrDelimiterChar = Value
        End Set
    End Property
End Module
