''' <summary>
''' Classe di un terreno sciolto secondo i sottogruppi pressiometrici (argille e limi, sabbie e
''' ghiaie): la categoria dice se il terreno e' granulare (1) o coesivo (2).
''' </summary>
Public Class GeoClasseTerreno

    ''' <summary>
    ''' Order matters: Categoria treats every value up to SUArgillaCompattaPressiometrica, the three
    ''' clay subgroups 0 to 2, as cohesive and the rest as granular.
    ''' </summary>
    Public Enum SUSottoGruppo
        SUArgillaMollePressiometrica = 0
        SUArgillaMediaPressiometrica = 1
        SUArgillaCompattaPressiometrica = 2
        SUSabbiaScioltaPressiometrica = 3
        SUSabbiaMediaPressiometrica = 4
        SUSabbiaDensaPressiometrica = 5
        SUGhiaiaScioltaPressiometrica = 6
        SUGhiaiaMediaPressiometrica = 7
        SUGhiaiaDensaPressiometrica = 8
    End Enum

    ''' <summary>
    ''' Set only by the constructor, so an instance never changes and can be shared between layers.
    ''' </summary>
    Private ReadOnly m_sg As SUSottoGruppo

    Public Sub New(ByVal sg As SUSottoGruppo)
        m_sg = sg
    End Sub

    Public ReadOnly Property SottoGruppo As SUSottoGruppo
        Get
            Return m_sg
        End Get
    End Property

    ''' <summary>1 granulare (sabbie e ghiaie), 2 coesivo (argille e limi).</summary>
    Public ReadOnly Property Categoria As Integer
        Get
            ' Example: SUArgillaMediaPressiometrica (1) gives 2, SUSabbiaMediaPressiometrica (4)
            ' gives 1. An integer cast that matches no member goes through the same test, so any
            ' value above 2 counts as granular.
            If m_sg <= SUSottoGruppo.SUArgillaCompattaPressiometrica Then Return 2
            Return 1
        End Get
    End Property

    ''' <summary>
    ''' Each call returns a new instance.
    ''' </summary>
    Public Shared ReadOnly Property ClasseArgillaMedia As GeoClasseTerreno
        Get
            Return New GeoClasseTerreno(SUSottoGruppo.SUArgillaMediaPressiometrica)
        End Get
    End Property

    Public Shared ReadOnly Property ClasseSabbiaMedia As GeoClasseTerreno
        Get
            Return New GeoClasseTerreno(SUSottoGruppo.SUSabbiaMediaPressiometrica)
        End Get
    End Property

    Public Shared ReadOnly Property ClasseGhiaiaMedia As GeoClasseTerreno
        Get
            Return New GeoClasseTerreno(SUSottoGruppo.SUGhiaiaMediaPressiometrica)
        End Get
    End Property

End Class

''' <summary>
''' Classe di una roccia: resistenza a compressione (classi ISRM) e continuita' dell'ammasso.
''' </summary>
Public Class GeoClasseRoccia

    ''' <summary>Classi ISRM di resistenza a compressione uniassiale.</summary>
    Public Enum CRClasseResistenza
        R0_Estremamente_debole = 0
        R1_Molto_debole = 1
        R2_Debole = 2
        R3_Media = 3
        R4_Resistente = 4
        R5_Molto_resistente = 5
        R6_Estremamente_resistente = 6
    End Enum

    ''' <summary>
    ''' Starts at 1, so the default value 0 of this enum is not a named member.
    ''' </summary>
    Public Enum CRClasseContinuita
        C1_Integra = 1
        C2_Fratturata = 2
        C3_Molto_fratturata = 3
    End Enum

    Public Sub New(ByVal resistenza As CRClasseResistenza, ByVal continuita As CRClasseContinuita)
        Me.Resistenza = resistenza
        Me.Continuita = continuita
    End Sub

    ''' <summary>
    ''' Auto-properties with no setter, assigned only in the constructor, so a rock class is fixed
    ''' once built.
    ''' </summary>
    Public ReadOnly Property Resistenza As CRClasseResistenza
    Public ReadOnly Property Continuita As CRClasseContinuita

    ''' <summary>Classe ISRM dalla resistenza a compressione qu [daN/cm²].</summary>
    Public Shared Function ClasseResistenzaDaQum(ByVal qu As Double) As CRClasseResistenza
        ' Input in daN/cm², converted with 1 MPa = 10 daN/cm². Example: qu = 300 gives 30 MPa,
        ' fails the tests against 1, 5 and 25, passes the one against 50 and returns R3_Media.
        ' Each bound belongs to the next class up, so exactly 25 MPa is R3; a negative qu gives
        ' R0, while NaN fails every test and gives R6.
        Dim mpa As Double = qu / 10
        If mpa < 1 Then Return CRClasseResistenza.R0_Estremamente_debole
        If mpa < 5 Then Return CRClasseResistenza.R1_Molto_debole
        If mpa < 25 Then Return CRClasseResistenza.R2_Debole
        If mpa < 50 Then Return CRClasseResistenza.R3_Media
        If mpa < 100 Then Return CRClasseResistenza.R4_Resistente
        If mpa < 250 Then Return CRClasseResistenza.R5_Molto_resistente
        Return CRClasseResistenza.R6_Estremamente_resistente
    End Function

    Public Shared ReadOnly Property ClasseRocciaMediaResistenza As GeoClasseRoccia
        Get
            ' Default rock class each new DatiStrato starts with.
            Return New GeoClasseRoccia(CRClasseResistenza.R3_Media, CRClasseContinuita.C2_Fratturata)
        End Get
    End Property

End Class
