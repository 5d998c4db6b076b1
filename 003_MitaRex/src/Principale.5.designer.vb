Partial Class Principale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione form Windows
    'Può essere modificata in Progettazione form Windows.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Principale))
        Me.m_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_file_nuovo, Me.m_file_apri, Me.m_file_salva, Me.m_file_salvacn, Me.ToolStripSeparator28, Me.m_file_esci})
        Me.m_file.Name = "m_file"
        Me.m_file.Size = New System.Drawing.Size(37, 20)
        Me.m_file.Text = "&File"
        '
        'm_file_nuovo
        '
        Me.m_file_nuovo.Image = CType(resources.GetObject("m_file_nuovo.Image"), System.Drawing.Image)
        Me.m_file_nuovo.Name = "m_file_nuovo"
        Me.m_file_nuovo.Size = New System.Drawing.Size(158, 22)
        Me.m_file_nuovo.Text = "&Nuovo"
        '
        'm_file_apri
        '
        Me.m_file_apri.Image = CType(resources.GetObject("m_file_apri.Image"), System.Drawing.Image)
        Me.m_file_apri.Name = "m_file_apri"
        Me.m_file_apri.Size = New System.Drawing.Size(158, 22)
        Me.m_file_apri.Text = "&Apri"
        '
        'm_file_salva
        '
        Me.m_file_salva.Image = CType(resources.GetObject("m_file_salva.Image"), System.Drawing.Image)
        Me.m_file_salva.Name = "m_file_salva"
        Me.m_file_salva.Size = New System.Drawing.Size(158, 22)
        Me.m_file_salva.Text = "&Salva"
        '
        'm_file_salvacn
        '
        Me.m_file_salvacn.Image = CType(resources.GetObject("m_file_salvacn.Image"), System.Drawing.Image)
        Me.m_file_salvacn.Name = "m_file_salvacn"
        Me.m_file_salvacn.Size = New System.Drawing.Size(158, 22)
        Me.m_file_salvacn.Text = "Salva &con nome"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(155, 6)
        '
        'm_file_esci
        '
        Me.m_file_esci.Image = CType(resources.GetObject("m_file_esci.Image"), System.Drawing.Image)
        Me.m_file_esci.Name = "m_file_esci"
        Me.m_file_esci.Size = New System.Drawing.Size(158, 22)
        Me.m_file_esci.Text = "&Esci"
        '
        'm_dati
        '
        Me.m_dati.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_dati_impasc, Me.m_dati_impstlasc, Me.m_dati_impstlbin, Me.m_dati_impxyz, Me.ToolStripSeparator1, Me.m_dati_assterpq, Me.m_dati_assterps, Me.m_dati_modtri, Me.ToolStripSeparator3, Me.m_dati_eliverzmin, Me.m_dati_scaver, Me.ToolStripSeparator5, Me.m_dati_fsbar, Me.m_dati_fsrpa})
        Me.m_dati.Name = "m_dati"
        Me.m_dati.Size = New System.Drawing.Size(40, 20)
        Me.m_dati.Text = "&Dati"
        '
        'm_dati_impasc
        '
        Me.m_dati_impasc.Image = CType(resources.GetObject("m_dati_impasc.Image"), System.Drawing.Image)
        Me.m_dati_impasc.Name = "m_dati_impasc"
        Me.m_dati_impasc.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_impasc.Text = "Importa DTM/DEM da file &ASC"
        '
        'm_dati_impstlasc
        '
        Me.m_dati_impstlasc.Image = CType(resources.GetObject("m_dati_impstlasc.Image"), System.Drawing.Image)
        Me.m_dati_impstlasc.Name = "m_dati_impstlasc"
        Me.m_dati_impstlasc.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_impstlasc.Text = "Importa da file &STL (ASCII)"
        '
        'm_dati_impstlbin
        '
        Me.m_dati_impstlbin.Image = CType(resources.GetObject("m_dati_impstlbin.Image"), System.Drawing.Image)
        Me.m_dati_impstlbin.Name = "m_dati_impstlbin"
        Me.m_dati_impstlbin.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_impstlbin.Text = "Importa da file &STL (Binario)"
        '
        'm_dati_impxyz
        '
        Me.m_dati_impxyz.Image = CType(resources.GetObject("m_dati_impxyz.Image"), System.Drawing.Image)
        Me.m_dati_impxyz.Name = "m_dati_impxyz"
        Me.m_dati_impxyz.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_impxyz.Text = "Importa da file &XYZ (Gridded)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(231, 6)
        '
        'm_dati_assterpq
        '
        Me.m_dati_assterpq.Image = CType(resources.GetObject("m_dati_assterpq.Image"), System.Drawing.Image)
        Me.m_dati_assterpq.Name = "m_dati_assterpq"
        Me.m_dati_assterpq.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_assterpq.Text = "Assegna terreno per &quota"
        '
        'm_dati_assterps
        '
        Me.m_dati_assterps.Image = CType(resources.GetObject("m_dati_assterps.Image"), System.Drawing.Image)
        Me.m_dati_assterps.Name = "m_dati_assterps"
        Me.m_dati_assterps.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_assterps.Text = "Assegna terreno per selezione"
        '
        'm_dati_modtri
        '
        Me.m_dati_modtri.Image = CType(resources.GetObject("m_dati_modtri.Image"), System.Drawing.Image)
        Me.m_dati_modtri.Name = "m_dati_modtri"
        Me.m_dati_modtri.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_modtri.Text = "Edita triangolo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(231, 6)
        '
        'm_dati_eliverzmin
        '
        Me.m_dati_eliverzmin.Image = CType(resources.GetObject("m_dati_eliverzmin.Image"), System.Drawing.Image)
        Me.m_dati_eliverzmin.Name = "m_dati_eliverzmin"
        Me.m_dati_eliverzmin.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_eliverzmin.Text = "Elimina vertici per quota Zinf"
        '
        'm_dati_scaver
        '
        Me.m_dati_scaver.Image = CType(resources.GetObject("m_dati_scaver.Image"), System.Drawing.Image)
        Me.m_dati_scaver.Name = "m_dati_scaver"
        Me.m_dati_scaver.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_scaver.Text = "Scala coordinate vertici"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(231, 6)
        '
        'm_dati_fsbar
        '
        Me.m_dati_fsbar.Image = CType(resources.GetObject("m_dati_fsbar.Image"), System.Drawing.Image)
        Me.m_dati_fsbar.Name = "m_dati_fsbar"
        Me.m_dati_fsbar.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_fsbar.Text = "Coefficienti barriere"
        '
        'm_dati_fsrpa
        '
        Me.m_dati_fsrpa.Image = CType(resources.GetObject("m_dati_fsrpa.Image"), System.Drawing.Image)
        Me.m_dati_fsrpa.Name = "m_dati_fsrpa"
        Me.m_dati_fsrpa.Size = New System.Drawing.Size(234, 22)
        Me.m_dati_fsrpa.Text = "Coefficienti rilevati"
        '
        'm_calc
        '
        Me.m_calc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_calc_calcola, Me.ToolStripSeparator11, Me.m_calc_anatra, Me.m_calc_anabar, Me.m_calc_anasez, Me.m_calc_anamap, Me.m_calc_anaril, Me.m_calc_anapro, Me.ToolStripSeparator4, Me.m_calc_espshp, Me.m_calc_crearel})
        Me.m_calc.Name = "m_calc"
        Me.m_calc.Size = New System.Drawing.Size(59, 20)
        Me.m_calc.Text = "&Calcolo"
        '
        'm_calc_calcola
        '
        Me.m_calc_calcola.Image = CType(resources.GetObject("m_calc_calcola.Image"), System.Drawing.Image)
        Me.m_calc_calcola.Name = "m_calc_calcola"
        Me.m_calc_calcola.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_calcola.Text = "&Avvia analisi"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(181, 6)
        '
        'm_calc_anatra
        '
        Me.m_calc_anatra.Image = CType(resources.GetObject("m_calc_anatra.Image"), System.Drawing.Image)
        Me.m_calc_anatra.Name = "m_calc_anatra"
        Me.m_calc_anatra.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anatra.Text = "Risultati Traiettorie ..."
        '
        'm_calc_anabar
        '
        Me.m_calc_anabar.Image = CType(resources.GetObject("m_calc_anabar.Image"), System.Drawing.Image)
        Me.m_calc_anabar.Name = "m_calc_anabar"
        Me.m_calc_anabar.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anabar.Text = "Risultati Barriere ..."
        '
        'm_calc_anasez
        '
        Me.m_calc_anasez.Image = CType(resources.GetObject("m_calc_anasez.Image"), System.Drawing.Image)
        Me.m_calc_anasez.Name = "m_calc_anasez"
        Me.m_calc_anasez.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anasez.Text = "Risultati Sezioni ..."
        '
        'm_calc_anamap
        '
        Me.m_calc_anamap.Image = CType(resources.GetObject("m_calc_anamap.Image"), System.Drawing.Image)
        Me.m_calc_anamap.Name = "m_calc_anamap"
        Me.m_calc_anamap.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anamap.Text = "Risultati Mappe ..."
        '
        'm_calc_anaril
        '
        Me.m_calc_anaril.Image = CType(resources.GetObject("m_calc_anaril.Image"), System.Drawing.Image)
        Me.m_calc_anaril.Name = "m_calc_anaril"
        Me.m_calc_anaril.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anaril.Text = "Risultati Rilevati ..."
        '
        'm_calc_anapro
        '
        Me.m_calc_anapro.Enabled = False
        Me.m_calc_anapro.Image = CType(resources.GetObject("m_calc_anapro.Image"), System.Drawing.Image)
        Me.m_calc_anapro.Name = "m_calc_anapro"
        Me.m_calc_anapro.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_anapro.Text = "Analisi Profilo ..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(181, 6)
        '
        'm_calc_espshp
        '
        Me.m_calc_espshp.Image = CType(resources.GetObject("m_calc_espshp.Image"), System.Drawing.Image)
        Me.m_calc_espshp.Name = "m_calc_espshp"
        Me.m_calc_espshp.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_espshp.Text = "Esporta Shapefile ..."
        '
        'm_calc_crearel
        '
        Me.m_calc_crearel.Image = CType(resources.GetObject("m_calc_crearel.Image"), System.Drawing.Image)
        Me.m_calc_crearel.Name = "m_calc_crearel"
        Me.m_calc_crearel.Size = New System.Drawing.Size(184, 22)
        Me.m_calc_crearel.Text = "Crea &relazione"
        '
        'm_stru
        '
        Me.m_stru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_stru_opz, Me.m_stru_opzrel, Me.m_stru_opzcal, Me.m_stru_opzdirx})
        Me.m_stru.Name = "m_stru"
        Me.m_stru.Size = New System.Drawing.Size(71, 20)
        Me.m_stru.Text = "&Strumenti"
        '
        'm_stru_opz
        '
        Me.m_stru_opz.Image = CType(resources.GetObject("m_stru_opz.Image"), System.Drawing.Image)
        Me.m_stru_opz.Name = "m_stru_opz"
        Me.m_stru_opz.Size = New System.Drawing.Size(165, 22)
        Me.m_stru_opz.Text = "&Opzioni"
        '
        'm_stru_opzrel
        '
        Me.m_stru_opzrel.Image = CType(resources.GetObject("m_stru_opzrel.Image"), System.Drawing.Image)
        Me.m_stru_opzrel.Name = "m_stru_opzrel"
        Me.m_stru_opzrel.Size = New System.Drawing.Size(165, 22)
        Me.m_stru_opzrel.Text = "Opzioni &relazione"
        '
        'm_stru_opzcal
        '
        Me.m_stru_opzcal.Image = CType(resources.GetObject("m_stru_opzcal.Image"), System.Drawing.Image)
        Me.m_stru_opzcal.Name = "m_stru_opzcal"
        Me.m_stru_opzcal.Size = New System.Drawing.Size(165, 22)
        Me.m_stru_opzcal.Text = "Opzioni &calcolo"
        '
        'm_stru_opzdirx
        '
        Me.m_stru_opzdirx.Image = CType(resources.GetObject("m_stru_opzdirx.Image"), System.Drawing.Image)
        Me.m_stru_opzdirx.Name = "m_stru_opzdirx"
        Me.m_stru_opzdirx.Size = New System.Drawing.Size(165, 22)
        Me.m_stru_opzdirx.Text = "Grafica 3D ..."
        '
        'm_info
        '
        Me.m_info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_info_manu, Me.m_info_tuto, Me.ToolStripSeparator9, Me.m_info_ifas, Me.m_info_cont})
        Me.m_info.Name = "m_info"
        Me.m_info.Size = New System.Drawing.Size(24, 20)
        Me.m_info.Text = "?"
        '
        'm_info_manu
        '
        Me.m_info_manu.Image = CType(resources.GetObject("m_info_manu.Image"), System.Drawing.Image)
        Me.m_info_manu.Name = "m_info_manu"
        Me.m_info_manu.Size = New System.Drawing.Size(205, 22)
        Me.m_info_manu.Text = "Sommario"
        '
        'm_info_tuto
        '
        Me.m_info_tuto.Image = CType(resources.GetObject("m_info_tuto.Image"), System.Drawing.Image)
        Me.m_info_tuto.Name = "m_info_tuto"
        Me.m_info_tuto.Size = New System.Drawing.Size(205, 22)
        Me.m_info_tuto.Text = "Tutorial"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(202, 6)
        '
        'm_info_ifas
        '
        Me.m_info_ifas.Image = CType(resources.GetObject("m_info_ifas.Image"), System.Drawing.Image)
        Me.m_info_ifas.Name = "m_info_ifas"
        Me.m_info_ifas.Size = New System.Drawing.Size(205, 22)
        Me.m_info_ifas.Text = "Invio file per &Assistenza..."
        '
        'm_info_cont
        '
        Me.m_info_cont.Image = CType(resources.GetObject("m_info_cont.Image"), System.Drawing.Image)
        Me.m_info_cont.Name = "m_info_cont"
        Me.m_info_cont.Size = New System.Drawing.Size(205, 22)
        Me.m_info_cont.Text = "Informazioni su..."
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_nuovo, Me.c_tool_apri, Me.c_tool_salva, Me.c_tool_stampa, Me.toolStripSeparator, Me.c_tool_taglia, Me.c_tool_copia, Me.c_tool_incolla, Me.ToolStripSeparator2, Me.c_tool_vista_3d, Me.c_tool_vista_sopra, Me.c_tool_vista_fronte, Me.c_tool_vista_lato, Me.ToolStripSeparator8, Me.c_tool_cad_trasla, Me.c_tool_cad_ruotamodello, Me.c_tool_cad_ruotavista, Me.ToolStripSeparator6, Me.c_tool_calcola, Me.ToolStripSeparator7, Me.c_tool_info})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(609, 25)
        Me.c_tool.TabIndex = 2
        '
        'c_tool_nuovo
        '
        Me.c_tool_nuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_nuovo.Image = CType(resources.GetObject("c_tool_nuovo.Image"), System.Drawing.Image)
        Me.c_tool_nuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_nuovo.Name = "c_tool_nuovo"
        Me.c_tool_nuovo.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_nuovo.Text = "&Nuovo"
        '
        'c_tool_apri
        '
        Me.c_tool_apri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_apri.Image = CType(resources.GetObject("c_tool_apri.Image"), System.Drawing.Image)
        Me.c_tool_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_apri.Name = "c_tool_apri"
        Me.c_tool_apri.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_apri.Text = "&Apri"
        '
        'c_tool_salva
        '
        Me.c_tool_salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_salva.Image = CType(resources.GetObject("c_tool_salva.Image"), System.Drawing.Image)
        Me.c_tool_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_salva.Name = "c_tool_salva"
        Me.c_tool_salva.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_salva.Text = "&Salva"
        '
        'c_tool_stampa
        '
        Me.c_tool_stampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_stampa.Enabled = False
        Me.c_tool_stampa.Image = CType(resources.GetObject("c_tool_stampa.Image"), System.Drawing.Image)
        Me.c_tool_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_stampa.Name = "c_tool_stampa"
        Me.c_tool_stampa.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_stampa.Text = "&Stampa"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_taglia
        '
        Me.c_tool_taglia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_taglia.Enabled = False
        Me.c_tool_taglia.Image = CType(resources.GetObject("c_tool_taglia.Image"), System.Drawing.Image)
        Me.c_tool_taglia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_taglia.Name = "c_tool_taglia"
        Me.c_tool_taglia.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_taglia.Text = "&Taglia"
        '
        'c_tool_copia
        '
        Me.c_tool_copia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_copia.Enabled = False
        Me.c_tool_copia.Image = CType(resources.GetObject("c_tool_copia.Image"), System.Drawing.Image)
        Me.c_tool_copia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_copia.Name = "c_tool_copia"
        Me.c_tool_copia.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_copia.Text = "&Copia"
        '
        'c_tool_incolla
        '
        Me.c_tool_incolla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_incolla.Enabled = False
        Me.c_tool_incolla.Image = CType(resources.GetObject("c_tool_incolla.Image"), System.Drawing.Image)
        Me.c_tool_incolla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_incolla.Name = "c_tool_incolla"
        Me.c_tool_incolla.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_incolla.Text = "&Incolla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_vista_3d
        '
        Me.c_tool_vista_3d.Image = CType(resources.GetObject("c_tool_vista_3d.Image"), System.Drawing.Image)
        Me.c_tool_vista_3d.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_vista_3d.Name = "c_tool_vista_3d"
        Me.c_tool_vista_3d.Size = New System.Drawing.Size(69, 22)
        Me.c_tool_vista_3d.Text = "Vista 3D"
        Me.c_tool_vista_3d.ToolTipText = "Vista prospettica"
        '
        'c_tool_vista_sopra
        '
        Me.c_tool_vista_sopra.Image = CType(resources.GetObject("c_tool_vista_sopra.Image"), System.Drawing.Image)
        Me.c_tool_vista_sopra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_vista_sopra.Name = "c_tool_vista_sopra"
        Me.c_tool_vista_sopra.Size = New System.Drawing.Size(57, 22)
        Me.c_tool_vista_sopra.Text = "Sopra"
        Me.c_tool_vista_sopra.ToolTipText = "Vista prospettica - punto di vista da sopra"
        '
        'c_tool_vista_fronte
        '
        Me.c_tool_vista_fronte.Image = CType(resources.GetObject("c_tool_vista_fronte.Image"), System.Drawing.Image)
        Me.c_tool_vista_fronte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_vista_fronte.Name = "c_tool_vista_fronte"
        Me.c_tool_vista_fronte.Size = New System.Drawing.Size(61, 22)
        Me.c_tool_vista_fronte.Text = "Fronte"
        Me.c_tool_vista_fronte.ToolTipText = "Vista prospettica - punto di vista da davanti"
        '
        'c_tool_vista_lato
        '
        Me.c_tool_vista_lato.Image = CType(resources.GetObject("c_tool_vista_lato.Image"), System.Drawing.Image)
        Me.c_tool_vista_lato.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_vista_lato.Name = "c_tool_vista_lato"
        Me.c_tool_vista_lato.Size = New System.Drawing.Size(50, 22)
        Me.c_tool_vista_lato.Text = "Lato"
        Me.c_tool_vista_lato.ToolTipText = "Vista prospettica - punto di vista da un lato"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_cad_trasla
        '
        Me.c_tool_cad_trasla.Image = CType(resources.GetObject("c_tool_cad_trasla.Image"), System.Drawing.Image)
        Me.c_tool_cad_trasla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_cad_trasla.Name = "c_tool_cad_trasla"
        Me.c_tool_cad_trasla.Size = New System.Drawing.Size(41, 22)
        Me.c_tool_cad_trasla.Text = "3D"
        Me.c_tool_cad_trasla.ToolTipText = "Vista 3D: traslazione della vista" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CON TASTO ROTELLA MOUSE)"
        '
        'c_tool_cad_ruotamodello
        '
        Me.c_tool_cad_ruotamodello.Image = CType(resources.GetObject("c_tool_cad_ruotamodello.Image"), System.Drawing.Image)
        Me.c_tool_cad_ruotamodello.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_cad_ruotamodello.Name = "c_tool_cad_ruotamodello"
        Me.c_tool_cad_ruotamodello.Size = New System.Drawing.Size(41, 22)
        Me.c_tool_cad_ruotamodello.Text = "3D"
        Me.c_tool_cad_ruotamodello.ToolTipText = "Vista 3D: rotazione del modello" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CON TASTO ROTELLA MOUSE)"
        '
        'c_tool_cad_ruotavista
        '
        Me.c_tool_cad_ruotavista.Image = CType(resources.GetObject("c_tool_cad_ruotavista.Image"), System.Drawing.Image)
        Me.c_tool_cad_ruotavista.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_cad_ruotavista.Name = "c_tool_cad_ruotavista"
        Me.c_tool_cad_ruotavista.Size = New System.Drawing.Size(41, 22)
        Me.c_tool_cad_ruotavista.Text = "3D"
        Me.c_tool_cad_ruotavista.ToolTipText = "Vista 3D: rotazione della camera" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CON TASTO ROTELLA MOUSE)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_calcola
        '
        Me.c_tool_calcola.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_calcola.Image = CType(resources.GetObject("c_tool_calcola.Image"), System.Drawing.Image)
        Me.c_tool_calcola.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_calcola.Name = "c_tool_calcola"
        Me.c_tool_calcola.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_calcola.Text = "Esegui &calcolo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_info
        '
        Me.c_tool_info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_info.Image = CType(resources.GetObject("c_tool_info.Image"), System.Drawing.Image)
        Me.c_tool_info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_info.Name = "c_tool_info"
        Me.c_tool_info.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_info.Text = "&?"
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'c_dlgcol
        '
        Me.c_dlgcol.ColColore = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(127, Byte), Integer))
        '
        'ComboBox2
        '
        Me.ComboBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(129, 3)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox2.TabIndex = 109
        '
        'Principale
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1142, 1161)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Principale"
        Me.Text = "IS GeoMassi"
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
        Me.c_splcon0.Panel1.ResumeLayout(False)
        Me.c_splcon0.Panel2.ResumeLayout(False)
        CType(Me.c_splcon0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_splcon0.ResumeLayout(False)
        Me.c_cmcad.ResumeLayout(False)
        Me.c_tablat.ResumeLayout(False)
        Me.c_tablat_dat.ResumeLayout(False)
        Me.c_tablat_dat.PerformLayout()
        CType(Me.c_pancol_dat, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_dat, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_dat.ResumeLayout(False)
        CType(Me.c_ten1_dat, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_dat.ResumeLayout(False)
        CType(Me.c_ten2_dat, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan2_dat.ResumeLayout(False)
        Me.c_pan2_dat.PerformLayout()
        Me.c_tablat_sez.ResumeLayout(False)
        Me.c_tablat_sez.PerformLayout()
        CType(Me.c_pancol_sez, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_sez, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan5_ana.ResumeLayout(False)
        Me.c_tablat_bar.ResumeLayout(False)
        Me.c_tablat_bar.PerformLayout()
        CType(Me.c_pancol_bar, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_bar, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_bar.ResumeLayout(False)
        Me.c_pan0_bar.PerformLayout()
        CType(Me.c_bar_pzs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ten1_bar, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_bar.ResumeLayout(False)
        CType(Me.c_ten1_mod, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_mod.ResumeLayout(False)
        Me.c_pan1_mod.PerformLayout()
        Me.c_tablat_ril.ResumeLayout(False)
        Me.c_tablat_ril.PerformLayout()
        CType(Me.c_pancol_ril, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_ril, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_ril.ResumeLayout(False)
        Me.c_pan0_ril.PerformLayout()
        Me.c_rpa_tab.ResumeLayout(False)
        Me.c_rpa_tab0.ResumeLayout(False)
        Me.c_rpa_tab0.PerformLayout()
        Me.c_rpa_tab1.ResumeLayout(False)
        Me.c_rpa_tab1.PerformLayout()
        CType(Me.c_ten1_ril, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_ril.ResumeLayout(False)
        Me.c_tablat_ana.ResumeLayout(False)
        Me.c_tablat_ana.PerformLayout()
        CType(Me.c_pancol_ana, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_ana, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_ana.ResumeLayout(False)
        Me.c_pan0_ana.PerformLayout()
        CType(Me.c_ten1_ana, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_ana.ResumeLayout(False)
        Me.c_pan1_ana.PerformLayout()
        CType(Me.c_oc2_cas_sem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ten2_ana, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan2_ana.ResumeLayout(False)
        Me.c_pan2_ana.PerformLayout()
        CType(Me.c_ten5_par, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan5_par.ResumeLayout(False)
        Me.c_pan5_par.PerformLayout()
        CType(Me.c_ten3_ana, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan3_ana.ResumeLayout(False)
        Me.c_pan3_ana.PerformLayout()
        CType(Me.c_ten4_ana, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan4_ana.ResumeLayout(False)
        Me.c_pan4_ana.PerformLayout()
        Me.c_tablat_dis.ResumeLayout(False)
        Me.c_tablat_dis.PerformLayout()
        CType(Me.c_pancol_dis, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_dis, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_dis.ResumeLayout(False)
        Me.c_pan0_dis.PerformLayout()
        CType(Me.c_odis_luc_amb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_odis_luc_ver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_odis_luc_lat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_odis_luc_fro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_ten1_dis, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_dis.ResumeLayout(False)
        Me.c_pan1_dis.PerformLayout()
        CType(Me.c_ten2_dis, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan2_dis.ResumeLayout(False)
        Me.c_pan2_dis.PerformLayout()
        CType(Me.c_ten3_dis, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan3_dis.ResumeLayout(False)
        Me.c_pan3_dis.PerformLayout()
        CType(Me.c_ten4_dis, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan4_dis.ResumeLayout(False)
        Me.c_tablat_sel.ResumeLayout(False)
        Me.c_tablat_sel.PerformLayout()
        CType(Me.c_pancol_sel, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_ten0_sel, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan0_sel.ResumeLayout(False)
        Me.c_pan0_sel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.c_ten1_sel, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan1_sel.ResumeLayout(False)
        Me.c_pan1_sel.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.c_ten2_sel, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pan2_sel.ResumeLayout(False)
        Me.c_pan2_sel.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
