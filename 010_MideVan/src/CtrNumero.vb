Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' Text box of a number: the value of a quantity (NumGrandezza), written in unit NumIndiceUnita
''' of its dimension with the rounding of NumOpzioni.
''' </summary>
''' <remarks>
''' Every change of the text, typed or made by setting NumValore, is read as a number and handed
''' to ISNumTextChanging, which may refuse it; an accepted value becomes NumValore and
''' ISNumTextChanged follows. A text that is no number or is refused leaves NumValore as it was
''' and is marked as NumSegnala says; leaving the box writes NumValore again. A value set by the
''' handlers of a change is taken at once, with no change of its own.
''' </remarks>
Public Class CtrNumero
  Inherits TextBox

  ''' <summary>
  ''' How a text that is no number, or a refused value, is marked. Several names stand for one way.
  ''' </summary>
  Public Enum NumTipoSegnalazione
    ''' <summary>Not marked.</summary>
    Nessuna = 0
    Off = 0
    SoloTesto = 0
    SoloRiferimento = 0
    Nessun_Escluso = 0
    TuttiErrNo = 0
    ValoreFisso = 0
    ''' <summary>Red text.</summary>
    Colore = 1
    ForeColor = 1
    Errore = 1
    ERRprg = 1
    ERRORI = 1
    ContornoRosso = 1
    Eccezione = 1
    Blocca = 1
    EccessoDecimali = 1
    Valori = 1
    Sintassi_e_Range_Ammissibile = 1
    OpzioneNumerica = 1
    Positiva = 1
    Positivo = 1
    erroreSeVuoto = 1
    errore_Max = 1
    creaImmediatoSeNonNumero = 1
    SegnalaZero = 1
    SegnalaSempre = 1
    Suggerimento = 1
    ImpostatoDaUtente = 1
    ''' <summary>Yellow background.</summary>
    SfondoGiallo = 2
    Giallo = 2
    ''' <summary>Green background.</summary>
    Verde = 3
    VerdeSeVuoto = 3
  End Enum

  ''' <summary>
  ''' A new value about to be taken; ConsentiModifica = False refuses it.
  ''' </summary>
  Public Class ISNumTextChangingEventArgs
    Inherits EventArgs

    Private ReadOnly m_val As Double
    Private m_con As Boolean = True

    Public Sub New(ByVal valoreNuovo As Double)
      m_val = valoreNuovo
    End Sub

    ''' <summary>The new value, in the terms of NumValore.</summary>
    Public ReadOnly Property ValoreNuovo() As Double
      Get
        Return m_val
      End Get
    End Property

    Public Property ConsentiModifica() As Boolean
      Get
        Return m_con
      End Get
      Set(ByVal value As Boolean)
        m_con = value
      End Set
    End Property
  End Class

  ''' <summary>A new value was typed or set; it may be refused.</summary>
  Public Event ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs)
  ''' <summary>NumValore took a new value.</summary>
  Public Event ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs)

  Private m_val As Double
  Private m_gra As UMisGrandezza = UMisGrandezza.Nessuna
  Private m_iun As Integer = -1
  Private m_opz As New UMis.OpzTestoNumero
  Private m_seg As NumTipoSegnalazione = NumTipoSegnalazione.Colore
  Private m_ttp As String = String.Empty
  Private m_tip As ToolTip

  ''' <summary>While True, a change of the text is only writing NumValore, not a new value.</summary>
  Private m_scr As Boolean
  ''' <summary>Value set by NumValore, handed on by the change of the text it makes.</summary>
  Private m_vim As Double?
  Private m_seg0 As Boolean
  Private m_col0 As Color

  Public Sub New()
    ' The forms lay the boxes on their panels with a transparent background.
    SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    TextAlign = HorizontalAlignment.Right
    ScriviValore()
  End Sub

  ''' <summary>The value, in the terms of NumGrandezza (its factor turns it into the unit of the values, UMis.SistemaValori).</summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Property NumValore() As Double
    Get
      Return m_val
    End Get
    Set(ByVal value As Double)
      ' A value set by the handlers of a change, on any box, is taken as it comes with no change
      ' of its own: a typed value raises one change, and boxes that set each other don't loop.
      If s_cambi > 0 Then m_val = value : ScriviValore() : Return
      ' Values given while the box sits in a form still being built (the designer's property
      ' values) are taken without events.
      Dim frm As Form = FindForm()
      If Parent IsNot Nothing AndAlso (frm Is Nothing OrElse Not frm.IsHandleCreated) Then
        m_val = value
        ScriviValore()
        Return
      End If
      Dim t As String = TestoDaValore(value, m_gra, m_iun, m_opz)
      If t = Text Then
        ' Same text: no change event comes, the value is handed on here.
        ValoreNuovo(value)
        Return
      End If
      m_vim = value
      Try
        Text = t
      Finally
        m_vim = Nothing
      End Try
    End Set
  End Property

  ''' <summary>The quantity of the value.</summary>
  Public Property NumGrandezza() As UMisGrandezza
    Get
      Return m_gra
    End Get
    Set(ByVal value As UMisGrandezza)
      If value Is Nothing Then value = UMisGrandezza.Nessuna
      m_gra = value
      ScriviValore()
    End Set
  End Property

  ''' <summary>
  ''' Index of the unit the value is written in, within the dimension of NumGrandezza; until it is
  ''' set (-1) the value is written in its own unit, the one the box's label names.
  ''' </summary>
  Public Property NumIndiceUnita() As Integer
    Get
      Return m_iun
    End Get
    Set(ByVal value As Integer)
      m_iun = value
      ScriviValore()
    End Set
  End Property

  ''' <summary>How the value becomes text.</summary>
  Public Property NumOpzioni() As UMis.OpzTestoNumero
    Get
      Return m_opz
    End Get
    Set(ByVal value As UMis.OpzTestoNumero)
      If value Is Nothing Then value = New UMis.OpzTestoNumero
      m_opz = value
      ScriviValore()
    End Set
  End Property

  Public Property NumSegnala() As NumTipoSegnalazione
    Get
      Return m_seg
    End Get
    Set(ByVal value As NumTipoSegnalazione)
      Segnala(False)
      m_seg = value
    End Set
  End Property

  Public Property NumReadOnly() As Boolean
    Get
      Return [ReadOnly]
    End Get
    Set(ByVal value As Boolean)
      [ReadOnly] = value
    End Set
  End Property

  ''' <summary>Text shown when the mouse rests on the box.</summary>
  Public Property NumToolTip() As String
    Get
      Return m_ttp
    End Get
    Set(ByVal value As String)
      m_ttp = If(value, String.Empty)
      If m_tip Is Nothing Then m_tip = New ToolTip
      m_tip.SetToolTip(Me, m_ttp)
    End Set
  End Property

  ''' <summary>Selects the whole text, so that typing replaces it.</summary>
  Public Sub NumSelezionaTutto()
    SelectAll()
  End Sub

  Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
    MyBase.OnTextChanged(e)
    If m_scr Then Return
    Dim v As Double
    If m_vim.HasValue Then
      v = m_vim.Value
    ElseIf Not ValoreDaTesto(Text, m_gra, m_iun, v) Then
      Segnala(True)
      Return
    End If
    ValoreNuovo(v)
  End Sub

  Protected Overrides Sub OnValidated(ByVal e As EventArgs)
    MyBase.OnValidated(e)
    ScriviValore()
  End Sub

  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso m_tip IsNot Nothing Then m_tip.Dispose()
    MyBase.Dispose(disposing)
  End Sub

  ''' <summary>Hands a new value to ISNumTextChanging and takes it unless refused.</summary>
  Private Sub ValoreNuovo(ByVal v As Double)
    ' While the box raises its change, a value written back to it (by its handler, or by the
    ' handler of a box it sets) raises no second change.
    If m_vnu.HasValue Then Return
    Dim ea As New ISNumTextChangingEventArgs(v)
    m_vnu = v
    s_cambi += 1
    Try
      RaiseEvent ISNumTextChanging(Me, ea)
    Finally
      m_vnu = Nothing
      s_cambi -= 1
    End Try
    If Not ea.ConsentiModifica Then
      Segnala(True)
      Return
    End If
    Segnala(False)
    m_val = v
    s_cambi += 1
    Try
      RaiseEvent ISNumTextChanged(Me, EventArgs.Empty)
    Finally
      s_cambi -= 1
    End Try
  End Sub
  Private m_vnu As Double?
  ''' <summary>How many boxes are raising their change.</summary>
  Private Shared s_cambi As Integer

  ''' <summary>Writes NumValore as text; no value changes.</summary>
  Private Sub ScriviValore()
    Segnala(False)
    m_scr = True
    Try
      Text = TestoDaValore(m_val, m_gra, m_iun, m_opz)
    Finally
      m_scr = False
    End Try
  End Sub

  ''' <summary>Marks the text as wrong (si) or takes the mark away.</summary>
  Private Sub Segnala(ByVal si As Boolean)
    If si = m_seg0 OrElse m_seg = NumTipoSegnalazione.Nessuna Then Return
    If si Then
      If m_seg = NumTipoSegnalazione.Colore Then
        m_col0 = ForeColor
        ForeColor = Color.Red
      Else
        m_col0 = BackColor
        BackColor = If(m_seg = NumTipoSegnalazione.Verde, Color.PaleGreen, Color.Yellow)
      End If
    ElseIf m_seg = NumTipoSegnalazione.Colore Then
      ForeColor = m_col0
    Else
      BackColor = m_col0
    End If
    m_seg0 = si
  End Sub

  ''' <summary>
  ''' Text of value v of quantity g in unit iu. A pure number (no dimension) is written as it is,
  ''' whatever the unit index.
  ''' </summary>
  Friend Shared Function TestoDaValore(ByVal v As Double, ByVal g As UMisGrandezza, ByVal iu As Integer, ByVal opz As UMis.OpzTestoNumero) As String
    If g.Dimensione <> UMis.Dimensione.Nessuna Then v = g.ValoreInUnita(v, iu)
    Return opz.Testo(v)
  End Function

  ''' <summary>Reads a number written in unit iu as a value of quantity g; False if it is none.</summary>
  Friend Shared Function ValoreDaTesto(ByVal t As String, ByVal g As UMisGrandezza, ByVal iu As Integer, ByRef v As Double) As Boolean
    Dim vu As Double
    If Not Double.TryParse(t, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, vu) Then Return False
    v = If(g.Dimensione = UMis.Dimensione.Nessuna, vu, g.ValoreDaUnita(vu, iu))
    Return True
  End Function
End Class
