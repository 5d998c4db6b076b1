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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property m_calProgetto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_calProgetto", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_calVerifica() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_calVerifica", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_CampocorrPilastro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_CampocorrPilastro", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_fer_elimina() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_fer_elimina", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_fer_insPerPunti() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_fer_insPerPunti", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_fer_insPerStrati() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_fer_insPerStrati", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_fer_insPolar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_fer_insPolar", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_fer_modifDia() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_fer_modifDia", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_filApri() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_filApri", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_filNuovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_filNuovo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_filSalva() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_filSalva", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_filSalvatutto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_filSalvatutto", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_relExnovo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_relExnovo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_sezioni() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_sezioni", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_sfondoN_B() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_sfondoN_B", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_stt_insMoietta() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_stt_insMoietta", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property m_stt_insRettangolare() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("m_stt_insRettangolare", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MateAcc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MateAcc", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MateCLS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("MateCLS", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
