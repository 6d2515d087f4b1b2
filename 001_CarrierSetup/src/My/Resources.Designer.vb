Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CarrierSetup.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  インストールフォルダの指定を求めるメッセージです。
        '''</summary>
        Friend ReadOnly Property STR_MSG0001() As String
            Get
                Return ResourceManager.GetString("STR_MSG0001", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  通常のインストールフォルダを示すメッセージです。
        '''</summary>
        Friend ReadOnly Property STR_MSG0002() As String
            Get
                Return ResourceManager.GetString("STR_MSG0002", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  選んだフォルダに D5500llb.exe が無いときのメッセージです。
        '''</summary>
        Friend ReadOnly Property STR_MSG0003() As String
            Get
                Return ResourceManager.GetString("STR_MSG0003", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  インストールフォルダが正しくないときのメッセージです。
        '''</summary>
        Friend ReadOnly Property STR_MSG0004() As String
            Get
                Return ResourceManager.GetString("STR_MSG0004", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  STR_MSG0004 に続けて通常のフォルダを示すメッセージです。
        '''</summary>
        Friend ReadOnly Property STR_MSG0005() As String
            Get
                Return ResourceManager.GetString("STR_MSG0005", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
