Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WelbeBex.Resources", GetType(Resources).Assembly)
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
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public ReadOnly Property QUARIREX_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("QUARIREX_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property QUARIREX_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("QUARIREX_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property Interop_IWshRuntimeLibrary() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Interop_IWshRuntimeLibrary", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Public ReadOnly Property SelreRo_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("SelreRo_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property SelreRo_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SelreRo_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property ZENRAVIK_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ZENRAVIK_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property BelsaNo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("BelsaNo", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Public ReadOnly Property BelsaNo_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BelsaNo_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property MyVPNras() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MyVPNras", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Public ReadOnly Property MyVPNservice() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("MyVPNservice", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Public ReadOnly Property NetOff() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("NetOff", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property NetOn() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("NetOn", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property SyveRix_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("SyveRix_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property SyveRix_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SyveRix_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property RALBETRO_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("RALBETRO_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property RALBETRO_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALBETRO_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Public ReadOnly Property PELTATEC_ICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PELTATEC_ICO", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Public ReadOnly Property PELTATEC_IMG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PELTATEC_IMG", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
