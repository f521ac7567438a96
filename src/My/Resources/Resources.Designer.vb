Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  ある厳密に型指定されたリソース クラスです。ローカライズされた文字列などを検索できます。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RamCassetteWriter.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  すべてについて、現在のスレッドの CurrentUICulture プロパティをオーバーライド
        '''  します現在のスレッドの CurrentUICulture プロパティをオーバーライド
        '''  します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  CLICK に類似した型 System.IO.UnmanagedMemoryStream のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property CLICK() As System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("CLICK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DISKSYS() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DISKSYS", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DISKSYS2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DISKSYS2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_FND_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_FND_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_FND_RTN2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_FND_RTN2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_NSF_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_NSF_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_NSF_RTN2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_NSF_RTN2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_NSF_SET() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_NSF_SET", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_ROM_MOD1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_ROM_MOD1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_ROM_MOD2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_ROM_MOD2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SAV_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SAV_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SAV_RTN2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SAV_RTN2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SAV_RTN3() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SAV_RTN3", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SAV_RTN4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SAV_RTN4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SAV_RTN9() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SAV_RTN9", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SVX_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SVX_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_SVX_SET() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_SVX_SET", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_TST1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_TST1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_TST2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_TST2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_TST3() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_TST3", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property DSK_TST4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("DSK_TST4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property HEX_DMP() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("HEX_DMP", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property misaki2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("misaki2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property nsf() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("nsf", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property NSF_7C00() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("NSF_7C00", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property nsf_old() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("nsf_old", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property NSFPLY() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("NSFPLY", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property NSFRTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("NSFRTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_000() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_000", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_001() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_001", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_003() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_003", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_066() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_066", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_087() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_087", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_999() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_999", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_9992() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_9992", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_MEMR2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_MEMR2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_MEMRY() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_MEMRY", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_MHDR() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_MHDR", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_MHDR2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_MHDR2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_RESET() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_RESET", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1_TST1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1_TST1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1X_000() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1X_000", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1X_002() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1X_002", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1X_003() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1X_003", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R1X_BOOT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R1X_BOOT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4_000() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4_000", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4_003() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4_003", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4_004() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4_004", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4_087() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4_087", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4_TST1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4_TST1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R4X_002() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R4X_002", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_000() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_000", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_000A() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_000A", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_000B() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_000B", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_000X() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_000X", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_999() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_999", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_999_SUB() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_999_SUB", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA101() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA101", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA113() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA113", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA118() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA118", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA119() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA119", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA180() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA180", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA184() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA184", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA185() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA185", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA187() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA187", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA188() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA188", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA204() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA204", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA205() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA205", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA206() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA206", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA2061() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA2061", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA207() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA207", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA208() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA208", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA210() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA210", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA212() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA212", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA213() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA213", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA214() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA214", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA215() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA215", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA216() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA216", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA217() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA217", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA218() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA218", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA219() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA219", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA220() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA220", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA221() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA221", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA222() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA222", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA223() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA223", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA224() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA224", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA226() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA226", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA231() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA231", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA232() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA232", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA236() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA236", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MA237() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MA237", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP00() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP00", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP10() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP10", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP11() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP11", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP16() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP16", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP18() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP18", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP19() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP19", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP21() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP21", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP22() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP22", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP23() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP23", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP24() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP24", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP25() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP25", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP26() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP26", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP2X() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP2X", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP3() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP3", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP32() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP32", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP33() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP33", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4B() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4B", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4D() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4D", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4H() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4H", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4K() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4K", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4M() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4M", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4N() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4N", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4R() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4R", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4S() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4S", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4T() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4T", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4W() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4W", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4X() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4X", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP4Y() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP4Y", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP65() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP65", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP66() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP66", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP68() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP68", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP69() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP69", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property r5_map7() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("r5_map7", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP70() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP70", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP73() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP73", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP75() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP75", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP76() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP76", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP80() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP80", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP82() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP82", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP85() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP85", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP87() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP87", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP88() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP88", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP89() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP89", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP90() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP90", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP93() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP93", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP94() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP94", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP95() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP95", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP96() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP96", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_MAP97() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_MAP97", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property R5_NSF() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("R5_NSF", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property RAM_PUT() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("RAM_PUT", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SAVツール2() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SAVツール2", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SAVツール21() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SAVツール21", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＳＤキャラ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＳＤキャラ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＳＤキャラ_女の子() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＳＤキャラ_女の子", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＳＤキャラ_男の子() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＳＤキャラ_男の子", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＳＤキャラ女の子() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＳＤキャラ女の子", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Drawing.Bitmap 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property ＳＤキャラ男の子() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ＳＤキャラ男の子", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property [SUM]() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SUM", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SUM1() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SUM1", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SVX_CHR() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SVX_CHR", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SVX_RTN() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SVX_RTN", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SVX_RTN4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SVX_RTN4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SVX_SUB() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SVX_SUB", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property SVX_SUB4() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SVX_SUB4", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property パレットRGB() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("パレットRGB", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  System.Byte[] 型のローカライズされたリソースを検索します。
        '''</summary>
        Friend ReadOnly Property メニュー() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("メニュー", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
    End Module
End Namespace
