Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CALPSLibrary.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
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
        '''  Looks up a localized string similar to 
        '''select {0}
        '''from {1} B 
        '''where exists(select * from {2} ML where ML.LTcode=B.buyer and ML.SCcode=@CO and ML.Loccode in (select L.Loccode from {3} L where L.Plantcode=@FC1)) 
        '''and exists(select * from {4} PL where PL.LTcode=B.buyer and PL.SCcode=@CO and PL.Loccode in (select L.Loccode from {5} L where L.Plantcode=@FC1))  
        '''and B.buyer=@CPC order by B.cus_code, B.room.
        '''</summary>
        Friend ReadOnly Property STR_SQL0001() As String
            Get
                Return ResourceManager.GetString("STR_SQL0001", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to 
        '''select {0}
        '''from {1} B 
        '''where exists(select * from {2} ML where B.buyer=ML.LTcode and ML.SCcode=@CO and ML.Loccode in (select L.Loccode from {3} L where L.Plantcode=@FC1)) 
        '''and exists(select * from {4} PL where B.buyer=PL.LTcode and PL.SCcode=@CO and PL.Loccode in (select L.Loccode from {5} L where L.Plantcode=@FC1))  
        '''and b.pu_code=@SHC order by b.cus_code, b.room.
        '''</summary>
        Friend ReadOnly Property STR_SQL0002() As String
            Get
                Return ResourceManager.GetString("STR_SQL0002", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where BL.SCcode=@CO and BL.Loccode in (select L.Loccode from {2} L where L.Plantcode=@FC1)  and B.buyer=@CPC order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0011() As String
            Get
                Return ResourceManager.GetString("STR_SQL0011", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where B.plant=@FC1 and B.buyer like @CPC+&apos;%&apos; order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0012() As String
            Get
                Return ResourceManager.GetString("STR_SQL0012", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where BL.SCcode=@CO and BL.Loccode in (select L.Loccode from {2} L where L.Plantcode=@FC1)  and B.service_okuri=@OKR order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0013() As String
            Get
                Return ResourceManager.GetString("STR_SQL0013", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where B.plant=@FC1 and B.service_okuri=@OKR order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0014() As String
            Get
                Return ResourceManager.GetString("STR_SQL0014", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where BL.SCcode=@CO and BL.Loccode in (select L.Loccode from {2} L where L.Plantcode=@FC1)  and B.pu_code=@SHC order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0015() As String
            Get
                Return ResourceManager.GetString("STR_SQL0015", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where B.plant=@FC1 and B.pu_code=@SHC order by b.cus_code, b.room..
        '''</summary>
        Friend ReadOnly Property STR_SQL0016() As String
            Get
                Return ResourceManager.GetString("STR_SQL0016", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} B where not exists(select * from {2} BL where B.Cgroup=BL.Cgroup and BL.DocCD=@LCODE) and B.plant=@FC1 order by B.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0021() As String
            Get
                Return ResourceManager.GetString("STR_SQL0021", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where A.memcode like @AR1+&apos;%&apos; and A.plant=@FC1 order by A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0031() As String
            Get
                Return ResourceManager.GetString("STR_SQL0031", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property STR_SQL0032() As String
            Get
                Return ResourceManager.GetString("STR_SQL0032", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where not exists(select * from {2} B where B.Cgroup=A.Cgroup and B.DocCD=@LCODE and B.Memcode=A.Tag01) and A.plant=@FC1 and A.flag like @RGD and A.memcode like @AR1+&apos;%&apos; order by A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0033() As String
            Get
                Return ResourceManager.GetString("STR_SQL0033", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where plant=@FC1 order by MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0041() As String
            Get
                Return ResourceManager.GetString("STR_SQL0041", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} 
        '''from {1} A left join
        '''{2} B ON A.MemCode = b.Tag01
        '''where not exists(select * from {3} B where B.Cgroup=A.Cgroup and B.DocCD=@LCODE and B.Memcode=A.Cgroup) 
        '''and  A.service_shipper=@SHP 
        '''and plant=@FC1 
        '''and A.flag like @RGD  order by A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0051() As String
            Get
                Return ResourceManager.GetString("STR_SQL0051", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} a where not exists(select * from {2} b where B.Cgroup=A.Cgroup and b.DocCD=@LCODE and b.Memcode=a.Cgroup) and a.plant=@FC1 and a.pu_code=@SHP order by a.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0052() As String
            Get
                Return ResourceManager.GetString("STR_SQL0052", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} a where not exists(select * from {2} b where BL.Cgroup=A.Cgroup and b.SCcode=@CO and b.Loccode in (select L.Loccode from {3} L where L.Plantcode=@FC1)) and  a.service_shipper=@SHP order by a.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0053() As String
            Get
                Return ResourceManager.GetString("STR_SQL0053", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where exists(select * from {2} ML where A.Cgroup=ML.LTcode and ml.SCcode=@CO and ml.Loccode in (select L.Loccode from {3} L where L.Plantcode=@FC1)) and  A.plant=@FC1 and A.flag like @RGD order by A.cgroup, A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0054() As String
            Get
                Return ResourceManager.GetString("STR_SQL0054", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where exists(select * from {2} ML where A.Cgroup=ML.LTcode and ml.SCcode=@CO and ml.Loccode in (select L.Loccode from {3} L where L.Plantcode=@FC1))  and A.plant=@FC1 and A.flag like @RGD and A.pu_code=@SHP order by A.cgroup, A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0055() As String
            Get
                Return ResourceManager.GetString("STR_SQL0055", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} A where A.plant=@FC1 and A.cgroup like @SCG+&apos;%&apos; and A.service_shipper=@SHP order by A.cgroup, A.MemCode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0056() As String
            Get
                Return ResourceManager.GetString("STR_SQL0056", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to select {0} from {1} G where plant=@FC1 and Pblock=@TCODE and(FreeInd1=&apos;1&apos; or FreeInd2=&apos;1&apos;) order by G.pcode..
        '''</summary>
        Friend ReadOnly Property STR_SQL0061() As String
            Get
                Return ResourceManager.GetString("STR_SQL0061", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
