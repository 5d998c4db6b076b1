' Keeps a form's import results as four lists, each pairing a 2D or 3D point or polyline with an
' Object array, plus an array of names. These are exposed read-only to friend code. The
' constructor sets up the form in a fixed order, with the event flag cleared only after setup. The
' selected tab index is reported as the operation.
Imports MideVan.Cad.Comune
Partial Public Class DlgImportaShp
    Inherits System.Windows.Forms.Form

#Region "Membri privati"

    ''' <summary>
    ''' Disattiva la generazione di eventi
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    ''' <summary>
    ''' Starts empty rather than Nothing. When exposed as IList it has a fixed size, so Add or
    ''' Remove throws NotSupportedException.
    ''' </summary>
    Private m_nomi() As String = {}

    Private m_c2d As New List(Of Tuple(Of MideVan.G2dPunto, Object()))
    Private m_c3d As New List(Of Tuple(Of MideVan.G3dPunto, Object()))
    Private m_p2d As New List(Of Tuple(Of MideVan.G2dPolilinea, Object()))
    Private m_p3d As New List(Of Tuple(Of MideVan.G3dPolilinea, Object()))
#End Region

#Region "Costruttori"

    Public Sub New()
        InitializeComponent()
        BackupCrea()
        CtrImposta()
        CtrDisegnaCad(True)
        ' The flag stays True through backup, control setup and drawing. It is cleared only before
        ' the language update.
        m_DisattivaEvento = False
        CtrAggiornaLingua(False)
    End Sub

#End Region

#Region "Proprietà pubbliche"
    Friend ReadOnly Property ShpOperazione() As Integer
        Get
            ' TabControl gives -1 when no tab is selected.
            Return c_tab1.SelectedIndex
        End Get
    End Property
    Friend ReadOnly Property ShpPunti2d() As Collections.Generic.IList(Of Tuple(Of MideVan.G2dPunto, Object()))
        Get
            ' Returns the form's own list, not a copy, so changes made by callers reach this
            ' form's data.
            Return m_c2d
        End Get
    End Property
    Friend ReadOnly Property ShpPunti3d() As Collections.Generic.IList(Of Tuple(Of MideVan.G3dPunto, Object()))
        Get
            Return m_c3d
        End Get
    End Property
    Friend ReadOnly Property ShpPolilinee2d() As Collections.Generic.IList(Of Tuple(Of MideVan.G2dPolilinea, Object()))
        Get
            Return m_p2d
        End Get
    End Property
    Friend ReadOnly Property ShpPolilinee3d() As Collections.Generic.IList(Of Tuple(Of MideVan.G3dPolilinea, Object()))
        Get
            Return m_p3d
        End Get
    End Property
    Friend ReadOnly Property ShpNomeCampi() As Collections.Generic.IList(Of String)
        Get
            Return m_nomi
        End Get
    End Property
#End Region

End Class
