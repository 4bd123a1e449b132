Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  返回此類別使用的快取的 ResourceManager 執行個體。
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SolsaRex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  為所有資源查閱覆寫目前執行緒的 CurrentUICulture 屬性，
        '  方式是使用這個強型別資源類別的資源查閱。
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property c_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("c_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property chinapost() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("chinapost", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ems() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ems", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property htky() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("htky", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property indexlei_logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("indexlei_logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property logo31() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo31", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property mail() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mail", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property option1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("option1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picnew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picnew", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property picserach() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picserach", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("print", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property qfkd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("qfkd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sfkd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sfkd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property sure() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sure", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property te() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("te", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ttkd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ttkd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property uc561() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("uc561", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ulink() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ulink", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property unitop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("unitop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ydkd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ydkd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property yto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("yto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zjs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zjs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property zto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("zto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
