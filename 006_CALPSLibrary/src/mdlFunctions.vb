''' <summary>
''' Turns half-width katakana in a string into full-width and copies every other character
''' unchanged.
''' </summary>
Module mdlFunctions

    Function KanaNarrowToKanaWide(ByVal Target As String) As String

        Dim sItem As String
        Dim sNext As String
        Dim staTemp As String
        Dim stbAns As String = ""

        staTemp = Target

        Do While Len(staTemp) > 0

            sItem = Left(staTemp, 1)

            '半角カナならば、全角に変換<濁点を半角から持ってくる点に注意>
            If Asc(sItem) >= &HA1 And Asc(sItem) <= &HDD Then
                If Len(staTemp) > 1 Then
                    sNext = Mid(staTemp, 2, 1)
                    If Asc(sNext) = &HDE Or Asc(sNext) = &HDF Then
                        ' A kana plus a following sound mark is taken as a pair so StrConv merges
                        ' them, e.g. 'ｶﾞ' becomes 'ガ'; this line and the one at the loop end drop
                        ' both input characters.
                        sItem = Left(staTemp, 2)
                        staTemp = Right(staTemp, Len(staTemp) - 1)
                    End If
                End If
                sItem = StrConv(sItem, VbStrConv.Wide)
            End If

            stbAns = stbAns & sItem
            staTemp = Right(staTemp, Len(staTemp) - 1)

        Loop

        Return stbAns

    End Function
End Module
