Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MyConsulta.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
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
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AgendaVista() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AgendaVista", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property AgendaVista1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AgendaVista1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property AlmanaqueVista() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AlmanaqueVista", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property AlmanaqueVista1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AlmanaqueVista1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property B_down() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("B_down", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property B_down1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("B_down1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property B_up() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("B_up", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property B_up1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("B_up1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Borrar256() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Borrar256", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property BorrarRojo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("BorrarRojo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property BorrarRojo1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("BorrarRojo1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Cerrar256() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Cerrar256", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property CheckOff() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckOff", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property CheckOff1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckOff1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property CheckOn() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("CheckOn", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property copiarVista() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("copiarVista", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property cortar() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("cortar", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property CortarVista() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("CortarVista", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property CortarVista1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("CortarVista1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property IconGreen() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IconGreen", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property IconMessenger() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IconMessenger", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property IconRed() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("IconRed", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Image1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Image1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16amarillo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16amarillo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16azul() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16azul", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16azulFuerte() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16azulFuerte", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16gris() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16gris", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16naranja() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16naranja", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16rojo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16rojo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16rosa() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16rosa", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16verde() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16verde", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Led16violeta() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Led16violeta", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property listaBlanca1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("listaBlanca1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property ListadoP() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ListadoP", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property ListadoP1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ListadoP1", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property LupaMas() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("LupaMas", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property LupaMenos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("LupaMenos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property ManoCoger() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ManoCoger", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property PegarVista() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PegarVista", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icono).
        '''</summary>
        Friend ReadOnly Property Transparente16x16() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("Transparente16x16", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
