Imports System.ComponentModel
Imports System.Xml.Serialization
''' <summary>
''' Rappresenta lo stile d'immagine di un oggetto
''' </summary>
<Serializable()> _
Public NotInheritable Class CadStileImmagine
    Inherits CadStile


#Region " Membri "

    Private m_db As Boolean
    Private m_bdtr As CadDatiTratto
    Private m_buda As Boolean
    Private m_bdar As CadDatiTinta

#End Region

#Region " Costruttore "

    ''' <summary>
    ''' Costruttore per esternare l'oggetto
    ''' </summary>
    Public Sub New()
        ' Delegates to the full constructor with an empty name and index -1.
        Me.New(String.Empty, -1, True, True)
    End Sub

    ''' <summary>
    ''' Costruttore con indice e visibile
    ''' </summary>
    Friend Sub New(ByVal nome As String, ByVal ind As Integer, ByVal vis As Boolean, ByVal pro As Boolean)
        MyBase.New(nome, ind, vis, pro)
        ' These defaults must stay equal to the DefaultValue attributes of DisegnaBordo and
        ' UsaRiempimentoBordo, or the property grid shows an untouched style as modified.
        Me.m_db = True
        ' Each style builds its own line and fill objects and passes itself in as their owner.
        Me.m_bdtr = New CadDatiTratto(Me, 0.2)
        Me.m_buda = False
        Me.m_bdar = New CadDatiTinta(Me)
    End Sub

    ''' <summary>
    ''' Costruttore per le interfacce di serializzazione
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
        ' Key names must match those written in AddObjectData exactly; renaming one on either side
        ' stops styles already saved from loading.
        Me.m_db = info.GetBoolean("DisegnaBordo")
        Me.m_bdtr = DirectCast(info.GetValue("BorDatiStileLinea", GetType(CadDatiTratto)), CadDatiTratto)
        Me.m_buda = info.GetBoolean("BorUsaDatiStileArea")
        Me.m_bdar = DirectCast(info.GetValue("BorDatiStileArea", GetType(CadDatiTinta)), CadDatiTinta)
    End Sub

    ''' <summary>
    ''' Funzione di serializzazione
    ''' </summary>
    Protected Overloads Overrides Sub AddObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        info.AddValue("DisegnaBordo", Me.m_db)
        info.AddValue("BorDatiStileLinea", Me.m_bdtr, GetType(CadDatiTratto))
        info.AddValue("BorUsaDatiStileArea", Me.m_buda)
        info.AddValue("BorDatiStileArea", Me.m_bdar, GetType(CadDatiTinta))
    End Sub

#End Region

#Region " Metodi Public "

    ''' <summary>
    ''' Tipo di stile
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Overrides ReadOnly Property StileTipo As CadStile.TipologiaStile
        Get
            Return TipologiaStile.Immagine
        End Get
    End Property

    ''' <summary>
    ''' Clono l'oggetto
    ''' </summary>
    Friend Overrides Function Clone() As CadStile
        ' MemberwiseClone copies only references, so without the steps below the copy and the
        ' original would share the same line and fill objects.
        Dim s_clone As CadStileImmagine = MyBase.MemberwiseClone
        'chiamo il clone degli oggetti interni
        s_clone.m_bdtr = Me.m_bdtr.Clone
        ' Repoint the copied object to the new style; otherwise it would still refer back to this
        ' one.
        s_clone.m_bdtr.Stile = s_clone
        s_clone.m_bdar = Me.m_bdar.Clone
        s_clone.m_bdar.Stile = s_clone
        Return s_clone
    End Function

    ''' <summary>
    ''' Esegue la comparazione tra due stili
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' controllo se i dati base sono uguali
        If MyBase.Equals(obj) = False Then Return False
        ' obj non può essere nothing
        If obj Is Nothing Then Return False
        ' esegue il confronto solo se i due oggetti sono dello stesso tipo
        If TypeOf obj Is CadStileImmagine = False Then Return False
        ' converte al giusto tipo
        Dim s As CadStileImmagine = CType(obj, CadStileImmagine)
        ' verifica i dati specifici di questo oggetto 
        If Me.m_db <> s.m_db Then Return False
        ' Object.Equals treats two Nothing values as equal and one Nothing as different; otherwise
        ' it compares the objects by value.
        If Object.Equals(Me.m_bdtr, s.m_bdtr) = False Then Return False
        If Me.m_buda <> s.m_buda Then Return False
        If Object.Equals(Me.m_bdar, s.m_bdar) = False Then Return False


        Return True
    End Function

#End Region

#Region " Proprieta' "

    ''' <summary>
    ''' Stabilisce se disegnare il bordo
    ''' </summary>
    <Category("MideVan - Bordo")> _
    <Description("Stabilisce se disegnare il bordo.")> _
    <DefaultValue(True)> _
    Public Property DisegnaBordo As Boolean
        Get
            Return Me.m_db
        End Get
        Set(ByVal value As Boolean)
            ' When the value does not change, no change is signalled.
            If Me.m_db = value Then Exit Property
            Me.m_db = value
            Me.SegnalaStileCambiato()
        End Set
    End Property


    ''' <summary>
    ''' Stile del tracciato
    ''' </summary>
    <Category("MideVan - Bordo")> _
    <Description("Stile tratto per il bordo.")> _
    Public Property Bordo As CadDatiTratto
        Get
            Return Me.m_bdtr
        End Get
        Set(ByVal value As CadDatiTratto)
            ' Only the very same instance is skipped; an equal but different instance still
            ' replaces the field and raises the change.
            If (Me.m_bdtr Is value AndAlso Object.Equals(Me.m_bdtr, value)) Then Exit Property
            Me.m_bdtr = value
            ' The value must not be Nothing, because its Stile is set straight away; the assigned
            ' object is taken over by this style.
            Me.m_bdtr.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stabilisce se utilizzare lo stile riempimento per il bordo
    ''' </summary>
    <Category("MideVan - Bordo")> _
    <Description("Stabilisce se utilizzare lo stile riempimento per il bordo.")> _
    <DefaultValue(False)> _
    Public Property UsaRiempimentoBordo As Boolean
        Get
            Return Me.m_buda
        End Get
        Set(ByVal value As Boolean)
            If Me.m_buda = value Then Exit Property
            Me.m_buda = value
            Me.SegnalaStileCambiato()
        End Set
    End Property

    ''' <summary>
    ''' Stile del riempimento
    ''' </summary>
    <Category("MideVan - Bordo")> _
    <Description("Stile riempimento per il bordo.")> _
    Public Property RiempimentoBordo As CadDatiTinta
        Get
            Return Me.m_bdar
        End Get
        Set(ByVal value As CadDatiTinta)
            If (Me.m_bdar Is value AndAlso Object.Equals(Me.m_bdar, value)) Then Exit Property
            Me.m_bdar = value
            Me.m_bdar.Stile = Me
            Me.SegnalaStileCambiato()
        End Set
    End Property

#End Region

End Class
