' Bundles the on/off switches, enum choices and lighting coefficients that a 3D drawing routine
' reads to decide what to show and how to light it. The constructor builds the full default: it
' calls ImpostaLuciDefault for lighting, text scale and fog, then turns most display elements on.
' Each shared factory starts from that constructor and overwrites every display switch with a
' fixed preset. The presets cover terrain only, trajectories (plain, by velocity, by energy), and
' triangle or isoline results in three colourings. Presets never touch the lighting fields or
' EleDisattivi, so those always keep the constructor values. Each call returns a new mutable
' instance, so a caller can tweak its copy without affecting other callers.
Imports MideVan

''' <summary>
''' Plain holder of auto-implemented properties with no validation: any combination of values can be
''' set after creation, including ones no preset produces.
''' </summary>
Friend Class OpzDisegno3D

    ''' <summary>
    ''' Returns the constructor defaults unchanged. This is the only preset with axes, profile
    ''' dimensions, isoipse with text, initial velocity, trajectory text, sections and a transparent
    ''' surface all on, and with both graph choices left at Cinematismo.
    ''' </summary>
    Friend Shared Function DisegnoCompleto() As OpzDisegno3D
        Return New OpzDisegno3D()
    End Function
    ''' <summary>
    ''' Terrain-only preset: trajectories, sections, isoipse, axes and profile dimensions are off,
    ''' while profile end points and Ometti stay on. The surface is opaque, whereas the constructor
    ''' default makes it transparent.
    ''' </summary>
    Friend Shared Function DisegnoVersante() As OpzDisegno3D
        ' Every preset assigns each display property explicitly, even where the value equals the
        ' constructor default. Changing a default in New therefore alters only DisegnoCompleto,
        ' EleDisattivi and the lighting values, never the display switches of these presets.
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = True
        Opz.Ometti = True
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        ' Presets set both graph choices to Nessuno, overriding the constructor's Cinematismo.
        ' Only DisegnoCompleto keeps the graphs.
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        ' All presets draw the surface as TipoTerreno, the same as the constructor. What varies
        ' between them is RisultatiVersante and ColoreTriangoli, not this field.
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = True
        Opz.ColoreTriangoli = ColoreTriangoli.Normale
        Opz.ElevazioneTriangoli = False
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Differs from DisegnoVersante in exactly three switches: EstremiProfilo and Ometti become
    ''' False and Traiettorie becomes True. Colour stays Normale and ScalaTraiettorieMaxTot stays
    ''' True.
    ''' </summary>
    Friend Shared Function DisegnoTraiettorie() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = True
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = True
        Opz.ColoreTriangoli = ColoreTriangoli.Normale
        Opz.ElevazioneTriangoli = False
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Same as DisegnoTraiettorie except for two switches: ColoreTraiettorie is Velocita and
    ''' ScalaTraiettorieMaxTot is False.
    ''' </summary>
    Friend Shared Function DisegnoTraiettorieVel() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = True
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Velocita
        ' Both coloured-trajectory presets clear this flag, while the plain DisegnoTraiettorie
        ' preset and the constructor leave it True. Any new coloured preset should decide this
        ' flag alongside ColoreTraiettorie.
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.Normale
        Opz.ElevazioneTriangoli = False
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Same as DisegnoTraiettorieVel, with ColoreTraiettorie set to Energia instead of Velocita.
    ''' The two presets differ only in that one assignment.
    ''' </summary>
    Friend Shared Function DisegnoTraiettorieEne() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = True
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Energia
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.Normale
        Opz.ElevazioneTriangoli = False
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Triangle-results preset: trajectories are off and RisultatiVersante is RisultatiTri.
    ''' DisegnoTriangoliEne, DisegnoTriangoliHpr and DisegnoTriangoliNfe differ only in
    ''' ColoreTriangoli (Energia, Altezza, MassiFermi respectively). All three set
    ''' ElevazioneTriangoli to True.
    ''' </summary>
    Friend Shared Function DisegnoTriangoliEne() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        ' This RisultatiTri choice is the only difference from the matching isoline presets below,
        ' which use RisultatiIso.
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiTri
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.Energia
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Identical to DisegnoTriangoliEne except that ColoreTriangoli is Altezza.
    ''' </summary>
    Friend Shared Function DisegnoTriangoliHpr() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiTri
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.Altezza
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Identical to DisegnoTriangoliEne except that ColoreTriangoli is MassiFermi.
    ''' </summary>
    Friend Shared Function DisegnoTriangoliNfe() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiTri
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.MassiFermi
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Isoline counterpart of DisegnoTriangoliEne: every value matches except RisultatiVersante,
    ''' which is RisultatiIso. ColoreTriangoli therefore selects the plotted quantity for both the
    ''' triangle and the isoline result modes.
    ''' </summary>
    Friend Shared Function DisegnoIsolineeEne() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiIso
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        ' For the Ene, Hpr and Nfe isoline presets, the colouring quantity is chosen here through
        ' ColoreTriangoli, not through ColoreTraiettorie. ColoreTraiettorie stays Normale in all
        ' three.
        Opz.ColoreTriangoli = ColoreTriangoli.Energia
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Identical to DisegnoIsolineeEne except that ColoreTriangoli is Altezza.
    ''' </summary>
    Friend Shared Function DisegnoIsolineeHpr() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiIso
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.Altezza
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function
    ''' <summary>
    ''' Identical to DisegnoIsolineeEne except that ColoreTriangoli is MassiFermi.
    ''' </summary>
    Friend Shared Function DisegnoIsolineeNfe() As OpzDisegno3D
        Dim Opz As New OpzDisegno3D
        Opz.AssiGlobali = False
        Opz.QuoteProfilo = False
        Opz.EstremiProfilo = False
        Opz.Ometti = False
        Opz.Isoipse = False
        Opz.IsoipseTesto = False
        Opz.Distacco = True
        Opz.DistaccoTesto = False
        Opz.Barriere = True
        Opz.BarriereTrasparenti = True
        Opz.BarriereTesto = False
        Opz.BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.Rilevati = True
        Opz.RilevatiTrasparenti = True
        Opz.Sezioni = False
        Opz.SezioniTrasparenti = True
        Opz.SezioniTesto = False
        Opz.SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Nessuno
        Opz.VelocitaIniziale = False
        Opz.Traiettorie = False
        Opz.TraiettorieTesto = False
        Opz.Versante = Module1Glob.DisegnoVersante.TipoTerreno
        Opz.RisultatiVersante = DisegnoRisultatiVersante.RisultatiIso
        Opz.VersanteBordi = True
        Opz.VersanteSfumato = False
        Opz.VersanteTrasparente = False
        Opz.ColoreTraiettorie = ColoreTraiettorie.Normale
        Opz.ScalaTraiettorieMaxTot = False
        Opz.ColoreTriangoli = ColoreTriangoli.MassiFermi
        Opz.ElevazioneTriangoli = True
        Opz.PianoSelezione = False
        Opz.SpezzataSelezione = False
        Opz.CilindroSelezione = False
        Return Opz
    End Function

    ''' <summary>
    ''' ScalaTesti through NebbiaCoefficiente are assigned only in ImpostaLuciDefault. No preset
    ''' overrides them, so every instance starts with the same lighting and fog.
    ''' </summary>
    Friend Property ScalaTesti() As Single
    Friend Property CoefLuceAmbientale() As Single
    Friend Property CoefLuceFrontale() As Single
    Friend Property CoefLuceLaterale() As Single
    Friend Property CoefLuceVerticale() As Single
    Friend Property LuciPerVersante() As Boolean
    Friend Property LuciPerBarriere() As Boolean
    Friend Property LuciPerRilevati() As Boolean
    Friend Property LuciPerSezioni() As Boolean
    Friend Property LuciPerSelezioni() As Boolean
    Friend Property NebbiaAttiva() As Boolean
    Friend Property NebbiaCoefficiente() As Single
    ''' <summary>
    ''' Set True by the constructor and never assigned by any preset, so every instance starts with
    ''' it True.
    ''' </summary>
    Friend Property EleDisattivi() As Boolean
    Friend Property AssiGlobali() As Boolean
    Friend Property QuoteProfilo() As Boolean
    Friend Property EstremiProfilo() As Boolean
    Friend Property Ometti() As Boolean
    Friend Property Isoipse() As Boolean
    Friend Property IsoipseTesto() As Boolean
    Friend Property Distacco() As Boolean
    Friend Property DistaccoTesto() As Boolean
    Friend Property Barriere() As Boolean
    Friend Property BarriereTrasparenti() As Boolean
    Friend Property BarriereTesto() As Boolean
    ''' <summary>
    ''' Shares the GeoCadutaMassi3D.DatiMoto enum with SezioniGrafico; only Cinematismo and Nessuno
    ''' are used here.
    ''' </summary>
    Friend Property BarriereGrafico() As GeoCadutaMassi3D.DatiMoto
    Friend Property Rilevati() As Boolean
    Friend Property RilevatiTrasparenti() As Boolean
    Friend Property Sezioni() As Boolean
    Friend Property SezioniTrasparenti() As Boolean
    Friend Property SezioniTesto() As Boolean
    Friend Property SezioniGrafico() As GeoCadutaMassi3D.DatiMoto
    Friend Property VelocitaIniziale() As Boolean
    Friend Property Traiettorie() As Boolean
    Friend Property TraiettorieTesto() As Boolean
    ''' <summary>
    ''' Enum nested in Module1Glob; every instance built here uses TipoTerreno.
    ''' </summary>
    Friend Property Versante() As Module1Glob.DisegnoVersante
    Friend Property RisultatiVersante() As DisegnoRisultatiVersante
    Friend Property VersanteBordi() As Boolean
    Friend Property VersanteSfumato() As Boolean
    Friend Property VersanteTrasparente() As Boolean
    ''' <summary>
    ''' The property shares its name with its enum type, so ColoreTraiettorie.Normale and similar
    ''' expressions inside this class resolve to enum members. The same holds for ColoreTriangoli.
    ''' </summary>
    Friend Property ColoreTraiettorie() As ColoreTraiettorie
    Friend Property ScalaTraiettorieMaxTot() As Boolean
    Friend Property ColoreTriangoli() As ColoreTriangoli
    Friend Property ElevazioneTriangoli() As Boolean
    ''' <summary>
    ''' The three selection switches start False in the constructor and in every preset, so they
    ''' appear only if a caller sets them on the returned instance.
    ''' </summary>
    Friend Property PianoSelezione() As Boolean
    Friend Property SpezzataSelezione() As Boolean
    Friend Property CilindroSelezione() As Boolean

    ''' <summary>
    ''' Lighting defaults are applied first, then the display switches. The two groups assign
    ''' disjoint properties, so their order does not change the result. The presets rely on this
    ''' constructor for lighting and EleDisattivi, since they never set those values.
    ''' </summary>
    Friend Sub New()
        ImpostaLuciDefault()
        EleDisattivi = True
        AssiGlobali = True
        QuoteProfilo = True
        EstremiProfilo = True
        Ometti = True
        Isoipse = True
        IsoipseTesto = True
        Distacco = True
        DistaccoTesto = True
        Barriere = True
        BarriereTrasparenti = True
        ' Barrier and section text stay off even in the full default, unlike the isoipse,
        ' detachment and trajectory text, which start on.
        BarriereTesto = False
        ' The constructor is the only place that selects Cinematismo; every shared preset replaces
        ' it with Nessuno.
        BarriereGrafico = GeoCadutaMassi3D.DatiMoto.Cinematismo
        Rilevati = True
        RilevatiTrasparenti = True
        Sezioni = True
        SezioniTrasparenti = True
        SezioniTesto = False
        SezioniGrafico = GeoCadutaMassi3D.DatiMoto.Cinematismo
        VelocitaIniziale = True
        Traiettorie = True
        TraiettorieTesto = True
        Versante = Module1Glob.DisegnoVersante.TipoTerreno
        RisultatiVersante = DisegnoRisultatiVersante.Nessuno
        VersanteBordi = True
        VersanteSfumato = False
        ' Only the full default makes the surface transparent; all presets set VersanteTrasparente
        ' to False.
        VersanteTrasparente = True
        ColoreTraiettorie = ColoreTraiettorie.Normale
        ScalaTraiettorieMaxTot = True
        ColoreTriangoli = ColoreTriangoli.Normale
        ' Starts True even though RisultatiVersante is Nessuno here. The result presets also keep
        ' it True, while the terrain and trajectory presets turn it off.
        ElevazioneTriangoli = True
        PianoSelezione = False
        SpezzataSelezione = False
        CilindroSelezione = False
    End Sub
    ''' <summary>
    ''' Called only from the constructor, so these values cannot be restored on an existing instance
    ''' without assigning them again.
    ''' </summary>
    Private Sub ImpostaLuciDefault()
        ' Single literals use the F suffix. CoefLuceFrontale receives the integer 1, which widens
        ' to Single, so all four coefficients are Single values.
        ScalaTesti = 0.5F
        CoefLuceAmbientale = 0.181F
        CoefLuceFrontale = 1
        CoefLuceLaterale = 0.39F
        CoefLuceVerticale = 0.96F
        ' Only the surface is lit by default; barriers, survey objects, sections and selections
        ' have lighting turned off.
        LuciPerVersante = True
        LuciPerBarriere = False
        LuciPerRilevati = False
        LuciPerSezioni = False
        LuciPerSelezioni = False
        ' Fog starts enabled, with its coefficient set at 0.5.
        NebbiaAttiva = True
        NebbiaCoefficiente = 0.5F
    End Sub

End Class
