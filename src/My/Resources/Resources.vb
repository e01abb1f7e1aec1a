' Exposes images embedded in the assembly as typed Bitmap properties, all read through one lazily
' created ResourceManager. Each property passes its own key and the shared resourceCulture to
' GetObject and casts the result, so setting Culture changes every later lookup. Nothing is loaded
' until a property is first read.
Option Strict On
Option Explicit On


Namespace My.Resources
    
    ''' <summary>
    ''' The members are Friend, so they are visible only inside this assembly. HideModuleName lets
    ''' callers write My.Resources.destro and leave out the module name.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
    
        ''' <summary>
        ''' Cache for the manager. It stays Nothing until ResourceManager is first read, then holds
        ''' that instance for every later read.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager
        
        ''' <summary>
        ''' Culture handed to every GetObject call. While it is Nothing, the manager falls back to
        ''' the current thread's UI culture.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  Restituisce l'istanza di ResourceManager nella cache utilizzata da questa classe.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' Lazy creation: the first read builds the manager, and later reads skip this
                ' block and return the cached one.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' The base name must match the embedded resources' name in this assembly. If
                    ' it does not, GetObject throws MissingManifestResourceException as soon as
                    ' any image property is read.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("NoClick_2._0b03.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Esegue l'override della proprietà CurrentUICulture del thread corrente per tutte le
        '  le ricerche di risorse eseguite utilizzando questa classe di risorse fortemente tipizzata.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                ' Returns the last value set, which is Nothing until something assigns it.
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Applies only to lookups made after this point; bitmaps already returned are not
                ' reloaded.
                resourceCulture = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every image property follows this shape. GetObject returns Nothing when the key is
        ''' absent from the chosen culture and its fallbacks, and CType then passes Nothing through.
        ''' An object under the key that is not a Bitmap makes CType throw InvalidCastException.
        ''' </summary>
        Friend ReadOnly Property destro() As System.Drawing.Bitmap
            Get
                ' The key must match the resource name exactly, since the manager's IgnoreCase is
                ' left at its default of False.
                Dim obj As Object = ResourceManager.GetObject("destro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property doppio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("doppio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        ''' <summary>
        ''' The Hover variants are separate keys, each looked up on its own. A missing hover image
        ''' therefore yields Nothing without affecting the plain image.
        ''' </summary>
        Friend ReadOnly Property frecciaDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frecciaDown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property frecciaDownHover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frecciaDownHover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property frecciaUp() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frecciaUp", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property frecciaUpHover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("frecciaUpHover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property helphover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("helphover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property i() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("i", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property ihover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ihover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property move() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("move", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property opzioni() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("opzioni", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property pausa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pausa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property start22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("start22", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property stop22() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("stop22", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        Friend ReadOnly Property x() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("x", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        ''' <summary>
        ''' Adding an image means adding a property of the same GetObject-then-CType shape, with a
        ''' key that matches the new resource name.
        ''' </summary>
        Friend ReadOnly Property xhover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("xhover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
