Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SolviVio.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property _16_copy3() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("16-copy3", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("2", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property about_us() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("about_us", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property applications_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("applications-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property banr_home() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("banr_home", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property checkbox1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("checkbox1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_down_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database-down-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_process_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("database-process-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Delete() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Download", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Edit", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property F16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F16", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property F161() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("F161", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form16() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("form16", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GroupBox3_BackgroundImage() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GroupBox3.BackgroundImage", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help-1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_video() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help_video", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Home() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Home", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("home-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property images() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("images", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ImportFromText() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ImportFromText", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Key() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Key", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lock_icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_off_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lock-off-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_off_icon1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("lock-off-icon1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Mail() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Mail", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property mail_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mail-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property myIt() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("myIt", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property note_accept_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("note-accept-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property notepad() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("notepad", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property nsdllogo() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("nsdllogo", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_process_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("page-process-icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("refresh", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sko() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sko", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property startNow() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("startNow", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbarutilitiesfoldericons() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("toolbarutilitiesfoldericons", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tools_1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tools-1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tools_icon() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("tools_icon", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property txt_1() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("txt_1", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property xls() As Global.System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("xls", resourceCulture)
                Return CType(obj, Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
