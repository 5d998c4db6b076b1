' Builds the rockfall calculation report as a RelRelazione document. rel_crea reads the input
' model (DBGeoMassi) and the run results (DBRisultati), writes a cover page, then adds input
' chapters (method, terrain types, profile, detachment zones, barriers) and results chapters, each
' one switched on by a rel_par_ flag. The rel_par_ accessors work out every option from a mode
' stored in the ID.GLO parameter set: user values are used only in OPZ_RIM_LIN mode, and fixed
' presets are used otherwise. Some pictures are rendered in advance by rel_img_salva_3d into
' temporary JPEG files whose paths are kept in module fields, and a chapter embeds such a picture
' only if its file exists; the results objects write the other pictures while the report is being
' built. All text is written in English or Italian, chosen from a language code passed down as lc.
Imports MideVan
Module Relazione
#Region "Parametri"
  Friend Function rel_par_i4_() As Integer
    ' Every rel_par_ accessor switches on the same mode value, ParInteger(0) of ParGlo(ID.GLO).
    ' OPZ_RIM_LIN returns the user value stored at the matching index of that set. OPZ_RIMSTD_LIN
    ' and OPZ_RIMSTD_LET return fixed presets. Any other value falls to Case Else. The mode is
    ' read again on every call, so the result always reflects the current parameter set and
    ' nothing is cached.
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN
        ' Used as the image size for every renderer in this module: Cad.ImmagineBitmap,
        ' tr3_salva_immagine_, ba3_salva_immagine_modulo_, sc3_salva_immagine_ and
        ' OpzRelazione.PixelImmagini. In custom mode it comes from ParInteger(4). The letter
        ' preset gives DIM_IMM_320, and the line preset or any unknown mode gives DIM_IMM_480.
        Return g_dp.ParGlo(ID.GLO).ParInteger(4)
      Case sotID.OPZ_RIMSTD_LIN : Return DIM_IMM_480
      Case sotID.OPZ_RIMSTD_LET : Return DIM_IMM_320
      Case Else : Return DIM_IMM_480
    End Select
  End Function
  ''' <summary>
  ''' First size argument of every embedded picture. It goes to RelEImmagine, where rel_dati_profilo
  ''' converts it to Single with centimetre units, and to RelTabCella.Immagine. In custom mode it is
  ''' ParDouble(0); otherwise it is LARG_IMM_LIN or LARG_IMM_LET.
  ''' </summary>
  Friend Function rel_par_d0_() As Double
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParDouble(0)
      Case sotID.OPZ_RIMSTD_LIN : Return LARG_IMM_LIN
      Case sotID.OPZ_RIMSTD_LET : Return LARG_IMM_LET
      Case Else : Return LARG_IMM_LIN
    End Select
  End Function
  ''' <summary>
  ''' Second size argument of every embedded picture, paired with rel_par_d0_ in the same calls. In
  ''' custom mode it is ParDouble(1); otherwise it is ALT_IMM_LIN or ALT_IMM_LET.
  ''' </summary>
  Friend Function rel_par_d1_() As Double
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParDouble(1)
      Case sotID.OPZ_RIMSTD_LIN : Return ALT_IMM_LIN
      Case sotID.OPZ_RIMSTD_LET : Return ALT_IMM_LET
      Case Else : Return ALT_IMM_LIN
    End Select
  End Function
  ''' <summary>
  ''' Read only by the ten 3D capture functions, which pass its negation as the first argument of
  ''' CtrDisegnaCad3D. Both standard presets give False, so True is passed. An unknown mode gives
  ''' True, so False is passed. This is the only accessor whose Case Else differs from the line
  ''' preset.
  ''' </summary>
  Friend Function rel_par_b32_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(32)
      Case sotID.OPZ_RIMSTD_LIN : Return False
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Size handed to Rel.AssegnaStileParagrafoStandard at the end of rel_crea. The letter preset
  ''' uses DIM_PAR_PICCOLO; the line preset and unknown modes use DIM_PAR_MEDIO.
  ''' </summary>
  Friend Function rel_par_i1_() As Integer
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParInteger(1)
      Case sotID.OPZ_RIMSTD_LIN : Return DIM_PAR_MEDIO
      Case sotID.OPZ_RIMSTD_LET : Return DIM_PAR_PICCOLO
      Case Else : Return DIM_PAR_MEDIO
    End Select
  End Function
  ''' <summary>
  ''' Size for the standard table style applied at the end of rel_crea. It is DIM_TAB_MEDIO in every
  ''' mode except custom.
  ''' </summary>
  Friend Function rel_par_i2_() As Integer
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParInteger(2)
      Case sotID.OPZ_RIMSTD_LIN : Return DIM_TAB_MEDIO
      Case sotID.OPZ_RIMSTD_LET : Return DIM_TAB_MEDIO
      Case Else : Return DIM_TAB_MEDIO
    End Select
  End Function
  ''' <summary>
  ''' Size for the standard image style applied at the end of rel_crea. It is DIM_IMM_MEDIO in every
  ''' mode except custom.
  ''' </summary>
  Friend Function rel_par_i3_() As Integer
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParInteger(3)
      Case sotID.OPZ_RIMSTD_LIN : Return DIM_IMM_MEDIO
      Case sotID.OPZ_RIMSTD_LET : Return DIM_IMM_MEDIO
      Case Else : Return DIM_IMM_MEDIO
    End Select
  End Function
  ''' <summary>
  ''' Font name shared by the paragraph, table and image styles. Outside custom mode it is always
  ''' "Times New Roman".
  ''' </summary>
  Friend Function rel_par_s0_() As String
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParString(0)
      Case sotID.OPZ_RIMSTD_LIN : Return "Times New Roman"
      Case sotID.OPZ_RIMSTD_LET : Return "Times New Roman"
      Case Else : Return "Times New Roman"
    End Select
  End Function
  ''' <summary>
  ''' Switches on the paragraph that names the analysis method in rel_dati_metodo. Together with
  ''' rel_par_b1_, it also decides whether rel_crea writes the Introduction heading at all. It is
  ''' True in every mode except custom, where ParBoolean(0) decides.
  ''' </summary>
  Friend Function rel_par_b0_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(0)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return True
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Switches on the list of model hypotheses in rel_dati_metodo. Among the presets it is False
  ''' only for OPZ_RIMSTD_LET, so the letter preset keeps the method sentence but drops the
  ''' hypotheses.
  ''' </summary>
  Friend Function rel_par_b1_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(1)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the terrain types chapter (rel_dati_tipi_terreno).
  ''' </summary>
  Friend Function rel_par_b2_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(2)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the slope profile chapter (rel_dati_profilo). Unlike rel_par_b2_, an unknown mode gives
  ''' False here.
  ''' </summary>
  Friend Function rel_par_b3_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(3)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Gates the detachment zones chapter (rel_dati_zone).
  ''' </summary>
  Friend Function rel_par_b4_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(4)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the barrier input chapter. rel_crea also requires db.ba2_nro &gt; 0, so a True flag with
  ''' no barriers adds nothing.
  ''' </summary>
  Friend Function rel_par_b5_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(5)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the longest path subsection under Results (rel_calc_traiettoria_max).
  ''' </summary>
  Friend Function rel_par_b6_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(6)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the paths subsection (rel_calc_traiettorie), which holds the path pictures and the
  ''' summary table controlled by later flags.
  ''' </summary>
  Friend Function rel_par_b7_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(7)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the barrier impacts subsection. It is True in both standard presets, but it still needs
  ''' db.ba2_nro &gt; 0 in rel_crea.
  ''' </summary>
  Friend Function rel_par_b8_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(8)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return True
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the sampling sections subsection. It is True in both presets and also needs db.sc2_nro
  ''' &gt; 0.
  ''' </summary>
  Friend Function rel_par_b9_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(9)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return True
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Embeds the slope picture (rel_img_ver) at the end of the profile chapter, provided the file
  ''' exists.
  ''' </summary>
  Friend Function rel_par_b10_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(10)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Embeds the overall paths picture (rel_img_tra) in rel_calc_traiettorie.
  ''' </summary>
  Friend Function rel_par_b11_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(11)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Adds the three per-module pictures after each barrier module's statistics in
  ''' rel_calc_barriere.
  ''' </summary>
  Friend Function rel_par_b12_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(12)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Adds the three per-section pictures after each section's statistics in rel_calc_sezioni.
  ''' </summary>
  Friend Function rel_par_b13_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(13)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Adds the picture of the longest path, rendered on the fly by tr3_salva_immagine_.
  ''' </summary>
  Friend Function rel_par_b14_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(14)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Embeds the maximum speed picture (rel_img_tra_v).
  ''' </summary>
  Friend Function rel_par_b15_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(15)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Embeds the maximum energy picture (rel_img_tra_e).
  ''' </summary>
  Friend Function rel_par_b16_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(16)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Outer gate for the energy group: rel_par_b20_, b21 and b22 take effect only when this is True.
  ''' For example, the letter preset returns False here, so no energy map appears whatever the inner
  ''' flags hold.
  ''' </summary>
  Friend Function rel_par_b17_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(17)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Outer gate for the bounce height group formed by rel_par_b23_, b24 and b25.
  ''' </summary>
  Friend Function rel_par_b18_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(18)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Outer gate for the path endpoints group formed by rel_par_b26_, b27 and b28.
  ''' </summary>
  Friend Function rel_par_b19_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(19)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Energy histogram picture (rel_img_tri_e), inside the rel_par_b17_ group.
  ''' </summary>
  Friend Function rel_par_b20_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(20)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Energy 3D isolines picture (rel_img_is3_e), inside the rel_par_b17_ group.
  ''' </summary>
  Friend Function rel_par_b21_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(21)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Energy 2D isolines picture (rel_img_is2_e), inside the rel_par_b17_ group.
  ''' </summary>
  Friend Function rel_par_b22_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(22)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Bounce height histogram picture (rel_img_tri_h), inside the rel_par_b18_ group.
  ''' </summary>
  Friend Function rel_par_b23_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(23)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Bounce height 3D isolines picture (rel_img_is3_h), inside the rel_par_b18_ group.
  ''' </summary>
  Friend Function rel_par_b24_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(24)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Bounce height 2D isolines picture (rel_img_is2_h), inside the rel_par_b18_ group.
  ''' </summary>
  Friend Function rel_par_b25_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(25)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Endpoints histogram picture (rel_img_tri_n), inside the rel_par_b19_ group.
  ''' </summary>
  Friend Function rel_par_b26_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(26)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Endpoints 3D isolines picture (rel_img_is3_n), inside the rel_par_b19_ group.
  ''' </summary>
  Friend Function rel_par_b27_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(27)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Endpoints 2D isolines picture (rel_img_is2_n), inside the rel_par_b19_ group.
  ''' </summary>
  Friend Function rel_par_b28_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(28)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the per-terrain statistics subsection (rel_calc_terreni). It is also one of the flags
  ''' that make rel_crea write the Results heading.
  ''' </summary>
  Friend Function rel_par_b29_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(29)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
  ''' <summary>
  ''' Gates the table listing every computed path at the end of rel_calc_traiettorie.
  ''' </summary>
  Friend Function rel_par_b30_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(30)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return False
    End Select
  End Function
  ''' <summary>
  ''' Gates the embankment impacts subsection. rel_crea also requires db.rp2_nro &gt; 0.
  ''' </summary>
  Friend Function rel_par_b31_() As Boolean
    Select Case g_dp.ParGlo(ID.GLO).ParInteger(0)
      Case sotID.OPZ_RIM_LIN : Return g_dp.ParGlo(ID.GLO).ParBoolean(31)
      Case sotID.OPZ_RIMSTD_LIN : Return True
      Case sotID.OPZ_RIMSTD_LET : Return False
      Case Else : Return True
    End Select
  End Function
#End Region
#Region "Immagini"
  ' genera immagini
  Private rel_img_bk3d_p As G3dPunto
  ''' <summary>
  ''' Together with rel_img_bk3d_p and rel_img_bk3d_s, holds the 3D view state read by XnaVistaLeggi
  ''' before the captures and written back with XnaVistaImposta after them. The values matter only
  ''' between those two calls inside rel_img_salva_3d.
  ''' </summary>
  Private rel_img_bk3d_o As G3dVettore
  Private rel_img_bk3d_s As G3dVettore
  ''' <summary>
  ''' Paths of the temporary JPEG files, one per picture kind. Each is set by its rel_img_salva_
  ''' function, reset to String.Empty when that function fails or when rel_img_svuota_3d runs, and
  ''' checked by the matching rel_img_esiste_ function before a chapter embeds it. Fields never
  ''' assigned are Nothing, and File.Exists returns False for them.
  ''' </summary>
  Private rel_img_ver, rel_img_tra, rel_img_tra_v, rel_img_tra_e As String
  Private rel_img_tri_e, rel_img_tri_h, rel_img_tri_n As String
  Private rel_img_is3_e, rel_img_is3_h, rel_img_is3_n As String
  Private rel_img_is2_e, rel_img_is2_h, rel_img_is2_n As String
  ''' <summary>
  ''' Must run before rel_crea for the pre-rendered pictures to appear, because the chapters only
  ''' look up the stored paths. It renders thirteen pictures, ten from the live 3D control and three
  ''' 2D maps drawn off-screen, and then puts the user's 3D view back.
  ''' </summary>
  Friend Sub rel_img_salva_3d(ByVal prc As Principale)
    ' Sets the same unit indices that the parameterless rel_crea uses. The 2D map legends
    ' therefore match the units of the report text that overload produces. Only these four
    ' dimensions are set; every other dimension keeps the value a new UMisSistema starts with.
    Dim umsis_img As New UMisSistema
    ' salva per altre immagini 2d e 3d
    umsis_img.IndiceUnita(UMis.Dimensione.Lunghezza) = 1
    umsis_img.IndiceUnita(UMis.Dimensione.Velocita) = 1
    umsis_img.IndiceUnita(UMis.Dimensione.Energia) = 2
    umsis_img.IndiceUnita(UMis.Dimensione.PesoDiVolume) = 1
    ' salva stato vista 3d
    prc.c_dirx_3d.XnaVistaLeggi(rel_img_bk3d_p, rel_img_bk3d_o, rel_img_bk3d_s)
    ' genera immagini
    rel_img_salva_ver_(prc)
    rel_img_salva_tra_(prc)
    rel_img_salva_tra_v_(prc)
    rel_img_salva_tra_e_(prc)
    rel_img_salva_tri_e_(prc)
    rel_img_salva_tri_h_(prc)
    rel_img_salva_tri_n_(prc)
    rel_img_salva_is3_e_(prc)
    rel_img_salva_is3_h_(prc)
    rel_img_salva_is3_n_(prc)
    ' The 2D maps do not touch the 3D control. They are drawn into a fresh CadDisegno from g_db
    ' and g_ri, so their position after the 3D captures is not required by any shared state.
    rel_img_salva_is2_e_(g_dp.UnitaMisura, umsis_img)
    rel_img_salva_is2_h_(g_dp.UnitaMisura, umsis_img)
    rel_img_salva_is2_n_(g_dp.UnitaMisura, umsis_img)
    ' ripristina stato vista 3d
    prc.c_dirx_3d.XnaVistaImposta(rel_img_bk3d_p, rel_img_bk3d_o, rel_img_bk3d_s)
    prc.CtrDisegnaCad3D(False)
  End Sub
  ''' <summary>
  ''' Only forgets the paths; the temporary files themselves are not touched. Because File.Exists
  ''' reports False for an empty path, rel_crea embeds none of these pictures until rel_img_salva_3d
  ''' runs again.
  ''' </summary>
  Friend Sub rel_img_svuota_3d()
    rel_img_ver = String.Empty
    rel_img_tra = String.Empty
    rel_img_tra_v = String.Empty
    rel_img_tra_e = String.Empty
    rel_img_tri_e = String.Empty
    rel_img_tri_h = String.Empty
    rel_img_tri_n = String.Empty
    rel_img_is3_e = String.Empty
    rel_img_is3_h = String.Empty
    rel_img_is3_n = String.Empty
    rel_img_is2_e = String.Empty
    rel_img_is2_h = String.Empty
    rel_img_is2_n = String.Empty
  End Sub
#Region "Versante"
  Private Function rel_img_esiste_ver_() As Boolean
    ' Checks only that a file exists at the stored path. It does not check that the file holds a
    ' picture.
    Return IO.File.Exists(rel_img_ver)
  End Function
  ''' <summary>
  ''' Same capture sequence as the nine functions after it. The steps are: pick a drawing preset,
  ''' redraw the 3D control, let pending messages run, reserve a temporary file and write the
  ''' screenshot into it. On any exception it clears the path and returns False, so the profile
  ''' chapter then skips the picture.
  ''' </summary>
  Private Function rel_img_salva_ver_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoVersante()
      ' Set on every preset before drawing. Each capture function does the same, so all ten
      ' captures share this setting whatever the preset holds.
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      ' Application.DoEvents processes the window messages waiting in the queue. This lets any
      ' repaint queued by the redraw take place before the screenshot is taken from the control.
      Application.DoEvents()
      ' GetTempFileName creates an empty file with a unique .tmp name and returns its path. The
      ' JPEG is written over that file, which is why rel_dati_profilo states the JPG format
      ' explicitly instead of relying on the extension.
      rel_img_ver = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_ver)
    Catch ex As Exception
      rel_img_ver = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Traiettorie"
  Private Function rel_img_esiste_tra_() As Boolean
    Return IO.File.Exists(rel_img_tra)
  End Function
  ''' <summary>
  ''' Captures the computed paths with the DisegnoTraiettorie preset. rel_calc_traiettorie embeds it
  ''' when rel_par_b11_ is True.
  ''' </summary>
  Private Function rel_img_salva_tra_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTraiettorie()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tra = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tra)
    Catch ex As Exception
      rel_img_tra = String.Empty : Return False
    End Try
    Return True
  End Function
  Private Function rel_img_esiste_tra_v_() As Boolean
    Return IO.File.Exists(rel_img_tra_v)
  End Function
  ''' <summary>
  ''' Captures the DisegnoTraiettorieVel preset. rel_calc_traiettorie embeds it under rel_par_b15_
  ''' with the maximum speed caption.
  ''' </summary>
  Private Function rel_img_salva_tra_v_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTraiettorieVel()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tra_v = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tra_v)
    Catch ex As Exception
      rel_img_tra_v = String.Empty : Return False
    End Try
    Return True
  End Function
  Private Function rel_img_esiste_tra_e_() As Boolean
    Return IO.File.Exists(rel_img_tra_e)
  End Function
  ''' <summary>
  ''' Captures the DisegnoTraiettorieEne preset, embedded under rel_par_b16_ with the maximum energy
  ''' caption.
  ''' </summary>
  Private Function rel_img_salva_tra_e_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTraiettorieEne()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tra_e = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tra_e)
    Catch ex As Exception
      rel_img_tra_e = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "TriangoliEne"
  Private Function rel_img_esiste_tri_e_() As Boolean
    Return IO.File.Exists(rel_img_tri_e)
  End Function
  ''' <summary>
  ''' Captures the DisegnoTriangoliEne preset, embedded as the energy histogram when both
  ''' rel_par_b17_ and rel_par_b20_ are True.
  ''' </summary>
  Private Function rel_img_salva_tri_e_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTriangoliEne()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tri_e = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tri_e)
    Catch ex As Exception
      rel_img_tri_e = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "TriangoliHpr"
  Private Function rel_img_esiste_tri_h_() As Boolean
    Return IO.File.Exists(rel_img_tri_h)
  End Function
  ''' <summary>
  ''' Captures the DisegnoTriangoliHpr preset, embedded as the bounce height histogram when
  ''' rel_par_b18_ and rel_par_b23_ are both True.
  ''' </summary>
  Private Function rel_img_salva_tri_h_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTriangoliHpr()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tri_h = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tri_h)
    Catch ex As Exception
      rel_img_tri_h = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "TriangoliNfe"
  Private Function rel_img_esiste_tri_n_() As Boolean
    Return IO.File.Exists(rel_img_tri_n)
  End Function
  ''' <summary>
  ''' Captures the DisegnoTriangoliNfe preset, embedded as the endpoints histogram when rel_par_b19_
  ''' and rel_par_b26_ are both True.
  ''' </summary>
  Private Function rel_img_salva_tri_n_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoTriangoliNfe()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_tri_n = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_tri_n)
    Catch ex As Exception
      rel_img_tri_n = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee3Ene"
  Private Function rel_img_esiste_is3_e_() As Boolean
    Return IO.File.Exists(rel_img_is3_e)
  End Function
  ''' <summary>
  ''' Captures the DisegnoIsolineeEne preset, embedded as the energy 3D isolines under rel_par_b17_
  ''' and rel_par_b21_.
  ''' </summary>
  Private Function rel_img_salva_is3_e_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoIsolineeEne()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_is3_e = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_is3_e)
    Catch ex As Exception
      rel_img_is3_e = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee3Hpr"
  Private Function rel_img_esiste_is3_h_() As Boolean
    Return IO.File.Exists(rel_img_is3_h)
  End Function
  ''' <summary>
  ''' Captures the DisegnoIsolineeHpr preset, embedded as the height 3D isolines under rel_par_b18_
  ''' and rel_par_b24_.
  ''' </summary>
  Private Function rel_img_salva_is3_h_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoIsolineeHpr()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_is3_h = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_is3_h)
    Catch ex As Exception
      rel_img_is3_h = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee3Nfe"
  Private Function rel_img_esiste_is3_n_() As Boolean
    Return IO.File.Exists(rel_img_is3_n)
  End Function
  ''' <summary>
  ''' Captures the DisegnoIsolineeNfe preset, embedded as the endpoints 3D isolines under
  ''' rel_par_b19_ and rel_par_b27_.
  ''' </summary>
  Private Function rel_img_salva_is3_n_(ByVal prc As Principale) As Boolean
    Try
      Dim odd3 As OpzDisegno3D = OpzDisegno3D.DisegnoIsolineeNfe()
      odd3.EleDisattivi = False
      prc.CtrDisegnaCad3D(Not rel_par_b32_(), odd3)
      Application.DoEvents()
      rel_img_is3_n = IO.Path.GetTempFileName()
      prc.c_dirx_3d.XnaSalvaScreenshotJpg(rel_img_is3_n)
    Catch ex As Exception
      rel_img_is3_n = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee2Ene"
  Private Function rel_img_esiste_is2_e_() As Boolean
    Return IO.File.Exists(rel_img_is2_e)
  End Function
  ''' <summary>
  ''' Draws a 2D plan map off-screen: first the slope with terrain colours and detachment points,
  ''' then energy isolines on top, rendered to a JPEG bitmap. rel_img_salva_is2_h_ and
  ''' rel_img_salva_is2_n_ are identical except for the isoline class, so a change here usually
  ''' belongs in all three.
  ''' </summary>
  Private Function rel_img_salva_is2_e_(ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema) As Boolean
    ' Without triangle results there is nothing to contour. The function returns False before any
    ' assignment, so rel_img_is2_e keeps whatever path it held before; only rel_img_svuota_3d or a
    ' successful run changes it.
    If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then Return False
    Dim minx, maxx, miny, maxy As Double
    ' The map frame is the x/y extent of the mesh vertices. For example, vertices spanning x 100
    ' to 400 and y 50 to 250 give a G2dRett whose corners are (100, 50) and (400, 250).
    g_db.ve3_x_minmax(minx, maxx) : g_db.ve3_y_minmax(miny, maxy)
    Dim rett As New G2dRett(minx, miny, maxx, maxy)
    Dim opzp As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo
    opzp.UMConvenzioni = umcon : opzp.UMSistema = umsis
    ' These drawing options are read straight from the general set, ParGlo(0). The report mode does not change them, unlike
    ' the rel_par_ values.
    opzp.UsaColoriTerreno = g_dp.ParGlo(Pgl.R0).ParBoolean(11)
    opzp.ColoreNeutro = g_dp.ParGlo(Pgl.R0).ParColor(29)
    opzp.ColoreIsoipse = g_dp.ParGlo(Pgl.R0).ParColor(30)
    opzp.DisegnaDisgaggio = g_dp.ParGlo(Pgl.R0).ParBoolean(12)
    opzp.ColoreDisgaggio = g_dp.ParGlo(Pgl.R0).ParColor(33)
    ' TipoGrafico selects which result is contoured. Class E here matches the energy caption used
    ' by rel_calc_traiettorie.
    Dim opzi As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee
    opzi.TipoGrafico = GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.E
    opzi.UMConvenzioni = umcon : opzi.UMSistema = umsis
    opzi.ColoreMin = g_dp.ParGlo(Pgl.R0).ParColor(25)
    opzi.ColoreMax = g_dp.ParGlo(Pgl.R0).ParColor(26)
    ' A white background matches the Color.White background the other renderers in this module
    ' receive.
    Dim cad_dis As New CadDisegno : cad_dis.ColoreSfondo = Color.White
    Try
      ' Profile, terrain and detachment point data are rebuilt from g_db on each call, inside the
      ' Try, so a failure in any of these helpers is caught and reported as False like a drawing
      ' failure.
      Dim dt As New GeoCadutaMassi3D.DatiProfilo : ImpostaProfilo(g_db, dt)
      Dim dts As New List(Of GeoCadutaMassi3D.DatiTerreno) : ImpostaTerreni(g_db, dts)
      Dim dtd As New List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio) : ImpostaPuntiDisgaggio(g_db, dtd, Fis.gn * 100)
      ' Drawing order matters: the slope map goes into cad_dis first, and the isolines are drawn
      ' over it on the same drawing and frame.
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaVersante(dt, dts, dtd, g_ri.cm2_da, cad_dis, rett, opzp)
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(g_ri.cm2_da, cad_dis, rett, opzi)
      rel_img_is2_e = IO.Path.GetTempFileName()
      ' The Using block disposes the bitmap once it is saved. The image size comes from
      ' rel_par_i4_, so a custom mode changes the pixel count of the 2D maps as well.
      Using img As Image = Cad.ImmagineBitmap(cad_dis, rel_par_i4_())
        Dim formato As Imaging.ImageFormat = Imaging.ImageFormat.Jpeg
        img.Save(rel_img_is2_e, formato)
      End Using
    Catch ex As Exception
      rel_img_is2_e = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee2Hpr"
  Private Function rel_img_esiste_is2_h_() As Boolean
    Return IO.File.Exists(rel_img_is2_h)
  End Function
  ''' <summary>
  ''' Same pipeline as rel_img_salva_is2_e_, contouring class H for the bounce height maps.
  ''' </summary>
  Private Function rel_img_salva_is2_h_(ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema) As Boolean
    If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then Return False
    Dim minx, maxx, miny, maxy As Double
    g_db.ve3_x_minmax(minx, maxx) : g_db.ve3_y_minmax(miny, maxy)
    Dim rett As New G2dRett(minx, miny, maxx, maxy)
    Dim opzp As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo
    opzp.UMConvenzioni = umcon : opzp.UMSistema = umsis
    opzp.UsaColoriTerreno = g_dp.ParGlo(Pgl.R0).ParBoolean(11)
    opzp.ColoreNeutro = g_dp.ParGlo(Pgl.R0).ParColor(29)
    opzp.ColoreIsoipse = g_dp.ParGlo(Pgl.R0).ParColor(30)
    opzp.DisegnaDisgaggio = g_dp.ParGlo(Pgl.R0).ParBoolean(12)
    opzp.ColoreDisgaggio = g_dp.ParGlo(Pgl.R0).ParColor(33)
    Dim opzi As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee
    ' Class H matches the bounce height captions embedded under rel_par_b25_.
    opzi.TipoGrafico = GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.H
    opzi.UMConvenzioni = umcon : opzi.UMSistema = umsis
    opzi.ColoreMin = g_dp.ParGlo(Pgl.R0).ParColor(25)
    opzi.ColoreMax = g_dp.ParGlo(Pgl.R0).ParColor(26)
    Dim cad_dis As New CadDisegno : cad_dis.ColoreSfondo = Color.White
    Try
      Dim dt As New GeoCadutaMassi3D.DatiProfilo : ImpostaProfilo(g_db, dt)
      Dim dts As New List(Of GeoCadutaMassi3D.DatiTerreno) : ImpostaTerreni(g_db, dts)
      Dim dtd As New List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio) : ImpostaPuntiDisgaggio(g_db, dtd, Fis.gn * 100)
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaVersante(dt, dts, dtd, g_ri.cm2_da, cad_dis, rett, opzp)
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(g_ri.cm2_da, cad_dis, rett, opzi)
      rel_img_is2_h = IO.Path.GetTempFileName()
      Using img As Image = Cad.ImmagineBitmap(cad_dis, rel_par_i4_())
        Dim formato As Imaging.ImageFormat = Imaging.ImageFormat.Jpeg
        img.Save(rel_img_is2_h, formato)
      End Using
    Catch ex As Exception
      rel_img_is2_h = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#Region "Isolinee2Nfe"
  Private Function rel_img_esiste_is2_n_() As Boolean
    Return IO.File.Exists(rel_img_is2_n)
  End Function
  ''' <summary>
  ''' Same pipeline as rel_img_salva_is2_e_, contouring class N for the path endpoint maps.
  ''' </summary>
  Private Function rel_img_salva_is2_n_(ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema) As Boolean
    If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then Return False
    Dim minx, maxx, miny, maxy As Double
    g_db.ve3_x_minmax(minx, maxx) : g_db.ve3_y_minmax(miny, maxy)
    Dim rett As New G2dRett(minx, miny, maxx, maxy)
    Dim opzp As New GeoCadutaMassi3DDisegnoCad.OpzioniProfilo
    opzp.UMConvenzioni = umcon : opzp.UMSistema = umsis
    opzp.UsaColoriTerreno = g_dp.ParGlo(Pgl.R0).ParBoolean(11)
    opzp.ColoreNeutro = g_dp.ParGlo(Pgl.R0).ParColor(29)
    opzp.ColoreIsoipse = g_dp.ParGlo(Pgl.R0).ParColor(30)
    opzp.DisegnaDisgaggio = g_dp.ParGlo(Pgl.R0).ParBoolean(12)
    opzp.ColoreDisgaggio = g_dp.ParGlo(Pgl.R0).ParColor(33)
    Dim opzi As New GeoCadutaMassi3DDisegnoCad.OpzioniIsolinee
    ' Class N matches the endpoint captions embedded under rel_par_b28_.
    opzi.TipoGrafico = GeoCadutaMassi3DDisegnoCad.ClasseIsolinea.N
    opzi.UMConvenzioni = umcon : opzi.UMSistema = umsis
    opzi.ColoreMin = g_dp.ParGlo(Pgl.R0).ParColor(25)
    opzi.ColoreMax = g_dp.ParGlo(Pgl.R0).ParColor(26)
    Dim cad_dis As New CadDisegno : cad_dis.ColoreSfondo = Color.White
    Try
      Dim dt As New GeoCadutaMassi3D.DatiProfilo : ImpostaProfilo(g_db, dt)
      Dim dts As New List(Of GeoCadutaMassi3D.DatiTerreno) : ImpostaTerreni(g_db, dts)
      Dim dtd As New List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio) : ImpostaPuntiDisgaggio(g_db, dtd, Fis.gn * 100)
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaVersante(dt, dts, dtd, g_ri.cm2_da, cad_dis, rett, opzp)
      GeoCadutaMassi3DDisegnoCad.DisegnaMappaIsolinee(g_ri.cm2_da, cad_dis, rett, opzi)
      rel_img_is2_n = IO.Path.GetTempFileName()
      Using img As Image = Cad.ImmagineBitmap(cad_dis, rel_par_i4_())
        Dim formato As Imaging.ImageFormat = Imaging.ImageFormat.Jpeg
        img.Save(rel_img_is2_n, formato)
      End Using
    Catch ex As Exception
      rel_img_is2_n = String.Empty : Return False
    End Try
    Return True
  End Function
#End Region
#End Region
#Region "Crea"
  ''' <summary>
  ''' Convenience overload working on the global model g_db, results g_ri and unit conventions
  ''' g_dp.UnitaMisura. It uses the same unit indices as rel_img_salva_3d, so the text and the 2D
  ''' maps agree.
  ''' </summary>
  Friend Function rel_crea() As RelRelazione
    Dim umsis As New UMisSistema
    umsis.IndiceUnita(UMis.Dimensione.Lunghezza) = 1
    umsis.IndiceUnita(UMis.Dimensione.Velocita) = 1
    umsis.IndiceUnita(UMis.Dimensione.Energia) = 2
    umsis.IndiceUnita(UMis.Dimensione.PesoDiVolume) = 1
    Return rel_crea(g_db, g_ri, g_dp.UnitaMisura, umsis)
  End Function
  ''' <summary>
  ''' Appends the report elements in document order. No explicit add call appears: every element
  ''' receives relaz in its constructor, so the order of the New calls below sets the order of
  ''' chapters, headings and paragraphs. Styles are assigned last, over everything already created.
  ''' </summary>
  Friend Function rel_crea(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema) As RelRelazione
    Dim relaz As New RelRelazione
    ' The language starts as the application's code and is overridden unless ParIndiceStringa(0)
    ' equals LING_APPL: LING_US forces "en" and any other index forces "it". Every later check
    ' compares lc with "en" ignoring case, so "EN" gives English, while "en-US" or any other code
    ' gives Italian.
    Dim lc As String = g_dp.CodiceLingua
    If g_dp.ParGlo(ID.GLO).ParIndiceStringa(0) <> sotID.LING_APPL Then
      If g_dp.ParGlo(ID.GLO).ParIndiceStringa(0) = sotID.LING_US Then
        lc = "en"
      Else
        lc = "it"
      End If
    End If
#Region "copertina"
    ' The cover is written unconditionally, whatever the flags hold.
    rel_copertina(db, umcon, umsis, relaz, lc)
#End Region
#Region "metodo"
    Dim prg As RelEParagrafo
    Dim ttl As RelETitolo
    ' The Introduction heading is written when either method paragraph will be. rel_dati_metodo
    ' tests the two flags again, so each paragraph appears only if its own flag is True.
    If rel_par_b0_() OrElse rel_par_b1_() Then
      ' An empty paragraph is inserted before each heading as spacing. The same pattern opens
      ' every chapter below.
      prg = New RelEParagrafo(relaz) : prg.Inserisci("")
      If String.Compare(lc, "en", True) = 0 Then
        ttl = New RelETitolo("Introduction.", 1, relaz)
      Else
        ttl = New RelETitolo("Introduzione.", 1, relaz)
      End If
      rel_dati_metodo(db, umcon, umsis, relaz, lc)
    End If
#End Region
#Region "tipiterreno"
    If rel_par_b2_() Then
      prg = New RelEParagrafo(relaz) : prg.Inserisci("")
      If String.Compare(lc, "en", True) = 0 Then
        ttl = New RelETitolo("Terrain types.", 1, relaz)
      Else
        ttl = New RelETitolo("Tipi terreno.", 1, relaz)
      End If
      rel_dati_tipi_terreno(db, umcon, umsis, relaz, lc)
    End If
#End Region
#Region "profilo"
    If rel_par_b3_() Then
      prg = New RelEParagrafo(relaz) : prg.Inserisci("")
      If String.Compare(lc, "en", True) = 0 Then
        ttl = New RelETitolo("Slope's profile.", 1, relaz)
      Else
        ttl = New RelETitolo("Profilo del versante.", 1, relaz)
      End If
      rel_dati_profilo(db, umcon, umsis, relaz, lc)
    End If
#End Region
#Region "zone"
    If rel_par_b4_() Then
      prg = New RelEParagrafo(relaz) : prg.Inserisci("")
      If String.Compare(lc, "en", True) = 0 Then
        ttl = New RelETitolo("Detachment niches.", 1, relaz)
      Else
        ttl = New RelETitolo("Zone di distacco.", 1, relaz)
      End If
      rel_dati_zone(db, umcon, umsis, relaz, lc)
    End If
#End Region
#Region "barriere"
    ' Both conditions are needed: the flag and at least one barrier in the model.
    ' rel_dati_barriere also returns early when no barrier is active.
    If rel_par_b5_() AndAlso db.ba2_nro > 0 Then
      prg = New RelEParagrafo(relaz) : prg.Inserisci("")
      If String.Compare(lc, "en", True) = 0 Then
        ttl = New RelETitolo("Barriers.", 1, relaz)
      Else
        ttl = New RelETitolo("Barriere.", 1, relaz)
      End If
      rel_dati_barriere(db, umcon, umsis, relaz, lc)
    End If
#End Region
    ' Every results chapter needs the calculation data cm2_da. Without it the report holds only
    ' the input chapters, and the styles are still applied.
    If ri.cm2_da IsNot Nothing Then
#Region "risultati"
      ' The heading is decided by the flags alone, while some subsections also need model counts.
      ' For example, in the letter preset rel_par_b8_ and b9 are True and b6, b7, b29 and b31 are
      ' False. A model with no barriers and no sections therefore gets a Results heading with
      ' nothing under it.
      If rel_par_b6_() OrElse rel_par_b7_() OrElse rel_par_b8_() OrElse rel_par_b9_() OrElse rel_par_b29_() OrElse rel_par_b31_() Then
        If String.Compare(lc, "en", True) = 0 Then
          ttl = New RelETitolo("Results.", 1, relaz)
        Else
          ttl = New RelETitolo("Risultati.", 1, relaz)
        End If
#Region "traiettoriamax"
        If rel_par_b6_() Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ' Results subsections use heading level 2, against level 1 for the Results heading
            ' itself.
            ttl = New RelETitolo("Longest path's details.", 2, relaz)
          Else
            ttl = New RelETitolo("Percorso della traiettoria più lunga.", 2, relaz)
          End If
          rel_calc_traiettoria_max(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
#Region "traiettorie"
        If rel_par_b7_() Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ttl = New RelETitolo("Blocks' paths.", 2, relaz)
          Else
            ttl = New RelETitolo("Dati traiettorie.", 2, relaz)
          End If
          rel_calc_traiettorie(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
#Region "barriere"
        ' Needs barriers in the model as well as the flag. rel_calc_barriere additionally requires
        ' DatiBarriere and at least one active barrier.
        If rel_par_b8_() AndAlso db.ba2_nro > 0 Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ttl = New RelETitolo("Impacts with barriers.", 2, relaz)
          Else
            ttl = New RelETitolo("Impatti sulle barriere.", 2, relaz)
          End If
          rel_calc_barriere(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
#Region "sezioni"
        ' Needs at least one sampling section. rel_calc_sezioni repeats this test together with a
        ' check on DatiSezioni.
        If rel_par_b9_() AndAlso db.sc2_nro > 0 Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ttl = New RelETitolo("Statistics gathered by sampling sections.", 2, relaz)
          Else
            ttl = New RelETitolo("Statistiche raccolte nelle sezioni di campionamento.", 2, relaz)
          End If
          rel_calc_sezioni(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
#Region "terreni"
        If rel_par_b29_() Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ttl = New RelETitolo("Statistics gathered by the terrain types in the entire analysis area.", 2, relaz)
          Else
            ttl = New RelETitolo("Statistiche raccolte per i tipi di terreno sul versante.", 2, relaz)
          End If
          rel_calc_terreni(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
#Region "impatti"
        ' rp2_nro must be positive. rel_calc_impatti then keeps only the embankment terrains that
        ' recorded events, and writes nothing if none remain.
        If rel_par_b31_() AndAlso db.rp2_nro > 0 Then
          prg = New RelEParagrafo(relaz) : prg.Inserisci("")
          If String.Compare(lc, "en", True) = 0 Then
            ttl = New RelETitolo("Analysis of the impacts on embankments.", 2, relaz)
          Else
            ttl = New RelETitolo("Analisi degli impatti sui rilevati.", 2, relaz)
          End If
          rel_calc_impatti(db, ri, umcon, umsis, relaz, lc)
        End If
#End Region
      End If
#End Region
    End If
    ' imposta stili
    Rel.AssegnaStileParagrafoStandard(relaz, rel_par_i1_(), rel_par_s0_(), RelStilePar.RelAllTesto.NESSUNO, STILE_PARAGRAFO)
    Rel.AssegnaStileTabellaStandard(relaz, rel_par_i2_(), rel_par_s0_(), RelStileTab.RelAllTabella.CENTRO_CENTRO, STILE_TABELLA)
    Rel.AssegnaStileImmagineStandard(relaz, rel_par_i3_(), rel_par_s0_(), RelStileImg.RelAllImmagine.CENTRO, STILE_IMMAGINE)
    Return relaz
  End Function
#End Region
#Region "Copertina"
  ''' <summary>
  ''' Fills the standard cover with a title, four subtitle slots, one author line and four
  ''' information lines, all in the chosen language.
  ''' </summary>
  Friend Sub rel_copertina(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rl As RelRelazione, ByVal lc As String)
    Dim titoli(0) As String
    ' An empty description falls back to a fixed title in the report's language. Otherwise the
    ' user's description is used as is.
    If String.IsNullOrEmpty(db.gr2_desc) Then
      If String.Compare(lc, "en", True) = 0 Then
        titoli(0) = "Rock Fall Analysis"
      Else
        titoli(0) = "Caduta Massi"
      End If
    Else
      titoli(0) = db.gr2_desc
    End If
    Dim sottotitoli() As String = Nothing
    If String.Compare(lc, "en", True) = 0 Then
      ' One subtitle followed by three empty strings, so the standard cover receives four subtitle
      ' entries.
      sottotitoli = {"Technical Report", "", "", ""}
    Else
      sottotitoli = {"Relazione di Calcolo", "", "", ""}
    End If
    ' Time and date of report creation, formatted by the current culture.
    Dim info_autore() As String = {Date.Now.ToLongTimeString & " " & Date.Now.ToLongDateString}
    Dim info_testo(3) As String
    If String.Compare(lc, "en", True) = 0 Then
      ' ChrW(9) is a tab. The first label gets two tabs, presumably so its value lines up with the
      ' longer labels below; the other labels get one.
      info_testo(0) = String.Format("Name of this analysis:{0}{0}{1}", ChrW(9), g_dp.NomeFile)
      info_testo(1) = String.Format("Description of this analysis:{0}{1}", ChrW(9), db.gr2_desc)
      info_testo(2) = String.Format("Method of analysis:{0}{1}", ChrW(9), "Lumped mass rockfall simulation")
    Else
      info_testo(0) = String.Format("Nome analisi:{0}{0}{1}", ChrW(9), g_dp.NomeFile)
      info_testo(1) = String.Format("Descrizione analisi:{0}{1}", ChrW(9), db.gr2_desc)
      info_testo(2) = String.Format("Metodo di verifica:{0}{1}", ChrW(9), "Calcolo numerico lumped mass")
    End If
    ' The unit line lists, in order, length, angle, mass, speed and energy. The angle symbol comes
    ' from the conventions umcon; the other four come from the unit system umsis.
    Dim opzt As UMis.OpzTestoSimbolo = UMis.OpzTestoSimbolo.Predefinito
    Dim testo_simbolo_l As String = umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opzt)
    Dim testo_simbolo_ag As String = umcon.TestoSimbolo(UMisConvenzioni.Tipologia.ANGOLO_GRANDEZZE, opzt)
    Dim testo_simbolo_m As String = umsis.TestoSimbolo(UMisGrandezza.Massa, opzt)
    Dim testo_simbolo_v As String = umsis.TestoSimbolo(UMisGrandezza.Velocita, opzt)
    Dim testo_simbolo_e As String = umsis.TestoSimbolo(UMisGrandezza.Energia, opzt)
    If String.Compare(lc, "en", True) = 0 Then
      info_testo(3) = String.Format("Units of measure, if not explicitly stated:{0}{1},{2},{3},{4},{5}", ChrW(9), testo_simbolo_l, testo_simbolo_ag, testo_simbolo_m, testo_simbolo_v, testo_simbolo_e)
    Else
      info_testo(3) = String.Format("Unità di misura, ove non indicate espressamente:{0}{1},{2},{3},{4},{5}", ChrW(9), testo_simbolo_l, testo_simbolo_ag, testo_simbolo_m, testo_simbolo_v, testo_simbolo_e)
    End If
    Rel.CreaCopertinaStandard(rl, titoli, sottotitoli, Nothing, info_autore, info_testo)
  End Sub
#End Region
#Region "Metodo"
  ''' <summary>
  ''' Writes the method description: a paragraph naming the method (rel_par_b0_), then the
  ''' hypotheses, restitution scaling, mesh, stop criterion and statistical model (rel_par_b1_).
  ''' Every sentence depends on options stored in db.
  ''' </summary>
  Private Sub rel_dati_metodo(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    ' A copy of the default text options with rounding switched off, used only for the stop
    ' thresholds so they appear exactly as entered.
    Dim ofr0 As New UMis.OpzTesto : ofr0.OpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.NESSUNO
    Dim prg As RelEParagrafo
    If rel_par_b0_() Then
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The ")
        prg.Inserisci("""Ibrid Lumped Mass""", New RelStileTes(True, True))
        prg.Inserisci(" method was used to perform the rockfall analysis. ")
      Else
        prg.Inserisci("Per eseguire l'analisi di caduta massi è stato utilizzato il metodo ")
        prg.Inserisci("""Lumped Mass Ibrido""", New RelStileTes(True, True))
      End If
      prg.Inserisci(".")
    End If
    If rel_par_b1_() Then
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Below are the hypotheses used by the model.")
        prg.ACapo()
        prg.Inserisci("The blocks are treated as a lumped mass, neglecting three-dimensional aspects as the blocks' shape and orientation at the instant of impact on the slope's surface.")
        prg.ACapo()
        prg.Inserisci("The impact with the slope is modeled with the coefficients of restitution, which are overall values taking into account all the impact characteristics. ")
        prg.Inserisci("The coefficient of restitution is separated into two components, normal and tangential.")
        prg.ACapo()
        prg.Inserisci("The roto-translation movement is modeled with reference to the friction angle of the slope materials.")
        prg.ACapo()
      Else
        prg.Inserisci("Di seguito sono elencate le ipotesi utilizzate dal modello.")
        prg.ACapo()
        prg.Inserisci("Il masso è schematizzato come un punto materiale, ignorando aspetti collegati alla forma e orientamento dei blocchi all'istante dell'impatto con al superficie del pendio.")
        prg.ACapo()
        prg.Inserisci("Il fenomeno d'impatto è schematizzato con riferimento ai coefficienti di restituzione dell'energia, che rappresentano completamente le caratteristiche dell'impatto. ")
        prg.Inserisci("Tali coefficienti sono considerati distintamente nella componente normale e tangenziale.")
        prg.ACapo()
        prg.Inserisci("Il fenomeno di rotoscivolamento è schematizzato con riferimento al coefficiente di attrito dei terreni sul pendio.")
        prg.ACapo()
      End If
      ' The combined case must be tested first. If the chain began with oc2_scrn_v alone, a model
      ' scaling by both mass and speed would get the speed-only sentence. With neither option set,
      ' no scaling sentence is written.
      If db.oc2_scrn_v AndAlso db.oc2_scrn_m Then
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the mass and speed of the block. ")
          prg.Inserisci("The tangential coefficient of restitution is unaffected.")
        Else
          prg.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della massa e della velocità del blocco. ")
          prg.Inserisci("Il coefficente tangenziale ne è indipendente.")
        End If
        prg.ACapo()
      ElseIf db.oc2_scrn_v Then
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the speed of the block. ")
          prg.Inserisci("The tangential coefficient of restitution is unaffected.")
        Else
          prg.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della velocità del blocco. ")
          prg.Inserisci("Il coefficente tangenziale ne è indipendente.")
        End If
        prg.ACapo()
      ElseIf db.oc2_scrn_m Then
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("The normal coefficient of restitution, for each impact, is scaled depending on the mass of the block. ")
          prg.Inserisci("The tangential coefficient of restitution is unaffected.")
        Else
          prg.Inserisci("Il coefficente normale, per ciascun rimbalzo, è scalato in funzione della massa del blocco. ")
          prg.Inserisci("Il coefficente tangenziale ne è indipendente.")
        End If
        prg.ACapo()
      End If
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The geometry of the slope is represented by a triangle mesh. ")
        prg.Inserisci("The impact and roto-sliding analysis on each triangle is performed with reference to the plane containing it; ")
        prg.Inserisci("however, it is possible to define a slope roughness value (average height of the local surface's irregularities), which affects the impact angle, according to the size of the block.")
      Else
        prg.Inserisci("La geometria del versante è rappresentata da una maglia di triangoli. ")
        prg.Inserisci("L'analisi del rimbalzo e del roto-scivolamento su ciascun triangolo è eseguita con riferimento al piano che lo contiene; ")
        prg.Inserisci("è però possibile definire un valore di rugosità del terreno (altezza media delle asperità), che influisce sull'angolo di rimbalzo, secondo le dimensioni del blocco.")
      End If
      prg.ACapo()
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The analysis of the various phases of the motion (impact - flight - slide) continues until the block is stopped, ")
        prg.Inserisci("when ")
      Else
        prg.Inserisci("L'analisi delle varie fasi del moto (rimbalzo - volo - rotoscivolamento) prosegue fino all'arresto del blocco, ")
        prg.Inserisci("che avviene ")
      End If
      ' The stop criterion ends the last sentence of the hypotheses paragraph, after the "when"
      ' fragment above.
      Select Case db.oc2_risstop
        Case TipoArrestoMasso.EnergiaMin
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("the translational energy is less than ")
            prg.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, ofr0)
            prg.Inserisci(".")
          Else
            prg.Inserisci("quando l'energia traslazionale è pari o inferiore a ")
            prg.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, ofr0)
            prg.Inserisci(".")
          End If
        Case TipoArrestoMasso.VelocitaMin
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("the translational speed is less than ")
            prg.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, ofr0)
            prg.Inserisci(".")
          Else
            prg.Inserisci("quando la velocità traslazionale è pari o inferiore a ")
            prg.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, ofr0)
            prg.Inserisci(".")
          End If
        ' Any stop type other than the two single-threshold ones prints both thresholds, energy
        ' first and then speed.
        Case Else
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("the translational energy is less than ")
            prg.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, ofr0)
            prg.Inserisci(" or the translational speed is less than ")
            prg.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, ofr0)
            prg.Inserisci(".")
          Else
            prg.Inserisci("quando l'energia traslazionale è inferiore a ")
            prg.Inserisci(db.oc2_risstop_en, UMisGrandezza.Energia, umsis, ofr0)
            prg.Inserisci(" o la velocità traslazionale è inferiore a ")
            prg.Inserisci(db.oc2_risstop_vel, UMisGrandezza.Velocita, umsis, ofr0)
            prg.Inserisci(".")
          End If
      End Select
      ' The statistical model starts a new paragraph and is written only when a statistical mode
      ' is active.
      If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("Given the need to model a complex phenomenon, considering the randomness ")
          prg.Inserisci("of parameters that govern the analysis (topography, block-slope interaction, initial conditions ...), ")
          prg.Inserisci("a statistical model is used. ")
          prg.Inserisci("Some parameters, including block size, initial speed, coefficient of return, friction angle roughness and others, ")
          prg.Inserisci("can be associated with a normal distribution, defined by the average value ")
          prg.Inserisci("m", RelStileTes.RelCarTipo.LETTERA_GRECA)
          prg.Inserisci(" and standard deviation ")
          prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
          prg.Inserisci("; in the case of a zero standard deviation, the parameter will have a deterministic nature.")
          ' Only PerMasso and PerEvento add a sentence on how random values are drawn. Any other
          ' mode other than Nessuno ends after the deterministic-case sentence.
          If db.oc2_scarto = TipoAnalisiStatistica.PerMasso Then
            prg.Inserisci(" Each block is associated with a mean deviation value that is used for all the evaluations needed along its path.")
          ElseIf db.oc2_scarto = TipoAnalisiStatistica.PerEvento Then
            prg.Inserisci(" For each event along the path of a block, a new random value is evaluated.")
          End If
        Else
          prg.Inserisci("Nella necessità di schematizzare un fenomeno complesso, considerando l'aleatorietà ")
          prg.Inserisci("dei parametri che governano l'analisi (topografia, interazione blocco-terreno, condizioni iniziali ...), ")
          prg.Inserisci("si utilizza un modello statistico. ")
          prg.Inserisci("Ad alcuni parametri, tra cui le dimensioni del blocco, la velocità iniziale, i coefficienti di restituzione, l'angolo d'attrito, la scabrezza ed altri, ")
          prg.Inserisci("si può associare una distribuzione normale, definita dal valor medio ")
          prg.Inserisci("m", RelStileTes.RelCarTipo.LETTERA_GRECA)
          prg.Inserisci(" e dallo scarto quadratico medio (o deviazione standard) ")
          prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
          prg.Inserisci("; nel caso in cui si assegni uno scarto nullo, il parametro avrà natura deterministica.")
          If db.oc2_scarto = TipoAnalisiStatistica.PerMasso Then
            prg.Inserisci(" A ciascun blocco, viene associato un valore di scarto dalla media, utilizzato per tutte le valutazioni necessarie per calcolarne il percorso.")
          ElseIf db.oc2_scarto = TipoAnalisiStatistica.PerEvento Then
            prg.Inserisci(" Ad ogni evento lungo il percorso di un blocco, viene valutato un nuovo valore casuale.")
          End If
        End If
      End If
    End If

  End Sub
#End Region
#Region "Tipiterreno"
  ''' <summary>
  ''' Writes an explanatory paragraph and a table of the terrain types actually used by the mesh.
  ''' The standard deviation columns appear only when a statistical mode is active.
  ''' </summary>
  Private Sub rel_dati_tipi_terreno(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    Dim prg As New RelEParagrafo(rel)
    If String.Compare(lc, "en", True) = 0 Then
      prg.Inserisci("Slope terrain characterized by the normal and tangential coefficient of restitution and friction angle. ")
      If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
        prg.Inserisci("The paramaters are defined by the pair of mean value and standard deviation; ")
        prg.Inserisci("the standard deviation ")
        prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
        prg.Inserisci(" may be null. ")
      End If
      prg.Inserisci("The roughness of the soil is defined by the homonymous parameter, linear measure (height) of the maximum ""hump"". ")
      If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
        prg.Inserisci("The distribution of this parameter is uniform between zero and the maximum defined value. ")
      End If
    Else
      prg.Inserisci("I terreni sono caratterizzati dai coefficienti di restituzione e dall'angolo di attrito. ")
      If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
        prg.Inserisci("Il loro valore è definito dalla coppia di parametri valor medio e scarto quadratico medio (o deviazione standard); ")
        prg.Inserisci("lo scarto ")
        prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
        prg.Inserisci(" può essere nullo. ")
      End If
      prg.Inserisci("La rugosità del terreno è definita dal parametro di scabrezza, misura lineare (altezza) della massima asperità. ")
      If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
        prg.Inserisci("La distribuzione di questo parametro è uniforme tra zero ed il valore massimo definito. ")
      End If
    End If
    ' An empty paragraph separates the text from the table.
    prg = New RelEParagrafo(rel)
    prg.Inserisci("")
    Dim tb As New RelETabella(rel)
    Dim rg As New RelTabRiga(tb)
    Dim cl As RelTabCella
    ' Header cells have a light grey background. Data cells are created without a style of their
    ' own.
    cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray
    If String.Compare(lc, "en", True) = 0 Then
      cl.Inserisci("material's description")
    Else
      cl.Inserisci("descr. terreno")
    End If
    cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Rn")
    ' Each standard deviation header cell uses the same condition as the matching data cell in the
    ' loop, so columns stay aligned. With oc2_scarto = Nessuno the table has 5 columns; otherwise
    ' it has 8.
    If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Rn-") : cl.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
    cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Rt")
    If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Rt-") : cl.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA)
    cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Delta") : cl.Inserisci(UMisGrandezza.AngoloPiano, umsis, ofr.OpzioniSimbolo)
    If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Delta-") : cl.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : cl.Inserisci(" ") : cl.Inserisci(UMisGrandezza.AngoloPiano, umsis, ofr.OpzioniSimbolo)
    cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("S ") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
    For i As Integer = 0 To db.te2_nro - 1
      ' Unused terrain types are skipped entirely, so the table can have fewer rows than te2_nro.
      If db.te3_terreno_utilizzato_(i) Then
        rg = New RelTabRiga(tb)
        cl = New RelTabCella(rg) : cl.Inserisci(db.te2_desc(i))
        ' The restitution coefficients are written with plain ToString, without unit conversion.
        ' Angles and roughness go through the unit system.
        cl = New RelTabCella(rg) : cl.Inserisci(db.te2_rn(i).ToString)
        If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.Inserisci(db.te2_rn_sdev(i).ToString)
        cl = New RelTabCella(rg) : cl.Inserisci(db.te2_rt(i).ToString)
        If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.Inserisci(db.te2_rt_sdev(i).ToString)
        cl = New RelTabCella(rg) : cl.Inserisci(db.te2_de(i), UMisGrandezza.AngoloPiano, umsis, ofr.OpzioniNumero)
        If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then cl = New RelTabCella(rg) : cl.Inserisci(db.te2_de_sdev(i), UMisGrandezza.AngoloPiano, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg) : cl.Inserisci(db.te2_sr(i), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
      End If
    Next
  End Sub
#End Region
#Region "Profilo"
  ''' <summary>
  ''' Describes the mesh: where its vertices came from, four boundary vertices, the coordinate
  ''' ranges and, under rel_par_b10_, the slope picture.
  ''' </summary>
  Private Sub rel_dati_profilo(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    Dim prg As New RelEParagrafo(rel)
    If String.Compare(lc, "en", True) = 0 Then
      prg.Inserisci("The slope profile is defined by a mesh of triangular surfaces. ")
      ' Only the ASC, STL and XYZ origins add a sentence. Any other origin leaves just the mesh
      ' statement.
      If db.gr2_orda = OrigineDati.DaASC Then prg.Inserisci("The vertex coordinates were imported from a DTM ASCII file. ")
      If db.gr2_orda = OrigineDati.DaSTL Then prg.Inserisci("The vertex coordinates were imported from a STL file. ")
      If db.gr2_orda = OrigineDati.DaXYZ Then prg.Inserisci("The vertex coordinates were imported from a DTM gridded XYZ file. ")
    Else
      prg.Inserisci("Il profilo del versante è definito da una sequenza di superfici triangolari. ")
      If db.gr2_orda = OrigineDati.DaASC Then prg.Inserisci("Le coordinate dei punti sono state importate da file DTM ASCII. ")
      If db.gr2_orda = OrigineDati.DaSTL Then prg.Inserisci("Le coordinate dei punti sono state importate da file STL. ")
      If db.gr2_orda = OrigineDati.DaXYZ Then prg.Inserisci("Le coordinate dei punti sono state importate file DTM gridded XYZ. ")
    End If
    Dim iso, ieo, isd, ied As Integer
    ' Each helper returns a vertex index, and the paragraph is written only if all four are
    ' non-negative.
    iso = db.ve3_indice_sinsot_() : ieo = db.ve3_indice_sinsop_()
    isd = db.ve3_indice_dessot_() : ied = db.ve3_indice_dessop_()
    If iso >= 0 AndAlso ieo >= 0 AndAlso isd >= 0 AndAlso ied >= 0 Then
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The slope's bounding coordinates, along X and Y axis, are described below, in ")
      Else
        prg.Inserisci("I vertici estremi del profilo lungo gli assi principali X e Y sono i seguenti, in ")
      End If
      prg.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      prg.Inserisci(": ")
      Dim x0, y0, z0 As Double
      ' The vertices are printed in the order iso, isd, ieo, ied, not in the order they were
      ' fetched.
      x0 = db.ve2_x(iso) : y0 = db.ve2_y(iso) : z0 = db.ve2_z(iso)
      prg.Inserisci("(") : prg.Inserisci(x0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(y0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(z0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci("); ")
      x0 = db.ve2_x(isd) : y0 = db.ve2_y(isd) : z0 = db.ve2_z(isd)
      prg.Inserisci("(") : prg.Inserisci(x0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(y0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(z0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci("); ")
      x0 = db.ve2_x(ieo) : y0 = db.ve2_y(ieo) : z0 = db.ve2_z(ieo)
      prg.Inserisci("(") : prg.Inserisci(x0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(y0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(z0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci("); ")
      x0 = db.ve2_x(ied) : y0 = db.ve2_y(ied) : z0 = db.ve2_z(ied)
      prg.Inserisci("(") : prg.Inserisci(x0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(y0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(",") : prg.Inserisci(z0, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(").")
    End If
    Dim xmin, xmax, ymin, ymax, zmin, zmax As Double
    db.ve3_x_minmax(xmin, xmax) : db.ve3_y_minmax(ymin, ymax) : db.ve3_z_minmax(zmin, zmax)
    prg = New RelEParagrafo(rel)
    If String.Compare(lc, "en", True) = 0 Then
      prg.Inserisci("The following are the maximum and minimum value of the mesh coordinates, in ")
    Else
      prg.Inserisci("I valori massimi e minimi delle coordinate analizzate sono i seguenti, in ")
    End If
    prg.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
    prg.Inserisci(": ")
    ' The min and max labels are inserted in the APICE text position next to the axis letter.
    prg.Inserisci("x") : prg.Inserisci("min", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(xmin, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(", ")
    prg.Inserisci("x") : prg.Inserisci("max", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(xmax, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(", ")
    prg.Inserisci("y") : prg.Inserisci("min", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(ymin, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(", ")
    prg.Inserisci("y") : prg.Inserisci("max", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(ymax, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(", ")
    prg.Inserisci("z") : prg.Inserisci("min", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(zmin, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(", ")
    prg.Inserisci("z") : prg.Inserisci("max", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(zmax, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : prg.Inserisci(".")
    If rel_par_b10_() Then
      prg = New RelEParagrafo(rel)
      If rel_img_esiste_ver_() Then
        ' This constructor states the JPG format and centimetre units explicitly, converting the
        ' preset sizes to Single.
        Dim img_ver As New RelEImmagine(rel_img_ver, RelImmagine.RelImgFormato.JPG, RelStileImm.RelDimImmagine.CM, Convert.ToSingle(rel_par_d0_()), Convert.ToSingle(rel_par_d1_()), rel)
        If String.Compare(lc, "en", True) = 0 Then
          img_ver.DidInserisci("Slope")
        Else
          img_ver.DidInserisci("Versante")
        End If
        prg = New RelEParagrafo(rel)
      End If
    End If

  End Sub
#End Region
#Region "Zone"
  ''' <summary>
  ''' Lists every active detachment zone with its geometry, block count, unit weight, diameter and
  ''' initial speeds. Standard deviations are added only when a statistical mode is active.
  ''' </summary>
  Private Sub rel_dati_zone(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    ' With no active zones the chapter heading from rel_crea stays, with nothing under it.
    If db.zd3_numero_attive_() <= 0 Then Exit Sub
    Dim prg As New RelEParagrafo(rel)
    prg.Inserisci("")
    prg = New RelEParagrafo(rel)
    ' The count sentence uses the number of active zones. The loop below also walks the inactive
    ' ones and skips them.
    If db.zd3_numero_attive_() = 1 Then
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Only one detachment niche has been defined in the model, with the following characteristics.")
      Else
        prg.Inserisci("Nel modello è stata definita una sola zona di distacco, con le seguenti caratteristiche.")
      End If
    Else
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci(String.Format("{0} detachment niche have been defined in the model, with the following characteristics.", db.zd3_numero_attive_()))
      Else
        prg.Inserisci(String.Format("Nel modello sono state definite {0} zone di distacco, con le seguenti caratteristiche.", db.zd3_numero_attive_()))
      End If
    End If
    For i As Integer = 0 To db.zd2_nro - 1
      ' The activity flag is read from g_db, while every value printed comes from the db argument.
      If g_db.zd2_att(i) Then
        ' descrizione
        prg = New RelEParagrafo(rel) : prg.Inserisci("")
        prg = New RelEParagrafo(rel)
        ' The fallback label is the 1-based position among all zones, inactive ones included. For
        ' example, with zones 1 and 3 active, they are labelled "1" and "3".
        If String.IsNullOrEmpty(db.zd2_desc(i)) Then
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci(String.Format("Detachment niche ""{0}"":", i + 1), New RelStileTes(True, True))
          Else
            prg.Inserisci(String.Format("Zona di distacco ""{0}"":", i + 1), New RelStileTes(True, True))
          End If
        Else
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci(String.Format("Detachment niche ""{0}"":", db.zd2_desc(i)), New RelStileTes(True, True))
          Else
            prg.Inserisci(String.Format("Zona di distacco ""{0}"":", db.zd2_desc(i)), New RelStileTes(True, True))
          End If
        End If
        ' geometria
        If db.zd2_tipo(i) = TipoDistacco.Punto Then
          ' Point zones print a single coordinate triple. Every other TipoDistacco value takes the
          ' line branch and prints two endpoints, x0/y0/z0 and x1/y1/z1.
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- point detachment")
          Else
            prg.Inserisci("- distacco puntiforme")
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- X coord. = ") : prg.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. X = ") : prg.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Y coord. = ") : prg.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Y = ") : prg.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Z coord. = ") : prg.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Z = ") : prg.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
        Else
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- line detachment")
          Else
            prg.Inserisci("- linea di distacco")
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- X coord.") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. X") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_x0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Y coord.") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Y") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_y0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Z coord.") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Z") : prg.Inserisci("1", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_z0(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          ' geometria
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- X coord.") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_x1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. X") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_x1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Y coord.") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_y1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Y") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_y1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("- Z coord.") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_z1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          Else
            prg.Inserisci("- coord. Z") : prg.Inserisci("2", RelStileTes.RelPosTesto.APICE) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_z1(i), UMisGrandezza.Lunghezza, umsis, ofr)
          End If
        End If
        'numeromassi
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          ' The block count is written with String.Format, without any unit.
          prg.Inserisci(String.Format("- n° generated blocks = {0}", db.zd2_di_nro(i)))
        Else
          prg.Inserisci(String.Format("- n° massi generati = {0}", db.zd2_di_nro(i)))
        End If
        ' massi
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("- unit weight = ") : prg.Inserisci(db.zd2_di_pv(i), UMisGrandezza.PesoDiVolume, umsis, ofr)
        Else
          prg.Inserisci("- peso di volume = ") : prg.Inserisci(db.zd2_di_pv(i), UMisGrandezza.PesoDiVolume, umsis, ofr)
        End If
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("- diameter = ") : prg.Inserisci(db.zd2_di_d(i), UMisGrandezza.Lunghezza, umsis, ofr)
          ' The diameter's standard deviation goes in parentheses on the same line, only when a
          ' statistical mode is active.
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
            prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_d_sdev(i), UMisGrandezza.Lunghezza, umsis, ofr) : prg.Inserisci(")")
          End If
        Else
          prg.Inserisci("- diametro = ") : prg.Inserisci(db.zd2_di_d(i), UMisGrandezza.Lunghezza, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then
            prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_d_sdev(i), UMisGrandezza.Lunghezza, umsis, ofr) : prg.Inserisci(")")
          End If
        End If
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("- initial speed :")
        Else
          prg.Inserisci("- velocità iniziali :")
        End If
        ' Each speed component gets its own indented paragraph, with its standard deviation when a
        ' statistical mode is active.
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("    along X = ") : prg.Inserisci(db.zd2_di_velx(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_velx_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        Else
          prg.Inserisci("    lungo X = ") : prg.Inserisci(db.zd2_di_velx(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_velx_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        End If
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("    along Y = ") : prg.Inserisci(db.zd2_di_vely(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_vely_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        Else
          prg.Inserisci("    lungo Y = ") : prg.Inserisci(db.zd2_di_vely(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_vely_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        End If
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("    along Z = ") : prg.Inserisci(db.zd2_di_velz(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_velz_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        Else
          prg.Inserisci("    lungo Z = ") : prg.Inserisci(db.zd2_di_velz(i), UMisGrandezza.Velocita, umsis, ofr)
          If db.oc2_scarto <> TipoAnalisiStatistica.Nessuno Then prg.Inserisci(" (") : prg.Inserisci("s", RelStileTes.RelCarTipo.LETTERA_GRECA) : prg.Inserisci(" = ") : prg.Inserisci(db.zd2_di_velz_sdev(i), UMisGrandezza.Velocita, umsis, ofr) : prg.Inserisci(")")
        End If
      End If
    Next
  End Sub
#End Region
#Region "Barriere"
  ''' <summary>
  ''' Lists each active barrier: a post table, optional inclination, and the energy capacity with
  ''' its reduction rules when a verification type is set.
  ''' </summary>
  Private Sub rel_dati_barriere(ByVal db As DBGeoMassi, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    ' Returns when no barrier is active. rel_crea has already written the heading, because it
    ' checked only ba2_nro.
    If db.ba3_numero_attive_() <= 0 Then Exit Sub
    Dim prg As New RelEParagrafo(rel)
    prg.Inserisci("")
    prg = New RelEParagrafo(rel)
    If db.ba3_numero_attive_() = 1 Then
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("In the model, only one barrier has been defined, with the following characteristics.")
      Else
        prg.Inserisci("Nel modello è stata definita una sola barriera, con le seguenti caratteristiche.")
      End If
    Else
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci(String.Format("In the model, {0} barriers have been defined, with the following characteristics.", db.ba3_numero_attive_()))
      Else
        prg.Inserisci(String.Format("Nel modello sono state definite {0} barriere, con le seguenti caratteristiche.", db.ba3_numero_attive_()))
      End If
    End If
    For i As Integer = 0 To db.ba2_nro - 1
      ' Inactive barriers are skipped, but the fallback label still uses the position i + 1 among
      ' all barriers.
      If db.ba2_att(i) Then
        ' descrizione
        prg = New RelEParagrafo(rel) : prg.Inserisci("")
        prg = New RelEParagrafo(rel)
        If String.IsNullOrEmpty(db.ba2_desc(i)) Then
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci(String.Format("Barrier ""{0}"":", i + 1), New RelStileTes(True, True))
          Else
            prg.Inserisci(String.Format("Barriera ""{0}"":", i + 1), New RelStileTes(True, True))
          End If
        Else
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci(String.Format("Barrier ""{0}"":", db.ba2_desc(i)), New RelStileTes(True, True))
          Else
            prg.Inserisci(String.Format("Barriera ""{0}"":", db.ba2_desc(i)), New RelStileTes(True, True))
          End If
        End If
        ' montanti
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci(String.Format("The barriers has {0} posts:", db.ba2_npt(i)))
        Else
          prg.Inserisci(String.Format("La barriera ha {0} montanti:", db.ba2_npt(i)))
        End If
        'coordinate e rete
        Dim tb As New RelETabella(rel)
        ' One table per barrier, with one header row and one row per post.
        Dim rg As RelTabRiga = New RelTabRiga(tb)
        Dim cl As RelTabCella
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("n.")
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("x") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("y") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("z") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("H") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
        Dim xpi, ypi, zpi As Double
        For j As Integer = 0 To db.ba2_npt(i) - 1
          ' The post base coordinates come back through out parameters. The height column reads
          ' ba2_hi directly for the same barrier i and post j.
          db.ba3_base_barriera_(i, j, xpi, ypi, zpi)
          rg = New RelTabRiga(tb)
          cl = New RelTabCella(rg) : cl.Inserisci(String.Format("{0}", j + 1))
          cl = New RelTabCella(rg) : cl.Inserisci(xpi, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
          cl = New RelTabCella(rg) : cl.Inserisci(ypi, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
          cl = New RelTabCella(rg) : cl.Inserisci(zpi, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
          cl = New RelTabCella(rg) : cl.Inserisci(db.ba2_hi(i, j), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
        Next
        ' inclinazione
        If db.ba2_ib(i) <> 0 Then
          ' A zero inclination prints nothing. Any other value is written as a plane angle in the
          ' unit system.
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("The barrier is inclined ") : prg.Inserisci(db.ba2_ib(i), UMisGrandezza.AngoloPiano, umsis, ofr) : prg.Inserisci(" with respect to the vertical.")
          Else
            prg.Inserisci("La barriera è inclinata di ") : prg.Inserisci(db.ba2_ib(i), UMisGrandezza.AngoloPiano, umsis, ofr) : prg.Inserisci(" rispetto alla verticale.")
          End If
        End If
        ' verifica
        If db.ba2_veri(i) <> VerificaBarriera.Nessuna Then
          ' Capacity text is written only when a verification type is set. SEL and MEL are printed
          ' for every such barrier, and the two reduction rules depend on their own non-zero
          ' values.
          prg = New RelEParagrafo(rel)
          If String.Compare(lc, "en", True) = 0 Then
            prg.Inserisci("The barrier capacity is defined by the Service Energy Level and the Maximum Energy Level. ")
          Else
            prg.Inserisci("Le prestazioni della barriera sono definite dal Livello di Energia di Servizio e dal Livello massimo di energia. ")
          End If
          prg.Inserisci("SEL = ")
          prg.Inserisci(db.ba2_Sel(i), UMisGrandezza.Energia, umsis, ofr)
          prg.Inserisci(". MEL = ")
          prg.Inserisci(db.ba2_Mel(i), UMisGrandezza.Energia, umsis, ofr)
          prg.Inserisci(".")
          ' The factor uses N2 under the current culture. For example, a cem value of 0.5 prints
          ' as "0.50" where the decimal separator is a dot.
          If db.ba2_lm(i) <> 0 Then
            prg.ACapo()
            If String.Compare(lc, "en", True) = 0 Then
              prg.Inserisci("For a distance of ") : prg.Inserisci(db.ba2_lm(i), UMisGrandezza.Lunghezza, umsis, ofr)
              prg.Inserisci(" from a post, the barrier's MEL capacity is reduced by the factor ") : prg.Inserisci(String.Format("{0:N2}.", db.ba2_cem(i)))
            Else
              prg.Inserisci("Per una distanza di ") : prg.Inserisci(db.ba2_lm(i), UMisGrandezza.Lunghezza, umsis, ofr)
              prg.Inserisci(" dei montanti, il livello di prestazione MEL della barriera è considerato ridotto dal fattore ") : prg.Inserisci(String.Format("{0:N2}.", db.ba2_cem(i)))
            End If
          End If
          If db.ba2_pzs(i) <> 0 Then
            prg.ACapo()
            If String.Compare(lc, "en", True) = 0 Then
              ' pzs is stored as a fraction and printed as a percentage with one decimal. For
              ' example, 0.75 becomes "75.0%".
              prg.Inserisci("For impacts at a height above the ") : prg.Inserisci(String.Format("{0:N1}%", db.ba2_pzs(i) * 100))
              prg.Inserisci(" the total height, the barrier's MEL capacity is reduced by a factor linearly variable between ") : prg.Inserisci(String.Format("{0:N2} and {1:N2}.", db.ba2_cs0(i), db.ba2_cs1(i)))
            Else
              prg.Inserisci("Per i blocchi impattanti oltre al ") : prg.Inserisci(String.Format("{0:N1}%", db.ba2_pzs(i) * 100))
              prg.Inserisci(" dell'altezza totale, il livello di prestazione MEL della barriera è considerato ridotto da un fattore linearmente variabile tra ") : prg.Inserisci(String.Format("{0:N2} e {1:N2}.", db.ba2_cs0(i), db.ba2_cs1(i)))
            End If
          End If
        End If
      End If
    Next
  End Sub
#End Region
#Region "Calcoli"
#Region "Traiettoria_max"
  ''' <summary>
  ''' Details the path that reached the largest horizontal distance: block data, an optional picture
  ''' and one table row per event, closed by a legend row.
  ''' </summary>
  Private Sub rel_calc_traiettoria_max(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      ' Returns without output when there are no trajectory data, even though rel_crea has already
      ' written the subsection heading.
      If ri.cm2_da.DatiTraiettorie Is Nothing Then Exit Sub
      Dim itd, ite As Integer
      Dim lun_piano, tim_piano As Double
      ' TraiettoriaDmax fills itd, the trajectory index used for the picture and for every table
      ' row below.
      ri.cm2_da.TraiettoriaDmax(itd, ite, lun_piano, Nothing, Nothing, tim_piano)
      ' dati masso
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Detail of the results for the path that reaches the largest distance (measured on the horizontal plane):")
      Else
        prg.Inserisci("Dettaglio dei risultati per la traiettoria che raggiunge la maggior distanza dall'origine (misurata sul piano orizzontale):")
      End If
      If rel_par_b14_() Then
        prg = New RelEParagrafo(rel)
        ' Every on-the-fly picture gets its own temporary file. tr3_salva_immagine_ returns False
        ' when it cannot write, and then nothing is embedded.
        Dim nomefile As String = IO.Path.GetTempFileName()
        If ri.tr3_salva_immagine_(nomefile, itd, rel_par_i4_(), Color.White, Imaging.ImageFormat.Jpeg) Then
          Dim img As New RelEImmagine(nomefile, rel_par_d0_(), rel_par_d1_(), rel)
          If String.Compare(lc, "en", True) = 0 Then
            img.DidInserisci("Longest path")
          Else
            img.DidInserisci("Percorso della traiettoria più lunga")
          End If
          prg = New RelEParagrafo(rel)
        End If
      End If
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The following table shows the detail of the path that has reached the maximum distance (on the horizontal plane) from the starting point. ")
      Else
        prg.Inserisci("Nella seguente tabella si riporta il dettaglio della traiettoria che ha raggiunto la massima distanza sul piano orizzontale dal punto di distacco. ")
      End If
      prg.ACapo()
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Diameter = ")
      Else
        prg.Inserisci("Diametro = ")
      End If
      ' The block properties come from the Masso of the selected trajectory and are each converted
      ' through umsis.
      prg.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Masso.Diametro, UMisGrandezza.Lunghezza, umsis, ofr)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci(". Volume = ")
      Else
        prg.Inserisci(". Volume = ")
      End If
      prg.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Masso.Volume, UMisGrandezza.Volume, umsis, ofr)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci(". Mass = ")
      Else
        prg.Inserisci(". Massa = ")
      End If
      prg.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Masso.Massa, UMisGrandezza.Massa, umsis, ofr)
      prg.Inserisci(".")
      Dim tb As New RelETabella(rel)
      Dim rg As RelTabRiga = New RelTabRiga(tb)
      Dim cl As RelTabCella
      ' The table has ten columns, matching the IntervalloColonne of 10 on the legend cell below.
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("n.")
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Xr,Yr,Zr,dZr") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("t.sup.")
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("d.sup.")
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("t") : cl.Inserisci(UMisGrandezza.Tempo, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("t.m.")
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("Vu") : cl.Inserisci(UMisGrandezza.Velocita, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("E.c.p.") : cl.Inserisci(UMisGrandezza.Energia, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("E.c.d.") : cl.Inserisci(UMisGrandezza.Energia, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("E.di.") : cl.Inserisci(UMisGrandezza.Energia, umsis, ofr.OpzioniSimbolo)
      ' One row per recorded event, numbered from 1.
      For j As Integer = 0 To ri.cm2_da.DatiTraiettorie.Traiettoria(itd).NumeroEventi - 1
        rg = New RelTabRiga(tb)
        cl = New RelTabCella(rg) : cl.Inserisci((j + 1).ToString)
        cl = New RelTabCella(rg) : cl.Inserisci("x= ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Punto.x, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : cl.ACapo()
        cl.Inserisci("y= ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Punto.y, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : cl.ACapo()
        cl.Inserisci("z= ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Punto.z, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero) : cl.ACapo()
        ' dz is the previous event's z minus this one's, so a fall is positive. For example, z
        ' values of 120 and 95 give dz = 25. The first event has no predecessor and shows a dash.
        If j > 0 Then
          cl.Inserisci("dz= ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j - 1).Punto.z - ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Punto.z, UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
        Else
          cl.Inserisci("dz= - ")
        End If
        cl = New RelTabCella(rg)
        Dim sup_string As String = " - "
        ' Only terrain and barrier events get a type name. Any other event type leaves the " - "
        ' placeholder.
        Select Case ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Tipo
          Case GeoCadutaMassi3D.TipoEvento.Terreno : If String.Compare(lc, "en", True) = 0 Then sup_string = "Terrain" Else sup_string = "Terreno"
          Case GeoCadutaMassi3D.TipoEvento.Barriera : If String.Compare(lc, "en", True) = 0 Then sup_string = "Barrier" Else sup_string = "Barriera"
        End Select
        cl.Inserisci(sup_string)
        sup_string = " - "
        Select Case ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Tipo
          Case GeoCadutaMassi3D.TipoEvento.Terreno
            ' For terrain events, IndiceA is looked up in ve2_iter to get a terrain index. A
            ' negative index, or a blank description, leaves the dash.
            Dim it As Integer = db.ve2_iter(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).IndiceA)
            If it >= 0 Then
              If Not String.IsNullOrWhiteSpace(db.te2_desc(it)) Then sup_string = db.te2_desc(it)
            End If
          Case GeoCadutaMassi3D.TipoEvento.Barriera
            ' For barrier events, IndiceA is the barrier module: ba3_modulo_da_indice gives its barrier ib (and module im).
            Dim ib, im As Integer
            db.ba3_modulo_da_indice(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).IndiceA, ib, im)
            If ib >= 0 Then
              If Not String.IsNullOrWhiteSpace(db.ba2_desc(ib)) Then sup_string = db.ba2_desc(ib)
            End If
        End Select
        cl = New RelTabCella(rg) : cl.Inserisci(sup_string)
        ' The event time is converted through the Tempo unit.
        cl = New RelTabCella(rg) : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Tempo, UMisGrandezza.Tempo, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg)
        ' Only Volo and Rotoscivolamento are named. Every other motion type after the event prints
        ' a dash.
        If ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Moto1 = GeoCadutaMassi3D.TipoMoto.Volo Then
          If String.Compare(lc, "en", True) = 0 Then
            cl.Inserisci("flying")
          Else
            cl.Inserisci("volo")
          End If
        ElseIf ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Moto1 = GeoCadutaMassi3D.TipoMoto.Rotoscivolamento Then
          If String.Compare(lc, "en", True) = 0 Then
            cl.Inserisci("friction")
          Else
            cl.Inserisci("attrito")
          End If
        Else
          cl.Inserisci(" - ")
        End If
        cl = New RelTabCella(rg)
        ' The modulus of the velocity, so u = 3, v = 4 and w = -12 give 13.
        cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Velocita1.Modulo, UMisGrandezza.Velocita, umsis, ofr.OpzioniNumero) : cl.ACapo()
        cl.Inserisci("x: ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Velocita1.u, UMisGrandezza.Velocita, umsis, ofr.OpzioniNumero) : cl.ACapo()
        cl.Inserisci("y: ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Velocita1.v, UMisGrandezza.Velocita, umsis, ofr.OpzioniNumero) : cl.ACapo()
        cl.Inserisci("z: ") : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).Velocita1.w, UMisGrandezza.Velocita, umsis, ofr.OpzioniNumero)
        ' EnergiaTr0 is written for every event, including the first.
        cl = New RelTabCella(rg) : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).EnergiaTr0, UMisGrandezza.Energia, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg)
        If j > 0 Then
          cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).EnergiaTr1, UMisGrandezza.Energia, umsis, ofr.OpzioniNumero)
        Else
          cl.Inserisci(" - ")
        End If
        cl = New RelTabCella(rg)
        ' The dissipated energy is EnergiaTr0 minus EnergiaTr1. For example, 50 before and 32
        ' after gives 18. The first event shows a dash instead, as in the column before.
        If j > 0 Then
          cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).EnergiaTr0 - ri.cm2_da.DatiTraiettorie.Traiettoria(itd).Evento(j).EnergiaTr1, UMisGrandezza.Energia, umsis, ofr.OpzioniNumero)
        Else
          cl.Inserisci(" - ")
        End If
      Next
      rg = New RelTabRiga(tb)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray
      ' The legend cell spans all ten columns, so it must change if a column is added or removed
      ' above.
      cl.IntervalloColonne = 10
      If String.Compare(lc, "en", True) = 0 Then
        cl.Inserisci("n.= event index. ")
        cl.Inserisci("X= event's X coordinate. ")
        cl.Inserisci("Z= event's Z coordinate. ")
        cl.Inserisci("dZ= fall height from the previous event. ")
        cl.Inserisci("t.sup.= type of material on which the event takes place. ")
        cl.Inserisci("d.sup.= description of the material on which the event takes place. ")
        cl.Inserisci("t= the moment the event takes place. ")
        cl.Inserisci("t.m.= type of movement after the event. ")
        cl.Inserisci("Vu= output speed. ")
        cl.Inserisci("E.c.p.= translational kinetic energy before the impact. ")
        cl.Inserisci("E.c.d.= translational kinetic energy after the impact. ")
        cl.Inserisci("E.di.= energy dissipated in the impact.")
      Else
        cl.Inserisci("n.= indice dell'evento. ")
        cl.Inserisci("X= coordinata X dell'evento. ")
        cl.Inserisci("Z= coordinata Z dell'evento. ")
        cl.Inserisci("dZ= altezza di caduta dell'evento precedente. ")
        cl.Inserisci("t.sup.= tipo di materiale su cui avviene l'evento. ")
        cl.Inserisci("d.sup.= descrizione del materiale su cui avviene l'evento. ")
        cl.Inserisci("t= istante in cui avviene l'evento. ")
        cl.Inserisci("t.m.= tipo moto successivo all'evento. ")
        cl.Inserisci("Vu= velocità di uscita. ")
        cl.Inserisci("E.c.p.= energia cinetica traslazionale prima dell'impatto. ")
        cl.Inserisci("E.c.d.= energia cinetica traslazionale dopo l'impatto. ")
        cl.Inserisci("E.di.= energia dissipata nell'impatto.")
      End If
    End If
  End Sub
#End Region
#Region "Traiettorie"
  ''' <summary>
  ''' Embeds the pre-rendered path and map pictures, chosen by flag and by file existence, and
  ''' optionally adds a table summarising every path.
  ''' </summary>
  Private Sub rel_calc_traiettorie(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      If ri.cm2_da.DatiTraiettorie Is Nothing Then Exit Sub
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      ' Each picture is embedded only when its flag is True and its temporary file exists. The
      ' paragraph created before the test is therefore added even when the picture is missing.
      If rel_par_b11_() Then
        prg = New RelEParagrafo(rel)
        If rel_img_esiste_tra_() Then
          Dim img As New RelEImmagine(rel_img_tra, rel_par_d0_(), rel_par_d1_(), rel)
          If String.Compare(lc, "en", True) = 0 Then
            img.DidInserisci("Paths")
          Else
            img.DidInserisci("Traiettorie")
          End If
          prg = New RelEParagrafo(rel)
        End If
      End If
      If rel_par_b15_() Then
        prg = New RelEParagrafo(rel)
        If rel_img_esiste_tra_v_() Then
          Dim img As New RelEImmagine(rel_img_tra_v, rel_par_d0_(), rel_par_d1_(), rel)
          If String.Compare(lc, "en", True) = 0 Then
            img.DidInserisci("Maximum speed between all paths.")
          Else
            img.DidInserisci("Velocità massima delle traiettorie calcolate.")
          End If
          prg = New RelEParagrafo(rel)
        End If
      End If
      If rel_par_b16_() Then
        prg = New RelEParagrafo(rel)
        If rel_img_esiste_tra_e_() Then
          Dim img As New RelEImmagine(rel_img_tra_e, rel_par_d0_(), rel_par_d1_(), rel)
          If String.Compare(lc, "en", True) = 0 Then
            img.DidInserisci("Maximum energy between all paths.")
          Else
            img.DidInserisci("Energia massima delle traiettorie calcolate.")
          End If
          prg = New RelEParagrafo(rel)
        End If
      End If
      ' The three energy pictures are nested under rel_par_b17_. If it is False, rel_par_b20_, b21
      ' and b22 are never read.
      If rel_par_b17_() Then
        If rel_par_b20_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_tri_e_() Then
            Dim img As New RelEImmagine(rel_img_tri_e, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Maximum energy recorded in the entire analysis area - histogram.")
            Else
              img.DidInserisci("Energia massima registrata lungo sul versante - istogramma.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b21_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is3_e_() Then
            Dim img As New RelEImmagine(rel_img_is3_e, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Maximum energy recorded in the entire analysis area - isolines 3D.")
            Else
              img.DidInserisci("Energia massima registrata lungo sul versante - isolinee 3D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b22_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is2_e_() Then
            Dim img As New RelEImmagine(rel_img_is2_e, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Maximum energy recorded in the entire analysis area - isolines 2D.")
            Else
              img.DidInserisci("Energia massima registrata lungo sul versante - isolinee 2D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
      End If
      ' The bounce height pictures are nested under rel_par_b18_, and their inner flags are
      ' rel_par_b23_, b24 and b25.
      If rel_par_b18_() Then
        If rel_par_b23_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_tri_h_() Then
            Dim img As New RelEImmagine(rel_img_tri_h, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Bounce height, measured from the slope's profile - histogram.")
            Else
              img.DidInserisci("Altezza sul profilo lungo il versante - istogramma.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b24_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is3_h_() Then
            Dim img As New RelEImmagine(rel_img_is3_h, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Bounce height, measured from the slope's profile - isolines 3D.")
            Else
              img.DidInserisci("Altezza sul profilo lungo il versante - isolinee 3D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b25_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is2_h_() Then
            Dim img As New RelEImmagine(rel_img_is2_h, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Bounce height, measured from the slope's profile - isolines 2D.")
            Else
              img.DidInserisci("Altezza sul profilo lungo il versante - isolinee 2D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
      End If
      ' The endpoint pictures are nested under rel_par_b19_, and their inner flags are
      ' rel_par_b26_, b27 and b28.
      If rel_par_b19_() Then
        If rel_par_b26_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_tri_n_() Then
            Dim img As New RelEImmagine(rel_img_tri_n, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Number of path endpoints, in the entire analysis area - histogram.")
            Else
              img.DidInserisci("Numero di punti di arresto delle traiettorie sul versante - istogramma.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b27_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is3_n_() Then
            Dim img As New RelEImmagine(rel_img_is3_n, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Number of path endpoints, in the entire analysis area - isolines 3D.")
            Else
              img.DidInserisci("Numero di punti di arresto delle traiettorie sul versante - isolinee 3D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
        If rel_par_b28_() Then
          prg = New RelEParagrafo(rel)
          If rel_img_esiste_is2_n_() Then
            Dim img As New RelEImmagine(rel_img_is2_n, rel_par_d0_(), rel_par_d1_(), rel)
            If String.Compare(lc, "en", True) = 0 Then
              img.DidInserisci("Number of path endpoints, in the entire analysis area - isolines 2D.")
            Else
              img.DidInserisci("Numero di punti di arresto delle traiettorie sul versante - isolinee 2D.")
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
      End If
      ' The table has five columns: path index, event count, total time, planar distance and stop
      ' type. This matches the legend span of 5.
      If rel_par_b30_() Then
        prg = New RelEParagrafo(rel)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("The following table shows the main results for all calculated paths.")
        Else
          prg.Inserisci("Nella seguente tabella si riportano i dati principali per tutte le traiettorie calcolate.")
        End If
        Dim tb As New RelETabella(rel)
        Dim rg As RelTabRiga = New RelTabRiga(tb)
        Dim cl As RelTabCella
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("n.tr.")
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("n.e.")
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("t ") : cl.Inserisci(UMisGrandezza.Tempo, umsis, ofr.OpzioniSimbolo)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("dxy ") : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("t.a.")
        For i As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
          rg = New RelTabRiga(tb)
          cl = New RelTabCella(rg) : cl.Inserisci((i + 1).ToString)
          cl = New RelTabCella(rg) : cl.Inserisci(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi.ToString)
          ' The total time comes from TempoTraiettoria on cm2_da, not from the last event.
          cl = New RelTabCella(rg) : cl.Inserisci(ri.cm2_da.TempoTraiettoria(i), UMisGrandezza.Tempo, umsis, ofr.OpzioniNumero)
          cl = New RelTabCella(rg)
          ' With zero or one events there is no displacement, so "0" is written as text without a
          ' unit.
          If ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi <= 1 Then
            cl.Inserisci("0")
          Else
            Dim sx, sy, tx, ty As Double
            sx = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(0).Punto.x
            sy = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(0).Punto.y
            tx = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi - 1).Punto.x
            ty = ri.cm2_da.DatiTraiettorie.Traiettoria(i).Evento(ri.cm2_da.DatiTraiettorie.Traiettoria(i).NumeroEventi - 1).Punto.y
            ' dxy is the straight-line distance in the XY plane between the first and last events;
            ' the path followed in between is not measured. For example, (0, 0) to (30, 40) gives
            ' 50.
            cl.Inserisci(G2d.DistanzaPuntoPunto(New G2dPunto(sx, sy), New G2dPunto(tx, ty)), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
          End If
          ' The stop type text is upper-cased by testo_arresto_.
          cl = New RelTabCella(rg) : cl.Inserisci(testo_arresto_(ri.cm2_da.DatiTraiettorie.Traiettoria(i).Arresto))
        Next
        rg = New RelTabRiga(tb)
        cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray
        cl.IntervalloColonne = 5
        If String.Compare(lc, "en", True) = 0 Then
          cl.Inserisci("n.tr.= path index. ")
          cl.Inserisci("n.e.= number of events. ")
          cl.Inserisci("t = total fall time. ")
          cl.Inserisci("dxy = distance from detachment niche (projected on XY plane). ")
          cl.Inserisci("t.a. = tipo di arresto.")
        Else
          cl.Inserisci("n.tr.= indice della traiettoria. ")
          cl.Inserisci("n.e.= numero di eventi. ")
          cl.Inserisci("t = tempo totale di caduta. ")
          cl.Inserisci("dxy = distanza dal punto di distacco (proiettata sul piano XY). ")
          cl.Inserisci("t.a. = tipo di arresto.")
        End If
      End If
    End If
  End Sub
#End Region
#Region "Barriere"
  ''' <summary>
  ''' Writes the library's overall barrier statistics, then a block for each barrier module that
  ''' recorded impacts, each with its own statistics and optional pictures.
  ''' </summary>
  Private Sub rel_calc_barriere(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      If ri.cm2_da.DatiBarriere Is Nothing Then Exit Sub
      ' Also returns when no barrier is active, even though DatiBarriere exists.
      If db.ba3_numero_attive_() <= 0 Then Exit Sub
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The analysis of all impacts with the barriers is reported, and the maximum impact energies is listed for each barrier:")
      Else
        prg.Inserisci("Si riporta l'analisi di tutte le collisioni con le barriere e si elencano le massime energie di impatto per ogni barriera:")
      End If
      ' One OpzRelazione carries the report, units and image size. It is shared by the overall
      ' call and every per-module call.
      Dim opz As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
      opz.UMConvenzioni = umcon : opz.UMSistema = umsis : opz.PixelImmagini = rel_par_i4_()
      GeoCadutaMassi3DRelazione.RelazioneStatisticaBarriere(opz, ri.cm2_da)
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Following is a detailed analysis of each barrier module on which impacts have occurred:")
      Else
        prg.Inserisci("Segue l'analisi dettagliata per ciascun modulo delle barriere su cui si sono verificati impatti:")
      End If
      Dim ibp, imp As Integer
      ' The loop index walks modules, not barriers. ba3_modulo_da_indice converts it into a
      ' barrier index and a module index, both shown 1-based.
      For i As Integer = 0 To ri.cm2_da.DatiBarriere.NumeroBarriere - 1
        ' Modules with no recorded impacts (NumCo of 0) are left out of the detailed analysis.
        If ri.cm2_da.DatiBarriere.NumCo(i) > 0 Then
          prg = New RelEParagrafo(rel) : prg.Inserisci("")
          db.ba3_modulo_da_indice(i, ibp, imp)
          prg = New RelEParagrafo(rel)
          If String.IsNullOrEmpty(db.ba2_desc(ibp)) Then
            If String.Compare(lc, "en", True) = 0 Then
              prg.Inserisci(String.Format("Barrier {0}, module {1}", ibp + 1, imp + 1), New RelStileTes(False, True))
            Else
              prg.Inserisci(String.Format("Barriera {0}, modulo {1}", ibp + 1, imp + 1), New RelStileTes(False, True))
            End If
          Else
            If String.Compare(lc, "en", True) = 0 Then
              prg.Inserisci(String.Format("{0}, module {1}", db.ba2_desc(ibp), imp + 1), New RelStileTes(False, True))
            Else
              prg.Inserisci(String.Format("{0}, modulo {1}", db.ba2_desc(ibp), imp + 1), New RelStileTes(False, True))
            End If
          End If
          GeoCadutaMassi3DRelazione.RelazioneStatisticaBarriera(opz, ri.cm2_da, i)
          ' The three pictures, for arrival, roll-slide and flight motion, go into cells of a
          ' single one-row table. A cell is created only when its picture was saved, so the row
          ' can hold zero to three cells.
          If rel_par_b12_() Then
            Dim tb As New RelETabella(rel)
            Dim rg As RelTabRiga = New RelTabRiga(tb)
            Dim cl As RelTabCella
            Dim nomefile As String = IO.Path.GetTempFileName()
            If ri.ba3_salva_immagine_modulo_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Arrivo, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            nomefile = IO.Path.GetTempFileName()
            If ri.ba3_salva_immagine_modulo_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Rotoscivolamento, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            nomefile = IO.Path.GetTempFileName()
            If ri.ba3_salva_immagine_modulo_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Volo, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
      Next
    End If
  End Sub
#End Region
#Region "Sezioni"
  ''' <summary>
  ''' Describes the sampling sections: a geometry table, the library's overall statistics, and then
  ''' a statistics block with optional pictures for each section that recorded paths.
  ''' </summary>
  Private Sub rel_calc_sezioni(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      If ri.cm2_da.DatiSezioni Is Nothing Then Exit Sub
      ' DatiSezioni and a positive sc2_nro are both required. Either one missing ends the
      ' subsection after its heading.
      If db.sc2_nro <= 0 Then Exit Sub
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Sampling sections are infinitely wide vertical planes, whose position is defined by their intersection with the horizontal plane. ")
        prg.Inserisci("The intersection is in turn defined by two points.")
      Else
        prg.Inserisci("Le sezioni sono piani verticali infinitamente estesi, la cui posizione è definita dalla loro traccia sul piano orizzontale. ")
        prg.Inserisci("La traccia a sua volta è definita da due coppie di punti per cui deve passare la retta.")
      End If
      Dim tb As New RelETabella(rel)
      Dim rg As RelTabRiga = New RelTabRiga(tb)
      Dim cl As RelTabCella
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("sezione")
      ' The section endpoints are labelled with subscripts 0 and 1, inserted in the SOTTOSESSO
      ' position.
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("x") : cl.Inserisci("0", RelStileTes.RelPosTesto.SOTTOSESSO) : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("y") : cl.Inserisci("0", RelStileTes.RelPosTesto.SOTTOSESSO) : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("x") : cl.Inserisci("1", RelStileTes.RelPosTesto.SOTTOSESSO) : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.SfoColore = Color.LightGray : cl.Inserisci("y") : cl.Inserisci("1", RelStileTes.RelPosTesto.SOTTOSESSO) : cl.Inserisci(UMisGrandezza.Lunghezza, umsis, ofr.OpzioniSimbolo)
      For i As Integer = 0 To db.sc2_nro - 1
        rg = New RelTabRiga(tb)
        cl = New RelTabCella(rg)
        ' The fallback label is the 1-based section position.
        If String.IsNullOrEmpty(db.sc2_desc(i)) Then
          If String.Compare(lc, "en", True) = 0 Then
            cl.Inserisci(String.Format("Section {0}", i + 1))
          Else
            cl.Inserisci(String.Format("Sezione {0}", i + 1))
          End If
        Else
          cl.Inserisci(db.sc2_desc(i))
        End If
        cl = New RelTabCella(rg) : cl.Inserisci(db.sc2_x0(i), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg) : cl.Inserisci(db.sc2_y0(i), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg) : cl.Inserisci(db.sc2_x1(i), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
        cl = New RelTabCella(rg) : cl.Inserisci(db.sc2_y1(i), UMisGrandezza.Lunghezza, umsis, ofr.OpzioniNumero)
      Next

      prg = New RelEParagrafo(rel) : prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The highest measured values for each section are reported.")
      Else
        prg.Inserisci("Si riportano i valori massimi misurati per ciascuna sezione.")
      End If
      Dim opz As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
      opz.UMConvenzioni = umcon : opz.UMSistema = umsis : opz.PixelImmagini = rel_par_i4_()
      ' The same OpzRelazione is reused for every section below.
      GeoCadutaMassi3DRelazione.RelazioneStatisticaSezioni(opz, ri.cm2_da)
      prg = New RelEParagrafo(rel) : prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Following is a detailed analysis for each section on which events were recorded:")
      Else
        prg.Inserisci("Segue l'analisi dettagliata per ciascuna sezione su cui sono stati misurati eventi:")
      End If
      For i As Integer = 0 To ri.cm2_da.DatiSezioni.NumeroSezioni - 1
        ' Result section i is labelled with db.sc2_desc(i), which assumes the result sections are
        ' in the same order as the model's sections. Sections crossed by no path (NumTr of 0) are
        ' skipped.
        If ri.cm2_da.DatiSezioni.Sezione(i).NumTr > 0 Then
          prg = New RelEParagrafo(rel)
          prg.Inserisci("")
          prg = New RelEParagrafo(rel)
          If String.IsNullOrEmpty(db.sc2_desc(i)) Then
            If String.Compare(lc, "en", True) = 0 Then
              prg.Inserisci(String.Format("Section {0}", i + 1), New RelStileTes(False, True))
            Else
              prg.Inserisci(String.Format("Sezione {0}", i + 1), New RelStileTes(False, True))
            End If
          Else
            prg.Inserisci(db.sc2_desc(i), New RelStileTes(False, True))
          End If
          GeoCadutaMassi3DRelazione.RelazioneStatisticaSezione(opz, ri.cm2_da, i)
          If rel_par_b13_() Then
            ' The geometry table variables are reused for a new one-row table of pictures. Its
            ' cells appear only for pictures that were saved, as in rel_calc_barriere.
            tb = New RelETabella(rel)
            rg = New RelTabRiga(tb)
            Dim nomefile As String = IO.Path.GetTempFileName()
            If ri.sc3_salva_immagine_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Arrivo, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            nomefile = IO.Path.GetTempFileName()
            If ri.sc3_salva_immagine_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Rotoscivolamento, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            nomefile = IO.Path.GetTempFileName()
            If ri.sc3_salva_immagine_(nomefile, i, rel_par_i4_(), Color.White, GeoCadutaMassi3D.DatiMoto.Volo, Imaging.ImageFormat.Jpeg) Then
              cl = New RelTabCella(rg) : cl.StileCrea() : cl.Stile.Allineamento = RelStileCel.RelAllCella.CENTRATO
              cl.Immagine(nomefile, rel_par_d0_(), rel_par_d1_())
            End If
            prg = New RelEParagrafo(rel)
          End If
        End If
      Next
    End If
  End Sub
#End Region
#Region "Terreni"
  ''' <summary>
  ''' Writes the library's statistics over all terrain groups, then a detailed block for each group
  ''' that recorded events.
  ''' </summary>
  Private Sub rel_calc_terreni(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      If ri.cm2_da.DatiTriangoli Is Nothing Then Exit Sub
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The maximum values recorded for each terrain type are reported.")
      Else
        prg.Inserisci("Si riportano i valori massimi misurati per ciascuna tipologia di terreno.")
      End If
      Dim opz As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
      opz.UMConvenzioni = umcon : opz.UMSistema = umsis : opz.PixelImmagini = rel_par_i4_()
      ' The list argument is Nothing here, whereas rel_calc_impatti passes a filtered list of
      ' terrain indices to the same call.
      GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppiTerreno(opz, ri.cm2_da, Nothing)
      prg = New RelEParagrafo(rel) : prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Following is a detailed analysis for each terrain type on which events were recorded:")
      Else
        prg.Inserisci("Segue l'analisi dettagliata per ciascun tipo di terreno su cui sono stati misurati eventi:")
      End If
      ' Group i is labelled from db.te2_desc(i), which assumes the terrain groups follow the
      ' model's terrain order.
      For i As Integer = 0 To ri.cm2_da.DatiTriangoli.NumeroGruppiTerreno - 1
        If ri.cm2_da.DatiTriangoli.GruppoTerreno(i).NumTr > 0 Then
          prg = New RelEParagrafo(rel)
          prg.Inserisci("")
          prg = New RelEParagrafo(rel)
          If String.IsNullOrEmpty(db.te2_desc(i)) Then
            If String.Compare(lc, "en", True) = 0 Then
              prg.Inserisci(String.Format("Terrain type {0}", i + 1), New RelStileTes(False, True))
            Else
              prg.Inserisci(String.Format("Tipo terreno {0}", i + 1), New RelStileTes(False, True))
            End If
          Else
            prg.Inserisci(db.te2_desc(i), New RelStileTes(False, True))
          End If
          GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppoTerreno(opz, ri.cm2_da, i)
        End If
      Next
    End If
  End Sub
#End Region
#Region "Impatti"
  ''' <summary>
  ''' Analyses impacts on the terrains used by embankments: the list is filtered to terrains that
  ''' recorded events, overall statistics are written, and then a verification block for each
  ''' terrain uses the impact models configured in db.
  ''' </summary>
  Private Sub rel_calc_impatti(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal umcon As UMisConvenzioni, ByVal umsis As UMisSistema, ByVal rel As RelRelazione, ByVal lc As String)
    Dim ofr As UMis.OpzTesto = UMis.OpzTesto.Predefinito
    If ri.cm2_da IsNot Nothing Then
      If ri.cm2_da.DatiTriangoli Is Nothing Then Exit Sub
      ' The list is copied into a new List, so removing entries below leaves the source returned
      ' by te3_lista_terreni_da_rilevati_ untouched.
      Dim lti As New List(Of Integer)(db.te3_lista_terreni_da_rilevati_())
      Dim j As Integer = 0
      ' The index is not advanced after a removal, because the next entry shifts into slot j. For
      ' example, [2, 5, 7] with terrain 5 empty: 5 is removed at j = 1, and 7 is then checked at
      ' the same j.
      Do While j < lti.Count
        If ri.cm2_da.DatiTriangoli.GruppoTerreno(lti(j)).NumTr <= 0 Then
          lti.RemoveAt(j)
        Else
          j = j + 1
        End If
      Loop
      ' If no embankment terrain recorded events, the subsection keeps its heading from rel_crea
      ' and nothing more.
      If lti.Count <= 0 Then Exit Sub
      Dim prg As New RelEParagrafo(rel)
      prg.Inserisci("")
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("The impact analysis on terrain types typologies used in embankments is reported.")
      Else
        prg.Inserisci("Si riporta l'analisi degli impatti sulle tipologie di terreno utilizzate nei rilevati.")
      End If
      Dim opz As New GeoCadutaMassi3DRelazione.OpzRelazione(rel)
      opz.UMConvenzioni = umcon : opz.UMSistema = umsis : opz.PixelImmagini = rel_par_i4_()
      GeoCadutaMassi3DRelazione.RelazioneStatisticaGruppiTerreno(opz, ri.cm2_da, lti)
      prg = New RelEParagrafo(rel) : prg.Inserisci("")
      ' The impact settings and the six model data sets are built once, outside the loop, and
      ' shared by every terrain's verification. Each model's Attivo flag comes from its own mcat
      ' option in db.
      Dim opzi As New GeoCadutaMassi3D.FsImpatti : ImpostaOpzioniImpatti(db, opzi)
      Dim kar_ter As New GeoImpattiMassi.DatiKarTerreno(db.rp2_dkt_n, db.rp2_dkt_y, db.rp2_dkt_e, db.rp2_dkt_es) : kar_ter.Attivo = db.rp2_dkt_mcat
      Dim kar_cls As New GeoImpattiMassi.DatiKarCls(db.rp2_dkc_n, db.rp2_dkc_y, db.rp2_dkc_e, db.rp2_dkc_es) : kar_cls.Attivo = db.rp2_dkc_mcat
      Dim ber_ter As New GeoImpattiMassi.DatiBerezanTerreno(db.rp2_dbt_csi, db.rp2_dbt_gam) : ber_ter.Attivo = db.rp2_dbt_mcat
      Dim you_ter As New GeoImpattiMassi.DatiYoungTerreno(db.rp2_dyt_ks) : you_ter.Attivo = db.rp2_dyt_mcat
      Dim you_rcc As New GeoImpattiMassi.DatiYoungRoccia(db.rp2_dyr_qc, db.rp2_dyr_kq) : you_rcc.Attivo = db.rp2_dyr_mcat
      Dim you_cls As New GeoImpattiMassi.DatiYoungCls(db.rp2_dyc_carm, db.rp2_dyc_fc, db.rp2_dyc_b, db.rp2_dyc_tc, db.rp2_dyc_kd) : you_cls.Attivo = db.rp2_dyc_mcat
      prg = New RelEParagrafo(rel)
      If String.Compare(lc, "en", True) = 0 Then
        prg.Inserisci("Following is a detailed analysis for each terrain type on which events were recorded:")
      Else
        prg.Inserisci("Segue l'analisi dettagliata per ciascun tipo di terreno su cui sono stati misurati eventi:")
      End If
      For j = 0 To lti.Count - 1
        prg = New RelEParagrafo(rel)
        prg.Inserisci("")
        prg = New RelEParagrafo(rel)
        Dim descr As String = db.te2_desc(lti(j))
        ' In a single-line If the Else binds to the inner If. So when the description is empty,
        ' English gives "Terrain type n" and Italian gives "Tipo terreno n", with n 1-based; a
        ' non-empty description is kept unchanged.
        If String.IsNullOrEmpty(descr) Then If String.Compare(lc, "en", True) = 0 Then descr = String.Format("Terrain type {0}", lti(j) + 1) Else descr = String.Format("Tipo terreno {0}", lti(j) + 1)
        If String.Compare(lc, "en", True) = 0 Then
          prg.Inserisci("Analysis of impacts - ")
        Else
          prg.Inserisci("Analisi impatti - ")
        End If
        prg.Inserisci(descr)
        ' The library writes the verification for one terrain group, using the models built above.
        GeoCadutaMassi3DRelazione.RelazioneVerificaImpatti(opz, ri.cm2_da, lti(j), opzi, kar_ter, kar_cls, ber_ter, you_ter, you_rcc, you_cls)
      Next
    End If
  End Sub
#End Region
#End Region
#Region "Funzioni"
  ''' <summary>
  ''' The stop type text from GeoCadutaMassi3D is upper-cased with the current culture's rules.
  ''' </summary>
  Function testo_arresto_(ByVal ta As GeoCadutaMassi3D.TipoArresto) As String
    Return GeoCadutaMassi3D.TestoArresto(ta).ToUpper
  End Function
#End Region
End Module
