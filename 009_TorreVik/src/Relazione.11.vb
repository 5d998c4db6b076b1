Option Strict Off
Option Explicit On

Imports MideVan
Imports MideVan.Sda
Imports TorreVik.FunzioniGrafiche

Partial Module Relazione

#Region "Capitoli"

  ''' <summary>
  ''' Fills the verification summary for every load case: one main table, then the optional panel
  ''' and anchor-reinforcement tables. grande selects long labels split over two header rows instead
  ''' of one row of abbreviations. coeff is added to every text height set here. On return strTot
  ''' holds the verdict text, verificato is True only when no check failed, and CAS1_casVer holds
  ''' one pass flag per case.
  ''' </summary>
  Public Sub Cap_RissVer(ByVal rl As RelRelazione, ByRef strTot As String, ByVal grande As Boolean, ByVal lc As String, ByVal con As UMisConvenzioni, ByVal coeff As Integer, ByRef verificato As Boolean)
    ' Fs takes the last argument of almost every RisultatiPerCaso call. Its value is printed only
    ' in the tieback steel cell, where it moves to the fourth argument position.
    Dim Fs As Double
    ' FsGeoTmpDrenato and FsGeoTmpNonDrenato receive the drained and undrained factors for bearing
    ' and sliding. The tieback cells reuse both of them after those columns have been printed for
    ' the same case.
    Dim FsGeoTmpDrenato As Double
    Dim FsGeoTmpNonDrenato As Double
    ' In the pile branch of the bearing column these two hold the compression and the tension
    ' factor, despite the drained and undrained wording. FsPalTmpNonDrenato also takes the last
    ' argument of the tieback anchorage call.
    Dim FsPalTmpDrenato As Double
    Dim FsPalTmpNonDrenato As Double
    ' FsStrupPal is the factor printed in most cells. Besides the RisultatiPerCaso calls, the
    ' lower-of-two selection and the fallback to 1 also assign it directly, so each cell shows
    ' whatever the last call or assignment of its own column left there.
    Dim FsStrupPal As Double
    ' The single As clause gives all five names the type RisultatoVerificaMuro. They are also
    ' tested directly in If statements, which compiles only because Option Strict Off permits the
    ' implicit conversion to Boolean.
    Dim risTmp, risTmpGeoDrenato, risTmpGeoNonDrenato, risTmpPalDrenato, risTmpPalNonDrenato As RisultatoVerificaMuro
    Dim opt As New OpzioniDisegno
    ' txt is assigned once below. It is passed only to the length cell of the overturning column.
    Dim txt As UMis.OpzTesto
    ' par, tab, rig and cel are working handles that are reassigned constantly. A new row is built
    ' on whatever table tab holds, and a new cell on whatever row rig holds, so the order of these
    ' reassignments decides where each piece of content lands.
    Dim par As RelEParagrafo
    Dim tab As RelETabella
    Dim cel As RelTabCella
    Dim rig As RelTabRiga

    ' StTLL is the plain text style. The other styles add colour, italics or a different size on
    ' top of a height.
    Dim StTLL As RelStileTes
    Dim Molto_grande, ST_TAGLIO, STILE_CLS_CSI, STILE_Ferro_CSI As RelStileTes
    Dim STILE_Fess_CSI As RelStileTes

    ' Despite the Fs prefix, these ten variables hold verdicts, not factors. Each takes the result
    ' of one structural check and serves only as a Select Case subject. The pile and panel
    ' sections reuse the foundation ones.
    Dim FsStrupFusPrFl, FsStrupFusTaglio, FsStrupFusTensCls, FsStrupFusTensAcc, FsStrupFusFess, FsStrupFonPrFl, FsStrupFonTaglio, FsStrupFonTensCls, FsStrupFonTensAcc, FsStrupFonFess As RisultatoVerificaMuro

    ' Molto_grande is used for the case-name cells. Its height is 8 + coeff, two below the header
    ' style (e.g. 10 against 12 with coeff = 2).
    Molto_grande = New RelStileTes
    Molto_grande.CarAltezza = 8 + coeff

    StTLL = New RelStileTes
    ' StTLL sets only the height. It is used for every header label, both section headings, the
    ' constrained-footing note and every "- - -" placeholder, so changing it resizes all of them
    ' together.
    StTLL.CarAltezza = 10 + coeff
    STILE_Fess_CSI = New RelStileTes
    STILE_Fess_CSI.CarAltezza = 12 + coeff

    ST_TAGLIO = New RelStileTes
    ST_TAGLIO.CarAltezza = 10 + coeff
    ST_TAGLIO.Corsivo = True

    STILE_CLS_CSI = New RelStileTes
    ' STILE_CLS_CSI and STILE_Ferro_CSI share height and slant and differ only in colour. A factor
    ' cell therefore changes colour between a pass and a failure, but never its size.
    STILE_CLS_CSI.CarAltezza = 10 + coeff
    STILE_CLS_CSI.Corsivo = False
    ' Red marks a failed check and green a passed one throughout the tables.
    STILE_CLS_CSI.CarColore = Color.Red

    STILE_Ferro_CSI = New RelStileTes
    STILE_Ferro_CSI.CarAltezza = 10 + coeff
    STILE_Ferro_CSI.Corsivo = False
    STILE_Ferro_CSI.CarColore = Color.Green

    Dim St_Allinea_Sin As New RelStileTes
    St_Allinea_Sin.Corsivo = True

    Dim Stile_Sicuro As New RelStileTes
    Stile_Sicuro.CarColore = Color.Green
    Dim Stile_Non_Sicuro As New RelStileTes
    Stile_Non_Sicuro.CarColore = Color.Red
    Dim Stile_Sicuro_Gr As New RelStileTes
    Stile_Sicuro_Gr.CarColore = Color.Green
    Dim Stile_Non_Sicuro_Gr As New RelStileTes
    Stile_Non_Sicuro_Gr.CarColore = Color.Red

    ' This is the only assignment to txt, so every length printed through Inserisci in this
    ' routine uses the same default text options.
    txt = UMis.OpzTesto.Predefinito

    ' Column rule: every header cell below has the same guard as its data cell in the per-case
    ' loop, and as its second-row cell when grande is set. Changing a condition in one place and
    ' not the others puts every later column under the wrong heading.
    tab = New RelETabella(rl)
    ' This first row of tab is the header row. Its cells are created in column order, and the
    ' second header row and each case row must create their cells in that same order.
    rig = New RelTabRiga(tab)
    cel = New RelTabCella(rig)


    ' grande changes only the wording. With it, this row holds the first half of a long label and
    ' a second row holds the rest. Without it, each column gets one abbreviated label and no
    ' second row is built.
    If grande Then
      ' lin_txt_ is given the Italian, English and French wording followed by lc, which is passed
      ' on to choose the wording shown.
      cel.Inserisci(lin_txt_(" caso di ", " load ", " cas de ", lc), StTLL)
    Else
      cel.Inserisci(lin_txt_("c.carico", "lo.case", "cas", lc), StTLL)
    End If
    ' In every cell of this routine StileCrea runs before any Stile property is set.
    cel.StileCrea()
    ' First-row header cells drop their bottom rule and second-row cells drop their top rule, so
    ' in grande mode the two rows read as one heading.
    cel.Stile.RigaInf = False
    ' The light grey background marks header cells. No data cell in this routine sets a background
    ' colour.
    cel.Stile.SfoColore = Color.LightGray


    cel = New RelTabCella(rig)
    ' The bearing column shows geotechnical bearing capacity when there are no piles, or with
    ' piles when ParIndiceStringa(3) of the first global parameter set is 1. Otherwise it shows
    ' pile axial resistance. The same test is repeated for the second header row and for the data
    ' cells.
    If Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1) Then
      If grande Then
        cel.Inserisci(lin_txt_(" capacità ", " bearing ", " capacité ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("cap.port.", "be.cap.", "portance", lc), StTLL)
      End If
    Else
      If grande Then
        cel.Inserisci(lin_txt_(" resistenza ", " resistance ", " résistance ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("res.ass.", "ax.res.", "res.ax.", lc), StTLL)
      End If
    End If
    cel.StileCrea()
    cel.Stile.RigaInf = False
    cel.Stile.SfoColore = Color.LightGray


    cel = New RelTabCella(rig)
    ' With piles the sliding column becomes pile transverse resistance.
    If Not ESG1_pali_si Then
      If grande Then
        cel.Inserisci(lin_txt_(" scorrimento ", " sliding ", " glissement ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("scor.", "slid.", "glis.", lc), StTLL)
      End If
    Else
      If grande Then
        cel.Inserisci(lin_txt_(" resistenza ", " resistance ", " résistance ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("res.tras.", "tr.res.", "res.tras.", lc), StTLL)
      End If
    End If
    cel.StileCrea()
    cel.Stile.RigaInf = False
    cel.Stile.SfoColore = Color.LightGray

    ' Overturning has a column only without piles and without VINC1_Si. The guards in the second
    ' header row and in the data loop must stay identical.
    If Not ESG1_pali_si AndAlso Not VINC1_Si Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" ribaltamento ", " overturning ", " rénversement ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("rib.", "overt.", "rénv.", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If

    ' Global stability has no guard in either header row or in the data loop, so this column
    ' appears under the same heading whatever the wall type, piles or constraints.
    cel = New RelTabCella(rig)
    If grande Then
      cel.Inserisci(lin_txt_(" stabilità ", " overall ", " stabilité ", lc), StTLL)
    Else
      cel.Inserisci(lin_txt_("st.gl.", " ov.st.", "st.ge.", lc), StTLL)
    End If
    cel.StileCrea()
    cel.Stile.RigaInf = False
    cel.Stile.SfoColore = Color.LightGray

    'fusto
    cel = New RelTabCella(rig)
    If grande Then
      cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
    Else
      cel.Inserisci(lin_txt_("fustoM", "stemM", "voileM", lc), StTLL)
    End If
    cel.StileCrea()
    cel.Stile.RigaInf = False
    cel.Stile.SfoColore = Color.LightGray
    cel = New RelTabCella(rig)
    If grande Then
      cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
    Else
      cel.Inserisci(lin_txt_("fustoT", "stemS", "voileT", lc), StTLL)
    End If
    cel.StileCrea()
    cel.Stile.RigaInf = False
    cel.Stile.SfoColore = Color.LightGray
    ' The stem concrete-stress and steel-stress columns exist only for a_ca walls. The stem crack
    ' column also needs FEM_temp_verfes_fu.
    If ESG1_tipo = Tipo_Muro.a_ca Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fustoT.cls", "stemConc.str.", "voileC.béton", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    ' This is a separate a_ca test for the steel-stress column. Each stress column has its own If
    ' here, in the second header row and in the data loop, and all three copies must change
    ' together.
    If ESG1_tipo = Tipo_Muro.a_ca Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fustoT.acc", "stemSteel.str.", "voileC.acier", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    If ESG1_tipo = Tipo_Muro.a_ca AndAlso FEM_temp_verfes_fu Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fustoFess.", "stemCrack.", "voileFiss.", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If

    'fondazione
    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fond.M", "foot.M", "seme.M", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    ' Footing shear is shown for every wall type except a_muratura, which gets it only when
    ' FEM_temp_vertag_tamu is set.
    If ESG1_tipo <> Tipo_Muro.a_muratura OrElse (ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu) Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fond.T", "foot.S", "seme.T", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fond.T.cls", "foot.Conc.str.", "seme.C.béton", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("fond.T.acc", "foot.Steel.str.", "seme.C.acier", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
      If FEM_temp_verfes_fo Then
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("fond.Fess.", "foot.Crack.", "seme.Fiss.", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
      End If
    End If

    ' Pile structural columns need piles and FEM_temp_pali_mod = 2. Bending and shear columns
    ' appear if any pile is elica_continua, infisso or trivellato. Any micropalo adds one stress
    ' column, and both groups can appear together.
    If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
      ' NumeroPaliTipo is queried per pile type wherever this guard appears. In the data loop that
      ' means once for every case row.
      If NumeroPaliTipo(Tipo_Palo.elica_continua) > 0 OrElse NumeroPaliTipo(Tipo_Palo.infisso) > 0 OrElse NumeroPaliTipo(Tipo_Palo.trivellato) > 0 Then
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("pali.M.", "piles.M.", "pieux.M.", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("pali.T.", "piles.S.", "pieux.T.", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      ' With micropiles only, the pile section adds just the stress column. With none of the four
      ' listed types, it adds nothing, even when FEM_temp_pali_mod = 2.
      If NumeroPaliTipo(Tipo_Palo.micropalo) > 0 Then
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("pali.S.", "piles.S.", "pieux.S.", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
      End If
    End If
    ' Tiebacks add two columns, steel then anchorage, in the same order as the data cells.
    If ESG1_tirt_si Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" tirante ", " tieback ", " tirant ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("tir.acc.", "tie.steel", "tir.acier", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" tirante ", " tieback ", " tirant ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("tir.anc.", "tie.anc.", "tir.scel.", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If
    ' The key adds one column, filled last in each case row.
    If ESG1_dent_si Then
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" dente ", " key ", " bêche ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("dnt.", "key", "bêc.", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
    End If

    ' The second header row exists only in grande mode, and each cell completes the label of the
    ' column above it. " . " fills columns with nothing more to say, so the cell count still
    ' matches the first row.
    If grande Then
      ' rig now points to the second row, so every cell created until the data loop belongs to it.
      rig = New RelTabRiga(tab)
      cel = New RelTabCella(rig)
      cel.Inserisci(lin_txt_(" carico ", " case ", " charge ", lc), StTLL)
      cel.StileCrea()
      ' Second-row labels are left-aligned. First-row cells get no alignment setting here.
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray

      cel = New RelTabCella(rig)
      ' " portante " completes " capacità " and " assiale " completes " resistenza ", so this test
      ' must stay the same as the bearing header test above it.
      If Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1) Then
        cel.Inserisci(lin_txt_(" portante ", " capacity ", " portante ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_(" assiale ", " (axial) ", " (axiale) ", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray

      cel = New RelTabCella(rig)
      If Not ESG1_pali_si Then
        cel.Inserisci(lin_txt_(" . ", " . ", " . ", lc), StTLL)
      Else
        ' With piles, " trasversale " completes the " resistenza " label of the pile transverse
        ' column. Without piles, the sliding label needs no second line.
        cel.Inserisci(lin_txt_(" trasversale ", " transversal ", " trasversal ", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray

      ' Same guard as the overturning header cell. The filler keeps one second-row cell under that
      ' column whenever the column exists.
      If Not ESG1_pali_si AndAlso Not VINC1_Si Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" . ", " . ", " . ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If

      cel = New RelTabCella(rig)
      cel.Inserisci(lin_txt_(" globale ", " stability ", " stabilité ", lc), StTLL)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray

      'fusto
      cel = New RelTabCella(rig)
      ' Each of these second-row labels names the check that the generic " FS strutturale " above
      ' it stands for, in the same order as the first row.
      cel.Inserisci(lin_txt_(" Fusto(presso-flessione) ", " Stem (bending in compression) ", " Voile (moment fléchissant) ", lc), StTLL)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray

      cel = New RelTabCella(rig)
      cel.Inserisci(lin_txt_(" Fusto(taglio)", " Stem (shear) ", " Voile (eff.tranchant) ", lc), StTLL)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
      cel.Stile.RigaInf = False
      cel.Stile.RigaSup = False
      cel.Stile.SfoColore = Color.LightGray
      If ESG1_tipo = Tipo_Muro.a_ca Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fusto(tensione cls)", " conc. stress limit ", " Voile(contrainte béton)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo = Tipo_Muro.a_ca Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fusto(tensione acciaio)", " steel stress limit ", " Voile(contrainte acier)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo = Tipo_Muro.a_ca AndAlso FEM_temp_verfes_fu Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fusto(apertura fessure)", " crack opening ", " Voile(ouverture des fissures) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If

      'fondazione 
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fondazione(flessione) ", " Footing (bending) ", " Semelle (moment fléchissant) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo <> Tipo_Muro.a_muratura OrElse (ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu) Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fondazione(taglio) ", " Footing (shear) ", " Semelle (eff.tranchant) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fondazione(tensione cls)", " conc. stress limit ", " Semelle(contrainte béton)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Fondazione(tensione acciaio)", " steel stress limit ", " Semelle(contrainte acier)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        If FEM_temp_verfes_fo Then
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" Fondazione(apertura fessure)", " crack opening ", " Semelle(ouverture des fissures) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
        End If
      End If

      ' These pile guards repeat the first-row pile guards exactly. Bending and shear come first,
      ' then the micropile stress label.
      If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
        If NumeroPaliTipo(Tipo_Palo.elica_continua) > 0 OrElse NumeroPaliTipo(Tipo_Palo.infisso) > 0 OrElse NumeroPaliTipo(Tipo_Palo.trivellato) > 0 Then
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" Pali(flessione) ", " Piles (bending) ", " Pieux (moment fléchissant) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" Pali(taglio) ", " Piles (shear) ", " Pieux (eff.tranchant) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
        End If
        If NumeroPaliTipo(Tipo_Palo.micropalo) > 0 Then
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" Pali(tens.id.) ", " Piles (stress) ", " Pieux (contrainte) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
        End If
      End If
      ' The two tieback labels are left-aligned like the rest of the second row and complete the
      ' two " tirante " headings in steel-then-anchor order.
      If ESG1_tirt_si Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" (acciaio) ", " (steel) ", " (acier) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" (ancoraggio) ", " (anchor) ", " (ancrage) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
      If ESG1_dent_si Then
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" . ", " . ", " . ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray
      End If
    End If


    ' CASI_Nver collects 1-based case numbers, one entry per failed check, so a case failing three
    ' checks is added three times. Duplicates are removed only at the end. The panel and anchor
    ' tables add to the same list, so a case can be reported as failing through them alone.
    Dim CASI_Nver As New SdaVetInteri
    ' With CAS1_num = 0 this loop does not run, so the table holds only header rows. CASI_Nver
    ' stays empty unless the panel or anchor loops add to it, and those loops also run over
    ' CAS1_num, so the wall is then reported as verified.
    For i As Integer = 0 To CAS1_num - 1
      ' Every case gets exactly one row in the main table, unlike the panel and anchor tables,
      ' which skip cases.
      rig = New RelTabRiga(tab)

      ' First cell of each case row: the 1-based case number, the case name and the case type.
      cel = New RelTabCella(rig)
      ' In data cells the style is created and centred before any text is inserted. Header cells
      ' insert their text first and create the style after.
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
      ' For case index 0 the text begins with "1 - " and then the name. Numbering is 1-based to
      ' match the numbers stored in CASI_Nver.
      cel.Inserisci((i + 1).ToString & " - " & CAS1_nome(i), Molto_grande)
      ' Here the case type goes through the two-argument lin_txt_. The panel and anchor tables
      ' print CAS1_tipo(i).ToString instead.
      cel.Inserisci("(" & lin_txt_(CAS1_tipo(i), lc) & ")", Molto_grande)

      ' The bearing cell is created before the branch because both branches fill it.
      cel = New RelTabCella(rig)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro

      'CAPACITA' PORTANTE
      If Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1) Then
        ' Both the drained and the undrained check are fetched. The shown FS is the lower of the
        ' two when both results convert to True, or the only one that does. For example, drained
        ' 2.35 and undrained 1.80 show 1.8. With Option Strict Off an enum result converts to True
        ' when its value is non-zero.
        risTmpGeoDrenato = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteDrenata, i, , FsGeoTmpDrenato, Fs)
        risTmpGeoNonDrenato = RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteNonDrenata, i, , FsGeoTmpNonDrenato, Fs)
        If risTmpGeoDrenato Then
          If risTmpGeoNonDrenato Then
            FsStrupPal = Math.Min(FsGeoTmpDrenato, FsGeoTmpNonDrenato)
          Else
            FsStrupPal = FsGeoTmpDrenato
          End If
        ElseIf risTmpGeoNonDrenato Then
          FsStrupPal = FsGeoTmpNonDrenato
        Else
          ' When neither result converts to True, the FS falls back to 1. The colour and the
          ' failure listing still follow the combined verdict below.
          FsStrupPal = 1
        End If
        ' Only the combined verdict decides the colour, whether the case is listed as failing, and
        ' whether "- - -" replaces the number.
        risTmp = CombinaTipoRisultati(risTmpGeoDrenato, risTmpGeoNonDrenato)
        Select Case risTmp
          Case RisultatoVerificaMuro.Superata
            ' Math.Round to two decimals rounds an exact midpoint to the even digit by default.
            ' ToString then formats with the current culture, so the decimal separator can be a
            ' comma.
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            ' i + 1 is stored rather than i, so the list matches the printed case numbers and the
            ' CAS1_casVer lookup at the end.
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            ' Any verdict other than Superata or NonSuperata, Nessuno among them, shows "- - -" in
            ' the plain style and leaves the case off the failure list for this column.
            cel.Inserisci("- - -", StTLL)
        End Select
      Else
        '-PALO-
        risTmpPalDrenato = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, i, , FsPalTmpDrenato, Fs)
        risTmpPalNonDrenato = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, i, , FsPalTmpNonDrenato, Fs)
        If risTmpPalDrenato Then
          If risTmpPalNonDrenato Then
            FsStrupPal = Math.Min(FsPalTmpDrenato, FsPalTmpNonDrenato)
          Else
            FsStrupPal = FsPalTmpDrenato
          End If
        ElseIf risTmpPalNonDrenato Then
          FsStrupPal = FsPalTmpNonDrenato
        Else
          FsStrupPal = 1
        End If

        risTmp = CombinaTipoRisultati(risTmpPalDrenato, risTmpPalNonDrenato)
        Select Case risTmp
          Case RisultatoVerificaMuro.Superata
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

      End If


      'TAGLIO
      If Not ESG1_pali_si Then
        ' The sliding cell is created before the constrained-footing test, so the column always
        ' has a cell in this row, whether it holds a factor or the note.
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' With a constrained footing no check is made. The cell shows a note instead, and the case
        ' is not added to the failures for this column.
        If FEM_temp_fndbloc Then
          cel.Inserisci(lin_txt_("fondazione", "footing", "semelle", lc), StTLL)
          cel.ACapo()
          cel.Inserisci(lin_txt_("bloccata", "constrained", "bloqué", lc), StTLL)
          risTmp = RisultatoVerificaMuro.Nessuno
        Else
          ' Sliding uses the same lower-of-two rule as bearing and overwrites the geotechnical
          ' temporaries. For example, drained 1.45 and undrained 1.30, both converting to True,
          ' show 1.3.
          risTmpGeoDrenato = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoDrenato, i, , FsGeoTmpDrenato, Fs)
          risTmpGeoNonDrenato = RisultatiPerCaso(TipoVerificaMuro.GeoScorrimentoNonDrenato, i, , FsGeoTmpNonDrenato, Fs)
          If risTmpGeoDrenato Then
            If risTmpGeoNonDrenato Then
              FsStrupPal = Math.Min(FsGeoTmpDrenato, FsGeoTmpNonDrenato)
            Else
              FsStrupPal = FsGeoTmpDrenato
            End If
          ElseIf risTmpGeoNonDrenato Then
            FsStrupPal = FsGeoTmpNonDrenato
          Else
            FsStrupPal = 1
          End If
          risTmp = CombinaTipoRisultati(risTmpGeoDrenato, risTmpGeoNonDrenato)
          Select Case risTmp
            Case RisultatoVerificaMuro.Superata
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            Case RisultatoVerificaMuro.NonSuperata
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      Else
        ' Under piles this is the transverse column. Its cell is also created before the
        ' constrained-footing test, so the column count does not change.
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' Same constrained-footing rule for the pile transverse column.
        If FEM_temp_fndbloc Then
          cel.Inserisci(lin_txt_("fondazione", "footing", "semelle", lc), StTLL)
          cel.ACapo()
          cel.Inserisci(lin_txt_("bloccata", "constrained", "bloqué", lc), StTLL)
          risTmp = RisultatoVerificaMuro.Nessuno
        Else
          ' With piles the transverse resistance is a single check, so there is no lower-of-two
          ' step here.
          risTmp = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, i, , FsStrupPal, Fs)
          Select Case risTmp
            Case RisultatoVerificaMuro.Superata
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            Case RisultatoVerificaMuro.NonSuperata
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      End If

      'RIBALTAMENTO
      Dim sm, fs0 As Double
      ' This guard matches the overturning header cell in both rows. With piles or VINC1_Si the
      ' row gets no cell here at all, not an empty one.
      If Not ESG1_pali_si AndAlso Not VINC1_Si Then
        ' FsStrupPal is the shared FS output for most checks and each RisultatiPerCaso call
        ' overwrites it, so every cell must print it before the next call.
        risTmp = RisultatiPerCaso(TipoVerificaMuro.GeoRibaltamento, i, , FsStrupPal, Fs)
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        Select Case risTmp
          Case RisultatoVerificaMuro.Superata
            ' sm is the largest resultant of RIS_def_Ori and RIS_def_Ver over nodes 1 to
            ' f2d.fem_nnod for this case. For example, components 0.003 and 0.004 give 0.005. sm
            ' stays 0 when there are no nodes. It is computed and printed only when the check
            ' passes.
            sm = 0
            For k As Integer = 1 To f2d.fem_nnod
              ' RIS_def_Ori and RIS_def_Ver are indexed by node first and case second. The loop
              ' starts at node 1, so index 0 of the first dimension is not read here.
              fs0 = Math.Sqrt(RIS_def_Ori(k, i) * RIS_def_Ori(k, i) + RIS_def_Ver(k, i) * RIS_def_Ver(k, i))
              sm = Math.Max(sm, fs0)
            Next
            ' A passing cell stacks three lines: the stability word, the rounded factor, and the
            ' maximum displacement in brackets.
            cel.Inserisci(lin_txt_(" Stabile", " Stable", " En équilibre", lc), STILE_Ferro_CSI)
            cel.ACapo()
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            cel.ACapo()
            cel.Inserisci("(s.max.=", STILE_Ferro_CSI)
            ' Printed as a length using the conventions in con and the default text options in
            ' txt.
            cel.Inserisci(sm, UMisConvenzioni.Tipologia.Lunghezza, con, txt, STILE_Ferro_CSI)
            cel.Inserisci(")", STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            ' A failing cell shows only the word and the rounded factor. The displacement maximum
            ' is neither computed nor printed.
            cel.Inserisci(lin_txt_(" Instabile ", " Unstable", " Instable", lc), STILE_CLS_CSI)
            cel.ACapo()
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If



      'STAB GLOBALE
      cel = New RelTabCella(rig)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
      ' Global stability is checked for every case, with the result in risTmp and the factor in
      ' FsStrupPal.
      risTmp = RisultatiPerCaso(TipoVerificaMuro.GeoStabilitaGlobale, i, , FsStrupPal, Fs)
      Select Case risTmp
        Case RisultatoVerificaMuro.Superata
          ' The geotechnical, tieback and key columns print the rounded factor with no ±100 clamp,
          ' unlike the structural columns below.
          cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
        Case RisultatoVerificaMuro.NonSuperata
          cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
          CASI_Nver.Aggiungi(i + 1)
        Case Else
          cel.Inserisci("- - -", StTLL)
      End Select

      'fusto
      '1 pf
      cel = New RelTabCella(rig)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
      ' The verdict goes to FsStrupFusPrFl and the factor to FsStrupPal. Only the verdict selects
      ' the branch, and the clamps inside each branch test only the factor.
      FsStrupFusPrFl = RisultatiPerCaso(TipoVerificaMuro.FustoPressoFlessione, i, , FsStrupPal, Fs)
      Select Case FsStrupFusPrFl
        Case RisultatoVerificaMuro.Superata
          ' Only the text is clamped. An FS above 100 (e.g. 250.3) prints as "> 100" on a pass,
          ' and one below -100 prints as "< -100" on a failure. The colour still follows the
          ' verdict, and all other values are rounded to two decimals.
          If FsStrupPal > 100 Then
            cel.Inserisci("> 100", STILE_Ferro_CSI)
          Else
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
          End If
        Case RisultatoVerificaMuro.NonSuperata
          If FsStrupPal < -100 Then
            cel.Inserisci("< -100", STILE_CLS_CSI)
          Else
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
          End If
          ' The case is added on every failure of this column, including when the text was clamped
          ' to "< -100".
          CASI_Nver.Aggiungi(i + 1)
        Case Else
          cel.Inserisci("- - -", StTLL)
      End Select

      '2 taglio
      cel = New RelTabCella(rig)
      cel.StileCrea()
      cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
      ' Stem shear follows the same clamp, colour and failure rules as stem bending, with its
      ' verdict kept in FsStrupFusTaglio.
      FsStrupFusTaglio = RisultatiPerCaso(TipoVerificaMuro.FustoTaglio, i, , FsStrupPal, Fs)
      Select Case FsStrupFusTaglio
        Case RisultatoVerificaMuro.Superata
          If FsStrupPal > 100 Then
            cel.Inserisci("> 100", STILE_Ferro_CSI)
          Else
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
          End If
        Case RisultatoVerificaMuro.NonSuperata
          If FsStrupPal < -100 Then
            cel.Inserisci("< -100", STILE_CLS_CSI)
          Else
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
          End If
          CASI_Nver.Aggiungi(i + 1)
        Case Else
          cel.Inserisci("- - -", StTLL)
      End Select

      '3 tens clas
      If ESG1_tipo = Tipo_Muro.a_ca Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The stem stress and crack cells are guarded by the same a_ca tests as their headers in
        ' both header rows, so each a_ca row gets two or three extra cells here.
        FsStrupFusTensCls = RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimCls, i, , FsStrupPal, Fs)
        Select Case FsStrupFusTensCls
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '4 tens ferr
      If ESG1_tipo = Tipo_Muro.a_ca Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        FsStrupFusTensAcc = RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimAcciaio, i, , FsStrupPal, Fs)
        Select Case FsStrupFusTensAcc
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '5 fess
      If ESG1_tipo = Tipo_Muro.a_ca AndAlso FEM_temp_verfes_fu Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' FEM_temp_verfes_fu controls only this column. The two a_ca stress columns above appear
        ' without it.
        FsStrupFusFess = RisultatiPerCaso(TipoVerificaMuro.FustoFessure, i, , FsStrupPal, Fs)
        Select Case FsStrupFusFess
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If
      'fondazione 

      '1 pf
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' Footing bending, concrete and steel share the a_ca or a_fusmur_fonca guard. Footing
        ' shear below uses the masonry rule instead, so an a_muratura wall with
        ' FEM_temp_vertag_tamu shows footing shear but no footing bending.
        FsStrupFonPrFl = RisultatiPerCaso(TipoVerificaMuro.FondPressoFlessione, i, , FsStrupPal, Fs)
        Select Case FsStrupFonPrFl
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '2 taglio
      If ESG1_tipo <> Tipo_Muro.a_muratura OrElse (ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu) Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The footing shear verdict is kept in FsStrupFonTaglio, which the pile columns later
        ' overwrite after this cell has been filled.
        FsStrupFonTaglio = RisultatiPerCaso(TipoVerificaMuro.FondTaglio, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTaglio
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '3 tens clas
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' Footing concrete and steel stress use the same clamp and colour rules as the stem
        ' columns.
        FsStrupFonTensCls = RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimCls, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTensCls
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '4 tens ferr
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        FsStrupFonTensAcc = RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimAcciaio, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTensAcc
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '5 fess
      If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
        If FEM_temp_verfes_fo Then
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The footing crack column needs both the wall-type test and FEM_temp_verfes_fo, in the
          ' same nesting as its two header cells.
          FsStrupFonFess = RisultatiPerCaso(TipoVerificaMuro.FondFessure, i, , FsStrupPal, Fs)
          Select Case FsStrupFonFess
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      End If

      ' Same guards as the pile header columns. The footing result variables are reused here to
      ' hold the pile results.
      If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
        If NumeroPaliTipo(Tipo_Palo.elica_continua) > 0 OrElse NumeroPaliTipo(Tipo_Palo.infisso) > 0 OrElse NumeroPaliTipo(Tipo_Palo.trivellato) > 0 Then

          '1 f
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The pile bending verdict is stored in FsStrupFonPrFl, replacing the footing bending
          ' verdict of the same case, which is already printed by then.
          FsStrupFonPrFl = RisultatiPerCaso(TipoVerificaMuro.PaloPressoFlessione, i, , FsStrupPal, Fs)
          Select Case FsStrupFonPrFl
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select

          '2 t
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The pile shear verdict likewise replaces the footing shear verdict in
          ' FsStrupFonTaglio.
          FsStrupFonTaglio = RisultatiPerCaso(TipoVerificaMuro.PaloTaglio, i, , FsStrupPal, Fs)
          Select Case FsStrupFonTaglio
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
        If NumeroPaliTipo(Tipo_Palo.micropalo) > 0 Then
          'tens
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The micropile stress verdict goes into FsStrupFonTaglio as well, the same variable as
          ' the pile shear verdict just above.
          FsStrupFonTaglio = RisultatiPerCaso(TipoVerificaMuro.PaloTensioneIdeale, i, , FsStrupPal, Fs)
          Select Case FsStrupFonTaglio
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      End If

      ' Steel first, then anchorage, matching the header order.
      If ESG1_tirt_si Then
        ' Each tieback cell keeps its verdict in its own local variable rather than in risTmp.
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' For the tieback steel check the printed FS is Fs. FsGeoTmpDrenato takes the last
        ' argument position, which Fs takes in the other calls.
        Dim risTmpTirantiAcc As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.TiranteAcciaio, i, , Fs, FsGeoTmpDrenato)
        Select Case risTmpTirantiAcc
          Case RisultatoVerificaMuro.Superata
            ' The tieback steel factor is taken from Fs, and since there is no clamp here, a large
            ' factor prints in full.
            cel.Inserisci(Math.Round(Fs, 2).ToString, STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            cel.Inserisci(Math.Round(Fs, 2).ToString, STILE_CLS_CSI)
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

        ' The anchorage call overwrites FsGeoTmpNonDrenato, the undrained sliding factor of this
        ' case, which has already been printed in the sliding column.
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The anchorage check prints FsGeoTmpNonDrenato, the fourth argument, not FsStrupPal.
        Dim risTmpTirantiSfil As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.TiranteBulbo, i, , FsGeoTmpNonDrenato, FsPalTmpNonDrenato)
        Select Case risTmpTirantiSfil
          Case RisultatoVerificaMuro.Superata
            cel.Inserisci(Math.Round(FsGeoTmpNonDrenato, 2).ToString, STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            cel.Inserisci(Math.Round(FsGeoTmpNonDrenato, 2).ToString, STILE_CLS_CSI)
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

      '11 dente
      If ESG1_dent_si Then
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The key column is the last cell of each row. A failure here still adds only one more
        ' entry for this case to CASI_Nver.
        risTmp = RisultatiPerCaso(TipoVerificaMuro.Dente, i, , FsStrupPal, Fs)
        Select Case risTmp
          Case RisultatoVerificaMuro.Superata
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
          Case RisultatoVerificaMuro.NonSuperata
            cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select
      End If

    Next

#Region "Caso A: ripeti"
    ' The panel table is a separate table with its own heading paragraph. tab is reassigned, so
    ' the rows below go into it and not into the main table.
    If ESG1_tipo = Tipo_Muro.a_ca AndAlso fe_armT_si Then

      ' The heading paragraph is created in rl before the new table.
      par = New RelEParagrafo(rl)
      par.Inserisci(lin_txt_("--- verifiche pannello: ---", "--- panel verifications: ---", "--- vérification du panneau: ---", lc), StTLL)
      tab = New RelETabella(rl)
      rig = New RelTabRiga(tab)
      ' The panel table repeats the case column of the main table, followed by four fixed check
      ' columns and an optional crack column.
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" caso di ", " load ", " cas de ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("c.carico", "l.case", "cas", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray

      'Flessione Ali 2
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("aliM", "flangeM", "semelleM", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
      'Taglio Ali 2
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("aliT", "flangeT", "semelleT", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
      'Tens Cls Ali 2
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("T.cls", "conc.str.", "C.béton", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
      'Tens Ac Ali 2
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("T.acc", "steel.str.", "C.acier", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray
      'Fessurazione Ali 2    
      If FEM_temp_verfes_ap Then
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("Fess.", "Crack.", "Fiss.", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
      End If

      If grande Then
        ' rig moves to the panel table's second header row, which exists only in grande mode, as
        ' in the main table.
        rig = New RelTabRiga(tab)
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" carico ", " case ", " charge ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        'Flessione Ali 2
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Ali(flessione) ", " Flange (bending) ", " Semelle (moment) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        'Taglio Ali 2
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Ali(taglio)", " Flange (shear) ", " Semelle (tranchant) ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        'Tensione Cls Ali 2
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Tensione(cls)", " conc. stress limit ", " Contrainte(béton)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        'Tensione Acc Ali 2
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" Tensione(acciaio)", " steel stress limit ", " Contrainte(acier)", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        'Fessurazione Ali 2
        If FEM_temp_verfes_ap Then
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" apertura Fessure", " crack opening ", " ouverture des fissures ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
        End If

      End If

      ' The loop index is the case index, so the printed numbers keep their gaps when cases are
      ' skipped. For example, with five cases where cases 2 and 4 are skipped, the rows read 1, 3
      ' and 5.
      For i As Integer = 0 To CAS1_num - 1

        ' A case gets a panel row only when at least one of the five panel results converts to
        ' True. Cases with none are skipped, so the panel table can have fewer rows than there are
        ' load cases.
        If Not RisultatiPerCaso(TipoVerificaMuro.AliCAPPressoFlessione, i) AndAlso _
           Not RisultatiPerCaso(TipoVerificaMuro.AliCAPTaglio, i) AndAlso _
           Not RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimCls, i) AndAlso _
           Not RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimAcciaio, i) AndAlso _
           Not RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, i) Then
          Continue For
        End If

        ' A new row is built only after the skip test, so skipped cases leave no empty row in the
        ' panel table.
        rig = New RelTabRiga(tab)

        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The case cell is built as in the main table, with the name in the smaller Molto_grande
        ' style.
        cel.Inserisci((i + 1).ToString & " - " & CAS1_nome(i), Molto_grande)
        cel.Inserisci("(" & CAS1_tipo(i).ToString & ")", Molto_grande)

        'Flessione Ali 2
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        ' The panel verdicts reuse the footing verdict variables, whose values for this case were
        ' printed in the main loop before this table was built.
        FsStrupFonPrFl = RisultatiPerCaso(TipoVerificaMuro.AliCAPPressoFlessione, i, , FsStrupPal, Fs)
        Select Case FsStrupFonPrFl
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            ' A panel failure adds the same 1-based number as any main-table failure for this
            ' case. Duplicates are removed only at the end.
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

        'Taglio Ali 2
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        FsStrupFonTaglio = RisultatiPerCaso(TipoVerificaMuro.AliCAPTaglio, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTaglio
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

        'Tensione Cls Ali 2
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        FsStrupFonTensCls = RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimCls, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTensCls
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

        'Tensione Acc Ali 2
        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        FsStrupFonTensAcc = RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimAcciaio, i, , FsStrupPal, Fs)
        Select Case FsStrupFonTensAcc
          Case RisultatoVerificaMuro.Superata
            If FsStrupPal > 100 Then
              cel.Inserisci("> 100", STILE_Ferro_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
            End If
          Case RisultatoVerificaMuro.NonSuperata
            If FsStrupPal < -100 Then
              cel.Inserisci("< -100", STILE_CLS_CSI)
            Else
              cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
            End If
            CASI_Nver.Aggiungi(i + 1)
          Case Else
            cel.Inserisci("- - -", StTLL)
        End Select

        'Fessurazione Ali 2
        If FEM_temp_verfes_ap Then
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The panel crack cell is built only when FEM_temp_verfes_ap is set, matching its header
          ' cells.
          FsStrupFonFess = RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, i, , FsStrupPal, Fs)
          Select Case FsStrupFonFess
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      Next
    End If

#End Region

#Region "ARMATURA FISSAGGIO PANNELLO CA"
    ' The anchor-reinforcement table is also separate, with its own heading. It is built only for
    ' a_ca walls with fe_armF_anccos_si set.
    If ESG1_tipo = Tipo_Muro.a_ca AndAlso fe_armF_anccos_si Then

      ' This heading paragraph goes into rl ahead of the anchor table.
      par = New RelEParagrafo(rl)
      par.Inserisci(lin_txt_("--- verifiche armatura fissaggio: ---", "--- anchor reinforcements verifications: ---", "--- justification des armatures d'ancrage: ---", lc), StTLL)
      ' tab is reassigned again, so every row created from here on goes to the anchor table and
      ' the panel table is left as built.
      tab = New RelETabella(rl)
      rig = New RelTabRiga(tab)
      cel = New RelTabCella(rig)
      If grande Then
        cel.Inserisci(lin_txt_(" caso di ", " load ", " cas de ", lc), StTLL)
      Else
        cel.Inserisci(lin_txt_("c.carico", "l.case", "cas", lc), StTLL)
      End If
      cel.StileCrea()
      cel.Stile.RigaInf = False
      cel.Stile.SfoColore = Color.LightGray

      ' Tension columns: two (first and second tension column) when both alfa and beta are set,
      ' one when only one of them is set, none otherwise. The second header row and the data cells
      ' repeat this nesting exactly.
      If fe_armF_anccos_arm_a_si Then
        If fe_armF_anccos_arm_a_alfa_si OrElse fe_armF_anccos_arm_a_beta_si Then
          If fe_armF_anccos_arm_a_alfa_si AndAlso fe_armF_anccos_arm_a_beta_si Then
            cel = New RelTabCella(rig)
            If grande Then
              cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
            Else
              cel.Inserisci(lin_txt_("tiro (spinotto)", "tension (splitting)", "traction (barre)", lc), StTLL)
            End If
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
            cel = New RelTabCella(rig)
            If grande Then
              cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
            Else
              cel.Inserisci(lin_txt_("tiro (barre)", "tension (rebar)", "contrainte (barres)", lc), StTLL)
            End If
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
          Else
            cel = New RelTabCella(rig)
            If grande Then
              cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
            Else
              cel.Inserisci(lin_txt_("tiro", "tension", "traction", lc), StTLL)
            End If
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Color.LightGray
          End If
        End If
      End If

      ' The shear pair depends only on fe_armF_anccos_arm_b_si. When set, it always adds two
      ' columns, stirrups then bars.
      If fe_armF_anccos_arm_b_si Then
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("taglio (staffe)", "shear (stirrup)", "tranchant (étriers)", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
        cel = New RelTabCella(rig)
        If grande Then
          cel.Inserisci(lin_txt_(" FS strutturale ", " structural SF ", " CS structurél ", lc), StTLL)
        Else
          cel.Inserisci(lin_txt_("taglio (barre)", "shear (rebar)", "tranchant (barres)", lc), StTLL)
        End If
        cel.StileCrea()
        cel.Stile.RigaInf = False
        cel.Stile.SfoColore = Color.LightGray
      End If

      If grande Then
        ' As in the other tables, the anchor table's second header row exists only in grande mode.
        rig = New RelTabRiga(tab)
        cel = New RelTabCella(rig)
        cel.Inserisci(lin_txt_(" carico ", " case ", " charge ", lc), StTLL)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        cel.Stile.RigaInf = False
        cel.Stile.RigaSup = False
        cel.Stile.SfoColore = Color.LightGray

        ' Must mirror the nesting of the first header row so the label count matches the columns.
        If fe_armF_anccos_arm_a_si Then
          If fe_armF_anccos_arm_a_alfa_si OrElse fe_armF_anccos_arm_a_beta_si Then
            If fe_armF_anccos_arm_a_alfa_si AndAlso fe_armF_anccos_arm_a_beta_si Then

              cel = New RelTabCella(rig)
              cel.Inserisci(lin_txt_(" tiro (spinotto) ", " tension (splitting) ", " traction (barre) ", lc), StTLL)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
              cel.Stile.RigaInf = False
              cel.Stile.RigaSup = False
              cel.Stile.SfoColore = Color.LightGray

              cel = New RelTabCella(rig)
              cel.Inserisci(lin_txt_(" tiro (barre) ", " tension (rebar) ", " traction (barres) ", lc), StTLL)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
              cel.Stile.RigaInf = False
              cel.Stile.RigaSup = False
              cel.Stile.SfoColore = Color.LightGray

            Else

              cel = New RelTabCella(rig)
              cel.Inserisci(lin_txt_(" tiro ", " tension ", " traction ", lc), StTLL)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
              cel.Stile.RigaInf = False
              cel.Stile.RigaSup = False
              cel.Stile.SfoColore = Color.LightGray

            End If
          End If
        End If

        If fe_armF_anccos_arm_b_si Then
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" taglio (staffe) ", " shear (stirrup) ", " tranchant (étriers) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
          cel = New RelTabCella(rig)
          cel.Inserisci(lin_txt_(" taglio (barre) ", " shear (rebar) ", " tranchant (barres) ", lc), StTLL)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
          cel.Stile.RigaInf = False
          cel.Stile.RigaSup = False
          cel.Stile.SfoColore = Color.LightGray
        End If
      End If

      ' Anchor rows use the same case cell as the panel rows, with the type printed through
      ' ToString.
      For i As Integer = 0 To CAS1_num - 1

        ' Same rule for the anchor table: a row appears only when the tension or the shear result
        ' converts to True.
        If Not RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, i) AndAlso _
           Not RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, i) Then
          Continue For
        End If

        ' Again, the row is created only after the skip test.
        rig = New RelTabRiga(tab)

        cel = New RelTabCella(rig)
        cel.StileCrea()
        cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
        cel.Inserisci((i + 1).ToString & " - " & CAS1_nome(i), Molto_grande)
        cel.Inserisci("(" & CAS1_tipo(i).ToString & ")", Molto_grande)

        ' Must mirror the header nesting, otherwise values land under the wrong tension heading.
        If fe_armF_anccos_arm_a_si Then
          If fe_armF_anccos_arm_a_alfa_si OrElse fe_armF_anccos_arm_a_beta_si Then
            If fe_armF_anccos_arm_a_alfa_si AndAlso fe_armF_anccos_arm_a_beta_si Then
              Dim risTmpTirantiAcc As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, i, , FsStrupPal, Fs)
              cel = New RelTabCella(rig)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro

              ' The third argument selects the sub-check: 0 fills the first tension column and 1
              ' the second.
              Dim risTmpTirantiSfil As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, i, 0, FsStrupPal, Fs)
              Select Case risTmpTirantiSfil
                Case RisultatoVerificaMuro.Superata
                  If FsStrupPal > 100 Then
                    cel.Inserisci("> 100", STILE_Ferro_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
                  End If
                Case RisultatoVerificaMuro.NonSuperata
                  If FsStrupPal < -100 Then
                    cel.Inserisci("< -100", STILE_CLS_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
                  End If
                  CASI_Nver.Aggiungi(i + 1)
                Case Else
                  cel.Inserisci("- - -", StTLL)
              End Select

              cel = New RelTabCella(rig)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
              ' Sub-check 1 fills the second tension column. For example, with sub-check 0 passing
              ' at 2.4 and sub-check 1 failing at 0.85, the row shows 2.4 in green and 0.85 in
              ' red, and the case is added once for this pair.
              Dim risTmpTirantiSfilBarre As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, i, 1, FsStrupPal, Fs)
              Select Case risTmpTirantiSfilBarre
                Case RisultatoVerificaMuro.Superata
                  If FsStrupPal > 100 Then
                    cel.Inserisci("> 100", STILE_Ferro_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
                  End If
                Case RisultatoVerificaMuro.NonSuperata
                  If FsStrupPal < -100 Then
                    cel.Inserisci("< -100", STILE_CLS_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
                  End If
                  CASI_Nver.Aggiungi(i + 1)
                Case Else
                  cel.Inserisci("- - -", StTLL)
              End Select

            Else

              cel = New RelTabCella(rig)
              cel.StileCrea()
              cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
              ' When only one of alfa and beta is set, the single tension column is filled from
              ' the call without a sub-check index.
              Dim risTmpTirantiAcc As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, i, , FsStrupPal, Fs)
              Select Case risTmpTirantiAcc
                Case RisultatoVerificaMuro.Superata
                  If FsStrupPal > 100 Then
                    cel.Inserisci("> 100", STILE_Ferro_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
                  End If
                Case RisultatoVerificaMuro.NonSuperata
                  If FsStrupPal < -100 Then
                    cel.Inserisci("< -100", STILE_CLS_CSI)
                  Else
                    cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
                  End If
                  CASI_Nver.Aggiungi(i + 1)
                Case Else
                  cel.Inserisci("- - -", StTLL)
              End Select

            End If
          End If
        End If

        If fe_armF_anccos_arm_b_si Then

          Dim risTmpTirantiSfilFreq As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, i, , FsStrupPal, Fs)
          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' Likewise, 0 fills the stirrup shear column and 1 the bar shear column.
          Dim risTmpTirantiSfilBarre As RisultatoVerificaMuro = RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, i, 0, FsStrupPal, Fs)
          Select Case risTmpTirantiSfilBarre
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select

          cel = New RelTabCella(rig)
          cel.StileCrea()
          cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
          ' The bar shear call with sub-check index 1 is used directly as the Select subject, with
          ' no local variable.
          Select Case RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, i, 1, FsStrupPal, Fs)
            Case RisultatoVerificaMuro.Superata
              If FsStrupPal > 100 Then
                cel.Inserisci("> 100", STILE_Ferro_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_Ferro_CSI)
              End If
            Case RisultatoVerificaMuro.NonSuperata
              If FsStrupPal < -100 Then
                cel.Inserisci("< -100", STILE_CLS_CSI)
              Else
                cel.Inserisci(Math.Round(FsStrupPal, 2).ToString, STILE_CLS_CSI)
              End If
              CASI_Nver.Aggiungi(i + 1)
            Case Else
              cel.Inserisci("- - -", StTLL)
          End Select
        End If
      Next
    End If
#End Region

    ' An empty failure list marks every case as verified. Otherwise each case is flagged from the
    ' list. For example, with three cases and failures collected as 3, 1, 3, sorting gives 1, 3, 3
    ' and removing duplicates gives 1, 3, so CAS1_casVer becomes False, True, False. Both branches
    ' write every CAS1_casVer entry, so no flag from an earlier call survives.
    If CASI_Nver.Numero = 0 Then
      ' With no failures collected, every case is flagged as passing.
      For i As Integer = 0 To CAS1_num - 1
        CAS1_casVer(i) = True
      Next
      ' strTot is overwritten, not appended to.
      strTot = lin_txt_("Muro Verificato!", "The wall design is satisfactory!", "Mur Vérifié!", lc)
      ' verificato is assigned in both branches, so the value it held on entry never survives the
      ' call.
      verificato = True
    Else
      ' Sorting first makes the failed cases appear in ascending order in strTot.
      CASI_Nver.OrdCrescente()
      VetEliminaDoppi(CASI_Nver)
      For i As Integer = 0 To CAS1_num - 1
        ' Contiene is asked about the 1-based number, so index i = 2 looks up case 3.
        CAS1_casVer(i) = Not CASI_Nver.Contiene(i + 1)
      Next
      ' The failed case numbers follow the verdict sentence, covering all CASI_Nver.Numero
      ' entries.
      strTot = lin_txt_("Muro non verificato per i casi  :", "The wall design is NOT acceptable, for load cases  :", "Mur PAS Vérifié, pur le cas", lc) & VetToString(CASI_Nver, 0, CASI_Nver.Numero)
      verificato = False
    End If

  End Sub


#End Region

End Module
