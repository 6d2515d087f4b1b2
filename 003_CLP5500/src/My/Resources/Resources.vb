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

        ''' <summary>
        ''' Holds the one manager shared by every property in this module. It stays Nothing until
        ''' the ResourceManager getter first runs, so the other members read it only through that
        ''' getter and never touch this field directly.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' Every GetObject and GetString call below passes this value as its culture argument.
        ''' While it is Nothing, each lookup follows the calling thread's CurrentUICulture at the
        ''' moment of the call, so two threads with different UI cultures can get different text
        ''' from the same property.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is created on first access and the same instance is reused
                ' afterwards. The lazy creation has no lock.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' This base name must match the name of the embedded resources in this
                    ' assembly, or every lookup below fails at runtime.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CLP5500.Resources", GetType(Resources).Assembly)
                    ' The field is assigned only after the constructor has returned, so a reader
                    ' never sees a partly built manager. If two first calls overlap, each builds
                    ' its own manager over the same base name and assembly, and the later
                    ' assignment is the one kept.
                    resourceMan = temp
                End If
                ' Later calls return the cached instance without building a new one, so resource
                ' sets the manager has already loaded are reused by all properties.
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライドします
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Nothing here means each lookup uses the current thread's CurrentUICulture.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Setting this changes the culture for every property of this module, not only for
                ' the next call.
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property eventlogInfo() As System.Drawing.Bitmap
            Get
                ' GetObject returns Nothing for a missing key, and CType then yields Nothing. A
                ' resource of another type throws InvalidCastException.
                Dim obj As Object = ResourceManager.GetObject("eventlogInfo", resourceCulture)
                ' No result is cached in this module, so each read of the property repeats the
                ' lookup. Callers that draw the image often can keep the returned Bitmap in a
                ' variable.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Howto() As System.Drawing.Bitmap
            Get
                ' This follows the same pattern as eventlogInfo. The key string equals the
                ' property name, and resourceCulture is read at call time, not when the manager
                ' was created.
                Dim obj As Object = ResourceManager.GetObject("Howto", resourceCulture)
                ' Under Option Strict On this CType is a reference conversion. It passes Nothing
                ' through unchanged and does not turn other Image types into a Bitmap.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property NoImage() As System.Drawing.Bitmap
            Get
                ' If no NoImage entry exists for the chosen culture or any culture it falls back
                ' to, GetObject returns Nothing and so does this property. Code that draws the
                ' image must handle that case.
                Dim obj As Object = ResourceManager.GetObject("NoImage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0001() As String
            Get
                ' GetString returns Nothing when the key is absent. A non-string resource under
                ' this key throws InvalidOperationException.
                Return ResourceManager.GetString("STR_MSG0001", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0003() As String
            Get
                ' The lookup walks the culture fallback chain. With Culture set to ja-JP, the
                ' manager tries ja-JP resources, then ja, then the neutral resources embedded in
                ' this assembly, and returns the first entry named STR_MSG0003.
                Return ResourceManager.GetString("STR_MSG0003", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0004() As String
            Get
                ' The text comes back exactly as stored. This getter does no formatting, trimming
                ' or substitution, so any such step is up to the caller.
                Return ResourceManager.GetString("STR_MSG0004", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0005() As String
            Get
                ' A missing key gives Nothing rather than an empty string. VB string concatenation
                ' treats Nothing as empty, but calling a String method on it raises
                ' NullReferenceException.
                Return ResourceManager.GetString("STR_MSG0005", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0006() As String
            Get
                ' Each property here is tied to exactly one key. A resource entry with no matching
                ' property can be reached only by calling ResourceManager.GetString with its name.
                Return ResourceManager.GetString("STR_MSG0006", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0007() As String
            Get
                ' Because the culture is read on every call, changing Culture between two reads of
                ' this property can return different text.
                Return ResourceManager.GetString("STR_MSG0007", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0008() As String
            Get
                ' Only keys that have a property here are typed. The numbering skips values such
                ' as STR_MSG0009 and STR_MSG0010, which have no accessor in this module.
                Return ResourceManager.GetString("STR_MSG0008", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0011() As String
            Get
                ' Renaming this property leaves the key string unchanged, so lookups still work.
                ' Renaming the resource entry instead requires updating the string literal here to
                ' match.
                Return ResourceManager.GetString("STR_MSG0011", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0012() As String
            Get
                Return ResourceManager.GetString("STR_MSG0012", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0013() As String
            Get
                Return ResourceManager.GetString("STR_MSG0013", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0014() As String
            Get
                Return ResourceManager.GetString("STR_MSG0014", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0021() As String
            Get
                Return ResourceManager.GetString("STR_MSG0021", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0022() As String
            Get
                Return ResourceManager.GetString("STR_MSG0022", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0023() As String
            Get
                ' The resourceCulture argument applies to this lookup only. It does not change the
                ' thread's CurrentUICulture.
                Return ResourceManager.GetString("STR_MSG0023", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0024() As String
            Get
                Return ResourceManager.GetString("STR_MSG0024", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0025() As String
            Get
                Return ResourceManager.GetString("STR_MSG0025", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0026() As String
            Get
                Return ResourceManager.GetString("STR_MSG0026", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_MSG0027() As String
            Get
                Return ResourceManager.GetString("STR_MSG0027", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_PRINTER_LX760() As String
            Get
                ' This returns the stored text for this key unchanged. Nothing in this module
                ' links it to the other STR_PRINTER keys, so any choice among them is made by
                ' callers.
                Return ResourceManager.GetString("STR_PRINTER_LX760", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_PRINTER_LX760NE() As String
            Get
                Return ResourceManager.GetString("STR_PRINTER_LX760NE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_PRINTER_LXD5500() As String
            Get
                Return ResourceManager.GetString("STR_PRINTER_LXD5500", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_PRINTER_LXD5500NE() As String
            Get
                Return ResourceManager.GetString("STR_PRINTER_LXD5500NE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0001() As String
            Get
                ' As with every string here, the value is whatever text the resource holds for
                ' this key. This getter neither checks nor changes its content.
                Return ResourceManager.GetString("STR_SQL0001", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0002() As String
            Get
                Return ResourceManager.GetString("STR_SQL0002", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0011() As String
            Get
                Return ResourceManager.GetString("STR_SQL0011", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0012() As String
            Get
                Return ResourceManager.GetString("STR_SQL0012", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0013() As String
            Get
                Return ResourceManager.GetString("STR_SQL0013", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0014() As String
            Get
                ' Key comparison is case-sensitive, because IgnoreCase is never set on the manager
                ' in this module. A resource stored as str_sql0014 would not match this key.
                Return ResourceManager.GetString("STR_SQL0014", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0015() As String
            Get
                Return ResourceManager.GetString("STR_SQL0015", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0016() As String
            Get
                Return ResourceManager.GetString("STR_SQL0016", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0021() As String
            Get
                Return ResourceManager.GetString("STR_SQL0021", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0031() As String
            Get
                Return ResourceManager.GetString("STR_SQL0031", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0032() As String
            Get
                Return ResourceManager.GetString("STR_SQL0032", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0033() As String
            Get
                Return ResourceManager.GetString("STR_SQL0033", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0041() As String
            Get
                Return ResourceManager.GetString("STR_SQL0041", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0051() As String
            Get
                Return ResourceManager.GetString("STR_SQL0051", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0052() As String
            Get
                Return ResourceManager.GetString("STR_SQL0052", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0053() As String
            Get
                ' When the neutral resources cannot be found, the resulting
                ' MissingManifestResourceException surfaces at the first lookup such as this one.
                ' It does not appear when the manager is constructed.
                Return ResourceManager.GetString("STR_SQL0053", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0054() As String
            Get
                Return ResourceManager.GetString("STR_SQL0054", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0055() As String
            Get
                Return ResourceManager.GetString("STR_SQL0055", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  ローカライズされた文字列を検索します。
        '''</summary>
        Friend ReadOnly Property STR_SQL0056() As String
            Get
                Return ResourceManager.GetString("STR_SQL0056", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Target() As System.Drawing.Bitmap
            Get
                ' This uses the shared resourceCulture like every other lookup. A culture-specific
                ' Target image therefore replaces the neutral one whenever one exists for that
                ' culture.
                Dim obj As Object = ResourceManager.GetObject("Target", resourceCulture)
                ' A Target entry stored as something other than a Bitmap fails here with
                ' InvalidCastException instead of returning Nothing.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property Unkouwn() As System.Drawing.Bitmap
            Get
                ' The key string must match the resource name exactly as spelled, so renaming
                ' either side alone breaks the lookup.
                Dim obj As Object = ResourceManager.GetObject("Unkouwn", resourceCulture)
                ' When the entry is missing this returns Nothing, the same as the other image
                ' properties.
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
