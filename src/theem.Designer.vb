Option Strict On
Option Explicit On



'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class theem

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
        MyBase.New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Galvevo.theem", GetType(theem).Assembly)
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
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property ApplicationTitle_Modifiers() As Global.System.CodeDom.MemberAttributes
        Get
            Dim obj As Object = ResourceManager.GetObject("ApplicationTitle.Modifiers", resourceCulture)
            Return CType(obj, Global.System.CodeDom.MemberAttributes)
        End Get
    End Property

    Friend Shared ReadOnly Property Copyright_Modifiers() As Global.System.CodeDom.MemberAttributes
        Get
            Dim obj As Object = ResourceManager.GetObject("Copyright.Modifiers", resourceCulture)
            Return CType(obj, Global.System.CodeDom.MemberAttributes)
        End Get
    End Property

    Friend Shared ReadOnly Property DetailsLayoutPanel_Modifiers() As Global.System.CodeDom.MemberAttributes
        Get
            Dim obj As Object = ResourceManager.GetObject("DetailsLayoutPanel.Modifiers", resourceCulture)
            Return CType(obj, Global.System.CodeDom.MemberAttributes)
        End Get
    End Property

    Friend Shared ReadOnly Property MainLayoutPanel_BackgroundImage() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("MainLayoutPanel.BackgroundImage", resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    Friend Shared ReadOnly Property MainLayoutPanel_Modifiers() As Global.System.CodeDom.MemberAttributes
        Get
            Dim obj As Object = ResourceManager.GetObject("MainLayoutPanel.Modifiers", resourceCulture)
            Return CType(obj, Global.System.CodeDom.MemberAttributes)
        End Get
    End Property

    Friend Shared ReadOnly Property Version_Modifiers() As Global.System.CodeDom.MemberAttributes
        Get
            Dim obj As Object = ResourceManager.GetObject("Version.Modifiers", resourceCulture)
            Return CType(obj, Global.System.CodeDom.MemberAttributes)
        End Get
    End Property
End Class
