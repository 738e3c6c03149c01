Option Strict On
Option Explicit On

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ColorToolPro9.Resources", GetType(Resources).Assembly)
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
        
        Friend ReadOnly Property book_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property book_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property book_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("book_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property copy_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property copy_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property copy_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("copy_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property crt_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("crt_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property crt_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("crt_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property crt_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("crt_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eye_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eye_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eye_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eye_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property eye_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("eye_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lcd_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lcd_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lcd_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lcd_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property lcd_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lcd_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property proj_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("proj_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property proj_N() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("proj_N", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property proj_Y() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("proj_Y", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
