' Puts English wording on the main form: captions, panel titles, hover hints, combo-box entries,
' menu and toolbar labels and the window title. Its one method only writes strings, plus a single
' panel size, to controls that already exist, and it reads nothing back. Running it any number of
' times therefore leaves the same result. It goes through the side panel tab by tab (data,
' sections, barriers, embankments, analysis, drawing, selections), then the menus, the toolbar and
' the status bar, and sets the window title last. Every control it names must already be created
' before it runs, because setting a property on a control field that is still Nothing throws a
' NullReferenceException.
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Inizializzazione"


    ''' <summary>
    ''' Runs as one straight sequence with no conditions or loops, so every statement executes each
    ''' time and in this order. Text reaches the screen in three ways: Text for captions,
    ''' c_tip.SetToolTip for hover help on ordinary controls, and ToolTipText for toolbar items. A
    ''' later SetToolTip call for the same control replaces the earlier hint, so the last assignment
    ''' made for a control is the one that shows.
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()


        'barra degli strumenti
        c_cmcad_ott.Text = "Zoom All"
        ' Redraw, Save JPG and Copy JPG get captions only; none of the toolbar group set here gets
        ' a hover hint from c_tip.
        c_cmcad_rid.Text = "Redraw"
        c_cmcad_espjpg.Text = "Save JPG"
        c_cmcad_appjpg.Text = "Copy JPG"

        'pannello dati
        c_tablat_dat.Text = "Data"

        'Tipi terreno
        c_ten0_dat.PanTitolo = "Terrain types"
        ' The assign-by-Z button gets only a hover hint here; its Text is never touched, so
        ' whatever caption the designer gave it stays the same in every language.
        c_tip.SetToolTip(c_tter_asspq, "Assign terrain types between Z levels")
        ' The four leading spaces recur in every Clear, Add and Remove caption in this method;
        ' keep them when rewording so these buttons stay laid out alike on every tab.
        c_tter_svu.Text = "    Clear"
        c_tip.SetToolTip(c_tter_svu, "Remove all terrain types")
        c_tter_agg.Text = "    Add"
        c_tip.SetToolTip(c_tter_agg, "Add a new terrain type")
        c_tter_eli.Text = "    Remove"
        c_tip.SetToolTip(c_tter_eli, "Remove the selected terrain types")

        'Vertici del pendio
        c_ten1_dat.PanTitolo = "Slope vertices"
        ' vbCrLf splits the hint into two lines, because a ToolTip shows embedded line breaks as
        ' written.
        c_tip.SetToolTip(c_vver_impasc, "Import slope geometry" & vbCrLf & "from DEM/DTM file with ASC format")
        c_tip.SetToolTip(c_vver_impstlasc, "Import geometry from STL (ASCII) format")
        c_vver_svu.Text = "    Clear"
        c_vver_agg.Text = "    Add"
        ' Unlike the terrain-type buttons just above, these three vertex buttons get captions but
        ' no hover hints.
        c_vver_eli.Text = "    Remove"

        'Nicchie di distacco
        c_ten2_dat.PanTitolo = "Detachment niche"
        ' A doubled quote inside a VB string literal produces one quote character, so the hint
        ' displays the digit 2 in quotes. The same escaping appears in later hints that quote
        ' words such as upper zone, fly and friction.
        c_tip.SetToolTip(c_ma_col1, "Color ""2"" for paths originating from this niche")
        c_tip.SetToolTip(c_ma_col0, "Color ""1"" for paths originating from this niche")
        ' Labels are known only by their designer numbers, which follow no on-screen order. To
        ' retitle a field, find the label set next to its control in this method, for example
        ' Label48 beside the description box c_ma_desc.
        Label48.Text = "Description ="
        c_tip.SetToolTip(c_ma_desc, "Description of this detachment niche")
        c_ma_svu.Text = "    Clear"
        c_tip.SetToolTip(c_ma_svu, "Remove all niches")
        c_ma_agg.Text = "    Add"
        c_tip.SetToolTip(c_ma_agg, "Add a new detachment niche")
        c_ma_eli.Text = "    Remove"
        c_tip.SetToolTip(c_ma_eli, "Remove the selected niche")
        Label47.Text = "Selected niche ="
        ' Numeric inputs receive the same sentence twice, once through their own NumToolTip
        ' property and once through the shared c_tip. Change both together, or the two texts will
        ' disagree.
        c_ma_Di_sdv.NumToolTip = "Standard deviation"
        c_tip.SetToolTip(c_ma_Di_sdv, "Standard deviation")
        Label2.Text = "D ="
        c_ma_Di.NumToolTip = "Diameter of blocks"
        c_tip.SetToolTip(c_ma_Di, "Diameter of blocks")
        ' The ± labels hold a symbol rather than words, yet they are assigned here with the other
        ' captions, so this method alone decides what they show.
        Label3.Text = "±"
        Label14.Text = "n° of blocks ="
        c_tip.SetToolTip(c_ma_num, "Number of rocks/blocks per this detachment niche")
        Label9.Text = "Unit weight ="
        c_ma_Pv.NumToolTip = "Rock unit weight"
        c_tip.SetToolTip(c_ma_Pv, "Rock unit weight")
        c_ma_Vz_sdv.NumToolTip = "Standard deviation"
        c_tip.SetToolTip(c_ma_Vz_sdv, "Standard deviation")
        Label21.Text = "Vz ="
        c_ma_Vz.NumToolTip = "Initial velocity (Z axis)"
        c_tip.SetToolTip(c_ma_Vz, "Initial velocity (Z axis)")
        Label23.Text = "±"
        c_ma_Vy_sdv.NumToolTip = "Standard deviation"
        c_tip.SetToolTip(c_ma_Vy_sdv, "Standard deviation")
        c_ma_Vx_sdv.NumToolTip = "Standard deviation"
        c_tip.SetToolTip(c_ma_Vx_sdv, "Standard deviation")
        Label8.Text = "Vy ="
        c_ma_Vy.NumToolTip = "Initial velocity (Y axis)"
        c_tip.SetToolTip(c_ma_Vy, "Initial velocity (Y axis)")
        Label7.Text = "Vx ="
        c_ma_Vx.NumToolTip = "Initial velocity (X axis)"
        c_tip.SetToolTip(c_ma_Vx, "Initial velocity (X axis)")
        Label16.Text = "±"
        Label15.Text = "±"
        ' The p1 and p0 buttons pick the final and initial coordinates of a niche on the slope
        ' with the mouse. Only their hover hints are set, and their captions keep the designer's
        ' value.
        c_tip.SetToolTip(c_ma_p1, "Set the final coordinate with the mouse on the slope")
        Label24.Text = "Zf ="
        c_ma_z1.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_z1, "Vertex coordinate")
        Label5.Text = "Xf ="
        c_ma_x1.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_x1, "Vertex coordinate")
        Label10.Text = "Yf ="
        c_ma_y1.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_y1, "Vertex coordinate")
        c_tip.SetToolTip(c_ma_p0, "Set the initial coordinate with the mouse on the slope")
        Label12.Text = "Zi ="
        c_ma_z0.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_z0, "Vertex coordinate")
        Label89.Text = "Xi ="
        c_ma_x0.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_x0, "Vertex coordinate")
        Label91.Text = "Yi ="
        c_ma_y0.NumToolTip = "Vertex coordinate"
        c_tip.SetToolTip(c_ma_y0, "Vertex coordinate")
        c_ma_att.Text = "Enabled"
        ' This option's caption names the point-niche form, and its hint tells the user that it
        ' chooses the niche type.
        c_ma_dispun.Text = "Point niche"
        c_tip.SetToolTip(c_ma_dispun, "Choose the detachment niche type")


        'Tab: Sezioni

        c_tablat_sez.Text = "Sections"

        'Sezioni di campionamento
        c_ten0_sez.PanTitolo = "Sampling sections"
        ' The section tools (multiple add, first vertex, second vertex) carry hints only, each
        ' broken over two lines with vbCrLf.
        c_tip.SetToolTip(c_seca_aggmu, "Add multiple sections along a path" & vbCrLf & "made of line segments along the slope")
        c_tip.SetToolTip(c_seca_pti0, "Set the coordinates of the section's first vertex" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_seca_pti1, "Set the coordinates of the section's second vertex" & vbCrLf & "with the mouse on the slope")
        c_seca_svu.Text = "    Clear"
        c_seca_agg.Text = "    Add"
        c_seca_eli.Text = "    Remove"


        'Tab: Barriere

        c_tablat_bar.Text = "Barriers"

        'Barriere
        c_ten0_bar.PanTitolo = "Barriers"
        ' Label50 captions c_bar_ib, and the hint fixes the angle's reference as the vertical
        ' axis, not the horizontal plane used for embankment faces.
        Label50.Text = "Inclination from vertical ="
        c_bar_att.Text = "Enabled"
        c_bar_ib.NumToolTip = "Inclination of barrier's net, from vertical axis"
        c_tip.SetToolTip(c_bar_ib, "Inclination of barrier's net, from vertical axis")
        Label49.Text = "Type of check ="
        Label68.Text = "Colors ="
        ' c_bar_cs1 and c_bar_cs0 are the factors for the upper and lower edge of the barrier's
        ' upper zone. c_bar_pzs gives, as a percentage of height, where that zone begins.
        c_bar_cs1.NumToolTip = "Factor used to get the SEL and MEL of the barrier's upper zone (upper edge)"
        c_tip.SetToolTip(c_bar_cs1, "Factor used to get the SEL and MEL of the barrier's upper zone (upper edge)")
        c_tip.SetToolTip(c_bar_pzs, "Percentage of barrier's heigth where the" & vbCrLf & """upper zone"" starts")
        Label44.Text = "Factor ="
        c_bar_cs0.NumToolTip = "Factor used to get the SEL and MEL of the barrier's upper zone (lower edge)"
        c_tip.SetToolTip(c_bar_cs0, "Factor used to get the SEL and MEL of the barrier's upper zone (lower edge)")
        Label46.Text = "Upper zone % ="
        Label40.Text = "Factor ="
        ' c_bar_cem is the matching factor for the zone around the posts, next to the post width
        ' input c_bar_lm.
        c_bar_cem.NumToolTip = "Factor used to get the SEL and MEL of the post's zone"
        c_tip.SetToolTip(c_bar_cem, "Factor used to get the SEL and MEL of the post's zone")
        Label39.Text = "Post width ="
        c_bar_lm.NumToolTip = "Width of the barrier's posts"
        c_tip.SetToolTip(c_bar_lm, "Width of the barrier's posts")
        ' The captions show only the abbreviations MEL and SEL; the full names appear in the
        ' NumToolTip and c_tip hints.
        Label38.Text = "MEL ="
        c_bar_mel.NumToolTip = "Maximum Energy Level (MEL)"
        c_tip.SetToolTip(c_bar_mel, "Maximum Energy Level (MEL)")
        Label36.Text = "SEL ="
        c_bar_sel.NumToolTip = "Service Energy Level (SEL)"
        c_tip.SetToolTip(c_bar_sel, "Service Energy Level (SEL)")
        Label35.Text = "Description ="
        c_tip.SetToolTip(c_bar_desc, "Description of the barrier")
        Label29.Text = "Selected barrier ="
        c_bar_svu.Text = "    Clear"
        c_tip.SetToolTip(c_bar_svu, "Remove all barriers")
        c_bar_agg.Text = "    Add"
        c_tip.SetToolTip(c_bar_agg, "Add a new barrier")
        c_bar_eli.Text = "    Remove"
        c_tip.SetToolTip(c_bar_eli, "Remove the selected barrier")

        'Vertici del pendio
        c_ten1_bar.PanTitolo = "Vertices of the selected barrier's posts"
        ' This panel title sits beside the post-vertex title above; both refer to whichever
        ' barrier is currently selected.
        c_ten1_mod.PanTitolo = "Modules of the selected barrier"
        c_tip.SetToolTip(c_bar_pti, "Set the bottom coordinates of the selected barrier's post" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_bar_ptm, "Set the bottom coordinates of all barrier's posts" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_bar_moi, "Inserts a new post in the middle" & vbCrLf & " of the selected module")
        c_tip.SetToolTip(c_bar_moc, "Removes the selected post")
        ' Entries are overwritten by index, not added, so the combo box must already hold at least
        ' three items, or the indexer throws ArgumentOutOfRangeException; the item count stays
        ' unchanged. The index order fixes the meaning (0 first post, 1 center, 2 last post), so
        ' keep that order when rewording.
        c_bar_dir.Items.Item(0) = "First post"
        c_bar_dir.Items.Item(1) = "Center"
        c_bar_dir.Items.Item(2) = "Last post"
        c_tip.SetToolTip(c_bar_dir, "Fixed point when changing module width")
        Label72.Text = "Fixed point"

        'Tab: Rilevati

        c_tablat_ril.Text = "Embankments"

        'Rilevati
        c_ten0_ril.PanTitolo = "Rockfall protection embankments"
        ' The embankment panel has two pages whose controls mirror each other: r-prefixed names
        ' for the embankment on c_rpa_tab0, and f-prefixed names for the rocktrap on c_rpa_tab1
        ' (rda/fda, rht/fht, rspi/fspi and so on).
        c_rpa_tab0.Text = "Embankment"
        Label92.Text = "Distance ="
        c_rpa_rda.NumToolTip = "Distance from the axis"
        c_tip.SetToolTip(c_rpa_rda, "Distance from the axis")
        Label56.Text = "Total heigth ="
        c_rpa_rspi.Text = "    Level"
        ' A three-line hint. Its last line warns that levelling cannot be undone, and the Assign
        ' and Build hints that follow end with the same warning.
        c_tip.SetToolTip(c_rpa_rspi, "Level the embankment to the ground" & vbCrLf & "(Z level of the) embankment's base." & vbCrLf & "WARNING: this process is not reversible.")
        c_rpa_rht.NumToolTip = "Embankment's total height"
        c_tip.SetToolTip(c_rpa_rht, "Embankment's total height")
        c_rpa_rast.Text = "    Assign"
        c_tip.SetToolTip(c_rpa_rast, "Set the terrain's type to the triangles under the embankment's shape." & vbCrLf & "WARNING: this process is not reversible.")
        c_rpa_rver.Text = "    Build"
        c_tip.SetToolTip(c_rpa_rver, "Model the slope under the embankment" & vbCrLf & "to the protection's trapezoidal shape." & vbCrLf & "WARNING: this process is not reversible.")
        Label57.Text = "Terrain's type t. ="
        ' rtt0, rtts and rtt1 choose the terrain type for face 1, the top face and face 2; the
        ' rocktrap repeats this with ftt0, fttb and ftt1.
        c_tip.SetToolTip(c_rpa_rtt0, "Terrain's type for the face 1" & vbCrLf & "of the embankment")
        c_tip.SetToolTip(c_rpa_rtts, "Terrain's type for the top face" & vbCrLf & "of the embankment")
        Label52.Text = "Terrain's type 1 ="
        c_tip.SetToolTip(c_rpa_rtt1, "Terrain's type for the face 2" & vbCrLf & "of the embankment")
        Label54.Text = "Incl. 2 ="
        Label51.Text = "Terrain's type 2 ="
        ' Both face inclinations are measured from the horizontal plane, per the hints on ri0 and
        ' ri1.
        c_rpa_ri1.NumToolTip = "Inclination of face 2, from the horizontal plane"
        c_tip.SetToolTip(c_rpa_ri1, "Inclination of face 2, from the horizontal plane")
        c_rpa_rls.NumToolTip = "Top face width"
        c_tip.SetToolTip(c_rpa_rls, "Top face width")
        Label55.Text = "Incl. 1 ="
        Label53.Text = "Width t. ="
        c_rpa_ri0.NumToolTip = "Inclination of face 1, from the horizontal plane"
        c_tip.SetToolTip(c_rpa_ri0, "Inclination of face 1, from the horizontal plane")
        ' Rocktrap page. Each control here matches one on the embankment page, with the top face
        ' replaced by a bottom face.
        c_rpa_tab1.Text = "Rocktrap"
        Label67.Text = "Distance ="
        c_rpa_fda.NumToolTip = "Distance from the axis"
        c_tip.SetToolTip(c_rpa_fda, "Distance from the axis")
        c_rpa_fspi.Text = "    Level"
        c_tip.SetToolTip(c_rpa_fspi, "Level the embankment to the ground" & vbCrLf & "(Z level of the) Rocktrap's top." & vbCrLf & "WARNING: this process is not reversible.")
        c_rpa_fast.Text = "    Assign"
        c_tip.SetToolTip(c_rpa_fast, "Set the terrain's type to the triangles under the rocktrap's shape." & vbCrLf & "WARNING: this process is not reversible.")
        ' The rocktrap's counterpart of Build is captioned Dig, since per its hint it shapes the
        ' slope into a trapezoidal ditch.
        c_rpa_fver.Text = "    Dig"
        c_tip.SetToolTip(c_rpa_fver, "Model the slope under the rocktrap" & vbCrLf & "to the ditch's trapezoidal shape" & vbCrLf & "WARNING: this process is not reversible.")
        Label58.Text = "Total heigth ="
        c_rpa_fht.NumToolTip = "Rocktrap's total height"
        c_tip.SetToolTip(c_rpa_fht, "Rocktrap's total height")
        Label61.Text = "Terrain's type b. ="
        c_tip.SetToolTip(c_rpa_ftt0, "Terrain's type for the face 1" & vbCrLf & "of the rocktrap")
        c_tip.SetToolTip(c_rpa_fttb, "Terrain's type for the bottom face" & vbCrLf & "of the rocktrap")
        Label62.Text = "Terrain's type 1 ="
        c_tip.SetToolTip(c_rpa_ftt1, "Terrain's type for the face 2" & vbCrLf & "of the rocktrap")
        Label63.Text = "Incl. 2 ="
        Label64.Text = "Terrain's type 2 ="
        c_rpa_fi1.NumToolTip = "Inclination of face 2, from the horizontal plane"
        c_tip.SetToolTip(c_rpa_fi1, "Inclination of face 2, from the horizontal plane")
        ' The rocktrap has a bottom-face width (flb) where the embankment has a top-face width
        ' (rls).
        c_rpa_flb.NumToolTip = "Bottom face width"
        c_tip.SetToolTip(c_rpa_flb, "Bottom face width")
        Label65.Text = "Incl. 1 ="
        Label66.Text = "Width b. ="
        c_rpa_fi0.NumToolTip = "Inclination of face 1, from the horizontal plane"
        c_tip.SetToolTip(c_rpa_fi0, "Inclination of face 1, from the horizontal plane")
        Label59.Text = "Description ="
        c_tip.SetToolTip(c_rpa_desc, "Embankment's description")
        Label60.Text = "Selected element ="
        c_rpa_svu.Text = "    Clear"
        c_tip.SetToolTip(c_rpa_svu, "Removes all the embankments")
        c_rpa_agg.Text = "    Add"
        c_tip.SetToolTip(c_rpa_agg, "Add a new embankment")
        c_rpa_eli.Text = "    Remove"
        c_tip.SetToolTip(c_rpa_eli, "Remove the selected embankment")

        'Vertici dell'elemento
        c_ten1_ril.PanTitolo = "Vertices of the selected element"
        c_tip.SetToolTip(c_rpa_pti, "Set the coordinates of the currently selected point" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_rpa_ptm, "Redefine all the embankment's points" & vbCrLf & "with the mouse on the slope")


        'pannello analisi e risultati
        c_tablat_ana.Text = "Analysis and Results"

        'Schede: Analisi
        c_ten0_ana.PanTitolo = "Perform analysis and animate results"
        ' These three checkboxes select which statistics the analysis computes: per triangle and
        ' terrain type, per sampling section and per barrier.
        c_an_calc_are.Text = "Areas"
        c_tip.SetToolTip(c_an_calc_are, "Determines whether to perform statistical analysis of results for triangles and terrain types on the slope.")
        c_an_calc_sez.Text = "Sections"
        c_tip.SetToolTip(c_an_calc_sez, "Determines whether to perform statistical analysis of results for sampling sections.")
        c_an_calc_bar.Text = "Barriers"
        c_tip.SetToolTip(c_an_calc_bar, "Determines whether to perform statistical analysis of results for barriers.")

        ' Playback and camera buttons receive only hover hints; their captions stay as designed.
        c_tip.SetToolTip(c_an_st_play, "Play")
        c_tip.SetToolTip(c_an_st_pause, "Pause")
        c_tip.SetToolTip(c_an_st_turtle, "Slow motion")
        c_tip.SetToolTip(c_an_st_ffo, "Fast forward")
        c_tip.SetToolTip(c_an_st_snail, "Very slow motion")
        c_tip.SetToolTip(c_an_st_rew, "Fast backward")
        c_tip.SetToolTip(c_an_cam_stop, "Stop")
        c_tip.SetToolTip(c_an_cam_play, "Follow the rock path with the camera's point of view")
        c_tip.SetToolTip(c_an_mas_stop, "Stop")
        Label22.Text = "Start animation"
        c_tip.SetToolTip(c_an_mas_play, "Plays the rock falling animation")
        ' c_an_calc and c_an_mas_play get hints, while Label18 and Label22 carry their visible
        ' captions.
        c_tip.SetToolTip(c_an_calc, "Start the rock falling analysis")
        Label18.Text = "Start analysis"
        Label26.Text = "(time scale)"

        ' Probability panel: a constant-seed option plus three mutually described choices for
        ' drawing random numbers (none, one per block path, or a new one for each event).
        c_ten1_ana.PanTitolo = "Probability settings"

        c_oc2_cas_fis.Text = "Constant seed"
        c_tip.SetToolTip(c_oc2_cas_fis, "Allows you to specify the seed value to generate the same sequence of random numbers.")
        c_oc_scartoNul.Text = "None"
        ' The None option is described as fully deterministic, with random number generation
        ' turned off.
        c_tip.SetToolTip(c_oc_scartoNul, "Deterministic analysis." & vbCrLf & "Random Number generation is off.")
        c_oc_scartoFis.Text = "Fixed for each path"
        c_tip.SetToolTip(c_oc_scartoFis, "A Random Number is generated for each block," & vbCrLf & "and usedfor all the values along his path.")
        c_oc_scartoAle.Text = "Generated for each ""event"""
        ' A three-line hint listing initial speed, bouncing and sliding as events that each draw a
        ' fresh random value under this option.
        c_tip.SetToolTip(c_oc_scartoAle, "A new Random Number is generated for each event along the block's path," & vbCrLf & "each time a new value is necessary (initial speed, bouncing, sliding, ecc)," & vbCrLf & "a new random value is generated.")

        c_ten2_ana.PanTitolo = "Settings for types of motion"

        Label6.Text = "Switch from fly to friction if:"
        Label34.Text = "Normal speed less than"
        ' The hint is attached to the label, not to an input. A ToolTip works on any Control, so
        ' hovering the caption shows the explanation.
        c_tip.SetToolTip(Label34, "If the speed component perpendicular to the slope is less tha this value" & vbCrLf & "the type of motion switches from ""fly"" to ""friction""")
        Label33.Text = "Bounce with (length / diameter) less than"
        ' The bounce threshold is relative to block size: the entered value is multiplied by the
        ' block diameter. With a value of 2 and a diameter of 0.5, bounces shorter than 1 length
        ' unit switch the motion from fly to friction.
        c_tip.SetToolTip(Label33, "If the length of bounce is less that this value" & vbCrLf & "multiplied by the block's diameter" & vbCrLf & "the type of motion switches from ""fly"" to ""friction""")
        Label32.Text = "Time between bounces less than"
        c_tip.SetToolTip(Label32, "If the time between a rebound and the next is less that this value" & vbCrLf & "the type of motion switches from ""fly"" to ""friction""")

        c_ten5_par.PanTitolo = "Parameters of motion"
        c_oc_rnm.Text = "Correct Rn according to M"
        ' Two optional scale factors for the normal restitution coefficient Rn, one by block mass
        ' and one by the normal speed component; c_oc_rnv_k receives only the hint naming it as
        ' the equation parameter.
        c_tip.SetToolTip(c_oc_rnm, "Determines whether to apply a scale factor to the" & vbCrLf & "normal coefficient of restitution according to" & vbCrLf & "the mass of a block")
        c_oc_rnv.Text = "Correct Rn according to V"
        c_tip.SetToolTip(c_oc_rnv, "Determines whether to apply a scale factor to the" & vbCrLf & "normal coefficient of restitution according to" & vbCrLf & "the normal component of the block's speed")
        c_tip.SetToolTip(c_oc_rnv_k, "Equation parameter")

        c_ten3_ana.PanTitolo = "Stopping conditions"
        ' Stopping options: speed below a limit, energy below a limit shown in kJ by Label25, or
        ' both at once.
        c_oc_stopXentrambi.Text = "In both cases"
        c_oc_stopXvel.Text = "Speed <"
        Label25.Text = "kJ"
        c_oc_stopXen.Text = " Energy <"

        c_ten4_ana.PanTitolo = "Barrier settings"
        ' The sdv, Delta, Rt and Rn labels belong to the barrier-behaviour inputs.
        Label1.Text = "Barriers behavior:"
        Label30.Text = "sdv ="
        Label31.Text = "Delta ="
        Label19.Text = "sdv ="
        Label20.Text = "sdv ="
        Label17.Text = "Rt ="
        Label11.Text = "Rn ="
        ' The two preset captions state their fixed coefficients (Rn=0, Rt=0 and Rn=1, Rt=1),
        ' while the custom option leaves Rn and Rt to the labelled fields above.
        c_bar_tipo_2.Text = "custom"
        c_bar_tipo_1.Text = "elastic (Rn=1;Rt=1)"
        c_bar_tipo_0.Text = "anelastic  (Rn=0;Rt=0)"

        'Pannello disegno
        c_tablat_dis.Text = "Drawing"

        'Vista
        c_ten0_dis.PanTitolo = "Lights & Camera"
        c_odis_neb_att.Text = "Distance fog"
        ' The two light buttons carry hints only: one restores the default lighting, the other
        ' keeps just the uniform light.
        c_tip.SetToolTip(c_odis_luc_uni, "Reset to default" & vbCrLf & "illumination settings.")
        c_tip.SetToolTip(c_odis_luc_res, "Turn off directional lights, keeps" & vbCrLf & "only the uniform light on.")
        Label28.Text = "Ambiental light:"
        c_tip.SetToolTip(Label28, "Diffuse light that acts on" & vbCrLf & "all objects in an uniform way.")
        Label27.Text = "Vertical light:"
        Label13.Text = "Lateral light:"
        Label4.Text = "Front light:"
        ' A four-line hint attached to the Front light label, explaining that the result depends
        ' on ray direction, surface normal and observer position.
        c_tip.SetToolTip(Label4, "Directional light in the direction of the look vector." & vbCrLf & "The effect depends on the direction of the light rays," & vbCrLf & "the normal of the illuminated surface," & vbCrLf & " and the observer's location.")
        Label71.Text = "Point of view:"
        Label70.Text = "Look direction:"
        Label69.Text = "Up axis:"
        ' Store and load buttons for the view settings, with hints only.
        c_tip.SetToolTip(c_odis_pos_sal, "Stores the current settings.")
        c_tip.SetToolTip(c_odis_pos_car, "Load the last stored settings.")

        'Disegno dati
        c_ten1_dis.PanTitolo = "Data Drawing"
        ' Data-drawing toggles. Several share the caption Text or Transparent and are told apart
        ' only by their names, for example c_odis_seztes for sections and c_odis_bartes for
        ' barriers.
        c_odis_versbor.Text = "Edges"
        c_odis_versfum.Text = "Smooth"
        c_odis_riltrasp.Text = "Transparent"
        c_odis_rilevati.Text = "Embankments"
        c_odis_iiptes.Text = "Text"
        c_odis_iip.Text = "Isolines"
        c_odis_seztes.Text = "Text"
        c_odis_bartes.Text = "Text"
        c_odis_seztrasp.Text = "Transparent"
        c_odis_sezioni.Text = "Sections"
        c_odis_boe.Text = "Landmarks"
        c_odis_traiett_tes.Text = "Paths text"
        c_odis_bartrasp.Text = "Transparent"
        c_odis_barriere.Text = "Barriers"
        c_odis_velini.Text = "Ini. speed"
        c_odis_vertrasp.Text = "Transparent"
        c_odis_assGlo.Text = "Global axes"
        c_odis_estFron.Text = "Slope bounds"
        c_odis_disgaggio.Text = "Niches"
        c_odis_disgates.Text = "Text"
        Label37.Text = "Slope:"
        c_odis_traiett.Text = "Paths"
        c_odis_quoFron.Text = "Slope altitudes"

        'Disegno risultati traiettorie
        c_ten2_dis.PanTitolo = "Results drawing - Paths"
        ' Path-result drawing choices: one caption for each quantity that can colour a path, plus
        ' a No value option.
        c_od_dtra_maxtot.Text = "Scale of maximum values among the analyzed paths"
        c_od_dtra_dori.Text = "Distance from origin"
        c_od_dtra_tmot.Text = "Type of motion"
        c_od_dtra_vel.Text = "Speed"
        c_od_dtra_ene.Text = "Energy"
        c_od_dtra_null.Text = "No value"

        'Disegno risultati pendio
        c_ten3_dis.PanTitolo = "Results drawing - slope"
        c_od_dpro_hpr.Text = "Bounce height"
        c_tip.SetToolTip(c_od_dpro_hpr, "Height of trajectories passing over the slope.")

        ' c_od_dpro_conele is the only option in this slope-results panel that gets no hover hint.
        c_od_dpro_conele.Text = "With elevation"

        c_od_dpro_nfer.Text = "Number of still blocks"
        c_tip.SetToolTip(c_od_dpro_nfer, "Number of trajectories that stop at one point.")
        c_od_dpro_nimp.Text = "Number of transiting blocks"
        c_tip.SetToolTip(c_od_dpro_nimp, "Number of trajectories that hit a triangle or cross the area above it.")
        c_od_dpro_vel.Text = "Speed"
        c_tip.SetToolTip(c_od_dpro_vel, "Maximum speed between intersecting trajectories.")
        c_od_dpro_ene.Text = "Energy"
        c_tip.SetToolTip(c_od_dpro_ene, "Maximum energy between intersecting trajectories.")

        c_ten4_dis.PanTitolo = "Landmarks"
        ' The landmark pick button gets a hint only; the Clear, Add and Remove captions follow the
        ' common four-space pattern.
        c_tip.SetToolTip(c_boe_pti, "Set the coordinates of the currently selected cairn" & vbCrLf & "with the mouse on the slope")
        c_boe_svu.Text = "    Clear"
        c_boe_agg.Text = "    Add"
        c_boe_eli.Text = "    Remove"


        'Selections

        'piano verticale
        c_tablat_sel.Text = "Selections"
        c_ten0_sel.PanTitolo = "Vertical plane"
        ' The only statement here that changes layout instead of text: it sets this panel to a
        ' fixed 332 by 159 pixels each time the English wording is applied.
        c_ten0_sel.Size = New System.Drawing.Size(332, 159)

        GroupBox2.Text = "Actions"
        c_p2d_esp_dxf.Text = "    Export"
        ' The plane export buttons share the caption Export and differ only in their hints, one
        ' for a .dxf contour and one for the fuller export.
        c_tip.SetToolTip(c_p2d_esp_dxf, "Cut the slope with the given vertical plane" & vbCrLf & "and export the contour to a .dxf file")
        c_p2d_esp_georocce.Text = "    Export"
        c_tip.SetToolTip(c_p2d_esp_georocce, "Cut the slope with the given vertical plane" & vbCrLf & "and export the terrain types, the detachment niches," & vbCrLf & "the barriers and the generated the contour in IS GeoRocce")
        c_p2d_dis.Text = "Show in graphics"
        c_tip.SetToolTip(c_p2d_p1, "Set the second vertex for the vertical plane" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_p2d_p0, "Set the first vertex for the vertical plane" & vbCrLf & "with the mouse on the slope")
        Label41.Text = "X ="
        Label42.Text = "Y ="
        Label43.Text = "X ="
        Label45.Text = "Y ="

        'sequenza piani verticali
        c_ten1_sel.PanTitolo = "Sequence of vertical planes"
        GroupBox3.Text = "Actions"
        c_s2d_esp_dxf.Text = "    Export"
        ' The sequence-of-planes exports reuse, word for word, the hints of the single-plane
        ' exports above.
        c_tip.SetToolTip(c_s2d_esp_dxf, "Cut the slope with the given vertical plane" & vbCrLf & "and export the contour to a .dxf file")
        c_s2d_esp_georocce.Text = "    Export"
        c_tip.SetToolTip(c_s2d_esp_georocce, "Cut the slope with the given vertical plane" & vbCrLf & "and export the terrain types, the detachment niches," & vbCrLf & "the barriers and the generated the contour in IS GeoRocce")
        c_tip.SetToolTip(c_s2d_ptm, "Redefine all the polygon vertices" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_s2d_pti, "Set the coordinates of the currently selected vertex" & vbCrLf & "with the mouse on the slope")
        c_s2d_svu.Text = "    Clear"
        c_s2d_agg.Text = "    Add"
        c_s2d_eli.Text = "    Remove"
        c_s2d_dis.Text = "Show in graphics"

        'cilindro verticale
        c_ten2_sel.PanTitolo = "Vertical cylinder"
        GroupBox1.Text = "Actions"
        c_c2d_assver.Text = "    Assign"
        ' The cylinder actions (Assign, Remove, Move, Terrain) all act on the polygonal cylinder
        ' defined for selection; only their hints say which part is affected.
        c_tip.SetToolTip(c_c2d_assver, "Set the coordinates of all vertices" & vbCrLf & "contained in the polygonal cylinder defined for selection")
        c_c2d_elitri.Text = "    Remove"
        c_tip.SetToolTip(c_c2d_elitri, "Remove all the triangles (inside or outside)" & vbCrLf & "the polygonal cylinder defined for selection")
        c_c2d_traver.Text = "    Move"
        c_tip.SetToolTip(c_c2d_traver, "Move the coordinates of all vertices" & vbCrLf & "contained in the polygonal cylinder defined for selection")
        c_c2d_assterps.Text = "    Terrain"
        c_tip.SetToolTip(c_c2d_assterps, "Assign a terrain type to all the triangles inside" & vbCrLf & "the polygonal cylinder defined for selection")
        c_tip.SetToolTip(c_c2d_ptm, "Reset the coordinates of all vertices of the polygonal cylinder" & vbCrLf & "with the mouse on the slope")
        c_tip.SetToolTip(c_c2d_pti, "Reset the coordinates of the currently selected vertex of the polygonal cylinder" & vbCrLf & "with the mouse on the slope")
        c_c2d_svu.Text = "    Clear"
        c_c2d_agg.Text = "    Add"
        c_c2d_eli.Text = "    Remove"
        c_c2d_dis.Text = "Show in graphics"


        'Menù


        'File
        m_file.Text = "&File"
        m_file_nuovo.Text = "&New"
        m_file_apri.Text = "&Open"
        m_file_salva.Text = "&Save"
        m_file_salvacn.Text = "Save &as"
        m_file_esci.Text = "&Quit"

        'Dati
        m_dati.Text = "&Data"
        m_dati_impasc.Text = "Import DTM/DEM from &ASC file"
        m_dati_impstlasc.Text = "Import from &STL (ASCII) file"
        m_dati_impstlbin.Text = "Import from &STL (Binario) file"
        m_dati_impxyz.Text = "Import from &XYZ (Gridded) file"
        m_dati_assterpq.Text = "Assign terrain by &altitude"
        m_dati_assterps.Text = "Assign terrain by selection"
        m_dati_modtri.Text = "Edit triangle"
        m_dati_eliverzmin.Text = "Remove al verticel with altitude Zinf"
        m_dati_scaver.Text = "Scale vertices coordinates"
        m_dati_fsbar.Text = "Coefficients for barriers"
        m_dati_fsrpa.Text = "Coefficients for embankments"

        'Analisi
        m_calc.Text = "&Analysis"
        m_calc_calcola.Text = "&Start analysis"
        m_calc_anatra.Text = "Results, Paths ..."
        m_calc_anabar.Text = "Results, Barriers ..."
        m_calc_anasez.Text = "Results, Sections ..."
        m_calc_anamap.Text = "Results, Maps ..."
        m_calc_anaril.Text = "Results, Embankments ..."
        m_calc_anapro.Text = "Contour analysis ..."
        m_calc_espshp.Text = "Export shapefile ..."
        ' The ampersand sits in the middle here, so R becomes the access key for Save report.
        m_calc_crearel.Text = "Save &report"

        'Strumenti
        m_stru.Text = "&Tools"
        m_stru_opz.Text = "&Options"
        m_stru_opzrel.Text = "Options for &report"
        m_stru_opzcal.Text = "Options for &analysis"
        m_stru_opzdirx.Text = "3D Graphics"

        'Info
        m_info.Text = "?"
        m_info_manu.Text = "Summary"
        m_info_tuto.Text = "Tutorial"
        m_info_ifas.Text = "Send file to &help..."
        m_info_cont.Text = "About..."


        ' barra degli strumenti
        c_tool_nuovo.Text = "&New"
        c_tool_apri.Text = "&Open"
        c_tool_salva.Text = "&Save"
        c_tool_stampa.Text = "&Print"
        c_tool_taglia.Text = "&Cut"
        c_tool_copia.Text = "&Copy"
        c_tool_incolla.Text = "&Paste"

        c_tool_vista_3d.Text = "3D View"
        ' Toolbar items are not Controls, so c_tip.SetToolTip cannot target them; their hints go
        ' into their own ToolTipText property instead.
        c_tool_vista_3d.ToolTipText = "Perspective view"
        c_tool_vista_sopra.Text = "Above"
        c_tool_vista_sopra.ToolTipText = "Perspective view - from above"
        c_tool_vista_fronte.Text = "Front"
        c_tool_vista_fronte.ToolTipText = "Perspective view - from the front"
        c_tool_vista_lato.Text = "Side"
        c_tool_vista_lato.ToolTipText = "Perspective view - on one side"
        ' The three camera tools all show the caption 3D and are told apart only by their hover
        ' hints: move, rotate the model, rotate the camera.
        c_tool_cad_trasla.Text = "3D"
        c_tool_cad_trasla.ToolTipText = "3D View: move the point of view" & vbCrLf & "(WITH THE MOUSE WHEEL BUTTON)"
        c_tool_cad_ruotamodello.Text = "3D"
        c_tool_cad_ruotamodello.ToolTipText = "3D View: rotate the model" & vbCrLf & "(WITH THE MOUSE WHEEL BUTTON)"
        c_tool_cad_ruotavista.Text = "3D"
        c_tool_cad_ruotavista.ToolTipText = "3D View: rotate the camera" & vbCrLf & "(WITH THE MOUSE WHEEL BUTTON)"

        c_tool_calcola.Text = "Run &analysis"
        c_tool_info.Text = "&?"

        ' The language switches in the status bar keep the codes IT and EN whichever language is
        ' active.
        c_status_lin_it.Text = "IT"
        c_status_lin_en.Text = "EN"

        ' The window caption is set last, after every child control.
        Me.Text = "IS GeoMassi"
    End Sub
#End Region
End Class
