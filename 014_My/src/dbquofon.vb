' Keeps three small tables as parallel fixed-size arrays, each with a row count: text styles
' (…slt), categories pairing a font name with integer offsets (…cat), and dimension types (…slq).
' New seeds category row 0. aggiungiStileTesto and aggiungiTipoQuota append a row after turning
' the category name into an index with puncat_. A full table shows a message box and sets ritorno
' to 0.
Imports VB = Microsoft.VisualBasic
Imports VarBan.VarieBanali
Imports VarBan.VarieBanDrawing

Friend Class dbquofon

    'COSTANTI LOCALI
    Private Const DBF001 = 20  'max numero font
    Private Const DBF002 = 5   'max numero categorie quote
    Private Const DBF003 = 10  'max numero qualificazioni quote

    'SETTAGGI locali
    Private Const TITOLOLOC As String = "DB quote font"

    '---------------------------------------------------------------------------------------------
    '--------------------------------- VARIABILI pubbliche di oggetto --------------------------- 
    '---------------------------------------------------------------------------------------------

    'Font
    Public nroslt As Integer = 0
    ''' <summary>
    ''' Category index from puncat_ for each style row; rows 0 to nroslt − 1 are filled.
    ''' </summary>
    Public pctslt(DBF001) As Integer
    Public altslt(DBF001) As Double
    Public colslt(DBF001) As Integer
    Public desslt(DBF001) As String
    Public grsslt(DBF001) As Boolean
    Public ddpslt(DBF001) As Integer
    Public etcslt(DBF001) As Integer
    Public pdpslt(DBF001) As Integer

    'Categorie quote
    Public nrocat As Integer = 0
    ''' <summary>
    ''' Category table; New fills row 0, the row puncat_ falls back to.
    ''' </summary>
    Public nomcat(DBF002) As String
    Public DxOcat(DBF002) As Integer
    Public DyOcat(DBF002) As Integer
    Public DxCcat(DBF002) As Integer
    Public RiCcat(DBF002) As Integer
    Public RaCcat(DBF002) As Integer

    'Tipologia quote
    Public nroslq As Integer = 0
    ''' <summary>
    ''' Category index from puncat_ for each dimension-type row.
    ''' </summary>
    Public pctslq(DBF003) As Integer
    Public altslq(DBF003) As Double
    Public cotslq(DBF003) As Integer
    Public copslq(DBF003) As Integer
    Public dipslq(DBF003) As Double
    Public ditslq(DBF003) As Double
    Public decslq(DBF003) As Integer
    Public desslq(DBF003) As String
    Public ddpslq(DBF003) As Integer
    Public pdpslq(DBF003) As Integer

    '---------------------------------------------------------------------------------------------
    '------------------------------------ NEW - INIT - SET pubbliche ----------------------------- 
    '---------------------------------------------------------------------------------------------

    Public Sub New()
        ' Seeding one category keeps puncat_'s fallback index 0 pointing at a filled row.
        nrocat = 1
        nomcat(nrocat - 1) = "courier new"
        DxOcat(nrocat - 1) = -23
        DyOcat(nrocat - 1) = -73
        DxCcat(nrocat - 1) = -15
        RiCcat(nrocat - 1) = 83
        RaCcat(nrocat - 1) = 101
    End Sub

    '---------------------------------------------------------------------------------------------
    '------------------------------------ Supporto locali    -------------------------------------
    '---------------------------------------------------------------------------------------------

    Public Function puncat_(ByVal nome As String,
                            Optional ByRef ritorno As Integer = 1) As Integer

        ' The loop variable is the function result, so Exit Function returns the first index whose
        ' trimmed name matches case-insensitively.
        For puncat_ = 0 To nrocat - 1
            If LCase(nomcat(puncat_).Trim) = LCase(nome.Trim) Then
                Exit Function
            End If
        Next
        ' With no match, 0 is returned after a message and ritorno is not changed, so callers
        ' carry on with category 0.
        MsgBox("puntatore al carattere non trovato.", MsgBoxStyle.Exclamation, TITOLOLOC)
        puncat_ = 0
    End Function
    '---------------------------------------------------------------------------------------------
    '--------------------------------- Aggiunta elementi nel db    ------------------------------- 
    '---------------------------------------------------------------------------------------------

    Public Sub aggiungiStileTesto(ByVal nome As String,
                                  ByVal alt As Double,
                                  Optional ByVal col As Integer = 16777215,
                                  Optional ByVal descr As String = "non_definita",
                                  Optional ByVal grassetto As Boolean = False,
                                  Optional ByVal fdpl As Integer = 0,
                                  Optional ByVal pdpl As Integer = 0,
                                  Optional ByVal etic As Integer = 0,
                                  Optional ByRef ritorno As Integer = 1)

        ritorno = 1
        ' The arrays declared with DBF001 hold DBF001 + 1 elements, but the check caps the table
        ' at DBF001 rows.
        If nroslt >= DBF001 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di font.", MsgBoxStyle.Critical, TITOLOLOC)
            Exit Sub
        End If

        pctslt(nroslt) = puncat_(nome, ritorno) : If ritorno = 0 Then Exit Sub
        altslt(nroslt) = alt
        colslt(nroslt) = col
        desslt(nroslt) = descr
        grsslt(nroslt) = grassetto
        ddpslt(nroslt) = fdpl
        pdpslt(nroslt) = pdpl
        etcslt(nroslt) = etic
        ' The count is raised last, so a row is counted only once all its fields are written.
        nroslt = nroslt + 1

    End Sub

    ''' <summary>
    ''' The nomcat parameter hides the nomcat field inside this Sub; puncat_ still searches the
    ''' field.
    ''' </summary>
    Public Sub aggiungiTipoQuota(ByVal nomcat As String,
                                 ByVal alttes As Double,
                                 Optional ByVal coltes As Integer = -1, Optional ByVal colpal As Integer = -1,
                                 Optional ByVal diapal As Double = 1.5,
                                 Optional ByVal distes As Double = 1,
                                 Optional ByVal decim As Integer = 1,
                                 Optional ByVal descr As String = "non_definita",
                                 Optional ByVal fdpl As Integer = 0,
                                 Optional ByVal pdpl As Integer = 0,
                                 Optional ByRef ritorno As Integer = 1)

        ritorno = 1
        If nroslq >= DBF003 Then
            ritorno = 0
            MsgBox("E' stato raggiunto il numero massimo di quotr.", MsgBoxStyle.Critical, TITOLOLOC)
            Exit Sub
        End If

        ' −1 selects a default: ColInteroDaDolmen_(1) for coltes and ColInteroDaDolmen_(2) for
        ' colpal.
        If coltes = -1 Then coltes = ColInteroDaDolmen_(1)
        If colpal = -1 Then colpal = ColInteroDaDolmen_(2)

        pctslq(nroslq) = puncat_(nomcat, ritorno) : If ritorno = 0 Then Exit Sub
        altslq(nroslq) = alttes
        cotslq(nroslq) = coltes
        copslq(nroslq) = colpal
        dipslq(nroslq) = diapal
        ditslq(nroslq) = distes
        decslq(nroslq) = decim
        desslq(nroslq) = descr
        ddpslq(nroslq) = fdpl
        pdpslq(nroslq) = pdpl
        nroslq = nroslq + 1

    End Sub

End Class
