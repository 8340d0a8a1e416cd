Namespace Resources
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
Friend Module LocalizedResources
    
    Private resourceMan As Object
    
    Private resourceCulture As Object
    
    ''' <summary>
    ''' The module constructor runs once, before the first access to any member of this module, so
    ''' Initialize always runs before the first resource lookup.
    ''' </summary>
    Sub New()
        Initialize()
    End Sub
    
    '<summary>
    '  Returns the cached ResourceManager instance used by this class.
    '</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property CachedResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' The manager is created on first use and the same instance is returned on every later
            ' call. Object.ReferenceEquals is used so the check is a plain reference test.
            If AreSameReference(resourceMan, Nothing) Then
                ' These are the program's own resources, the set that My.Resources reads.
                resourceMan = Global.My.Resources.Resources.ResourceManager
            End If
            ' The cast cannot fail, because only a ResourceManager is ever stored in resourceMan.
            Return CType(resourceMan, Global.System.Resources.ResourceManager)
        End Get
    End Property
    
    '<summary>
    '  Returns the culture that overrides the current thread's CurrentUICulture
    '  for all resource lookups using this strongly typed resource class.
    '</summary>
    Friend Function GetResourceCulture() As Global.System.Globalization.CultureInfo
        ' This returns Nothing until SetResourceCulture is called. While it is Nothing, lookups
        ' use the current thread's CurrentUICulture.
        Return CType(resourceCulture, Global.System.Globalization.CultureInfo)
    End Function
    
    '<summary>
    '  Overrides the current thread's CurrentUICulture property for all
    '  resource lookups using this strongly typed resource class.
    '</summary>
    Friend Sub SetResourceCulture(ByVal value As Object)
        ' The value must be a CultureInfo or Nothing. Any other type is stored without complaint
        ' but raises InvalidCastException on the next GetResourceCulture call or bitmap lookup.
        resourceCulture = value
    End Sub
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap01() As System.Drawing.Bitmap
        Get
            ' Every call repeats the lookup with the current culture override. A missing key
            ' yields Nothing. A resource that is not a Bitmap raises InvalidCastException. If no
            ' resource set exists for the base name, ResourceManager throws
            ' MissingManifestResourceException. GetBitmap02 through GetBitmap16 follow this same
            ' pattern and differ only in the key.
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5650), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap02() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5676), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap03() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5696), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap04() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5716), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap05() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5736), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap06() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5754), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap07() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5772), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap08() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5790), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap09() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5816), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap10() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5830), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap11() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5844), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5858), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap13() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5872), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap14() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5886), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap15() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5900), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '<summary>
    '  Looks up a localized resource of type System.Drawing.Bitmap.
    '</summary>
    Friend ReadOnly Property GetBitmap16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = CopyObjectValue(GetResourceObject(GetResourceManager(), GetResourceString(5940), resourceCulture))
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    Friend Function AreSameReference(ByVal first As Object, ByVal second As Object) As Boolean
        ' Equality overrides cannot affect this test, because it compares references only.
        Return Object.ReferenceEquals(first,second)
    End Function

    Friend Function GetResourceString(ByVal id As Integer) As Object
        Return ResourceStore.StringResources.eeh(id)
    End Function

    Friend Function GetTypeHandle(ByVal token As Integer) As RuntimeTypeHandle
        Return aj.TokenResolver.egt(token)
    End Function

    Friend Function ResolveType(ByVal handle As RuntimeTypeHandle) As Type
        Return Type.GetTypeFromHandle(handle)
    End Function

    Friend Function GetResourceManager() As Object
        ' All lookups route through CachedResourceManager, so they share the single lazily created
        ' manager.
        Return CachedResourceManager
    End Function
    Friend Function GetResourceObject(ByVal manager As Object, ByVal name As Object, ByVal culture As Object) As Object
        ' A Nothing culture makes ResourceManager use CurrentUICulture. A culture with no match
        ' falls back through parent cultures to the neutral resources.
        Return CType(manager, Global.System.Resources.ResourceManager).GetObject(CType(name, String), CType(culture, Global.System.Globalization.CultureInfo))
    End Function
    Friend Function CopyObjectValue(ByVal value As Object) As Object
        ' The argument is returned unchanged, and no copy is made here.
        Return value
    End Function

    Friend Sub Initialize()
        ' Because this call comes from the module constructor, it completes before any resource is
        ' requested.
        ak.LibraryInitializer.kLjw4iIsCLsZtxc4lksN0j()
    End Sub
End Module
End Namespace
