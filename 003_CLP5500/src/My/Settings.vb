Namespace My

    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono の設定プロバイダーは、既定値のまま一度も設定されていない値を user.config に空で書き、
        ''' 次回の起動でその空の値を読む（フォントや色が失われる）。保存の前に各値を同じ値で設定し直し、
        ''' 既定値もその値のまま書かれるようにする。
        ''' </summary>
        Private Sub MySettings_SettingsSaving(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            ' Reassigning a value to itself marks it as explicitly set, so the provider writes the
            ' actual value, default included.
            For Each objProperty As Global.System.Configuration.SettingsProperty In Me.Properties
                ' A Nothing value is skipped and left to the provider as it is.
                If Me(objProperty.Name) IsNot Nothing Then
                    Me(objProperty.Name) = Me(objProperty.Name)
                End If
            Next
        End Sub

    End Class

End Namespace
