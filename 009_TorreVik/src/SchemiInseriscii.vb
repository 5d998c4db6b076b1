' Lets the user pick a predefined bar schema from the mr_*.dbs files in a TorreVik folder under
' g_dp.DirCustom, previews it on the main Principale form, and then either keeps it or restores
' the bars that were there before. On Load the global fe1_ bar arrays are copied into the _BK
' fields, the base files are made sure to exist, and the list is filled with a [V] or [X]
' suitability mark for each file. Selecting, confirming or changing an option runs
' AggiornaDisegnoPrincipale, which checks suitability, runs the schema and, for the Fusto or
' Fondazione option, keeps only that group of new bars and puts the rest back from the snapshot.
' Cancel copies the snapshot back over the live arrays. The m_eventoff flag silences the list and
' option handlers while the code changes those controls itself.
Imports System.IO
Imports MideVan

Public Class SchemiInseriscii

    ''' <summary>
    ''' Must be set before the form loads, since Load, FormClosing and every preview call methods on
    ''' m_prc.
    ''' </summary>
    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property

#Region "Backup dati ferri"
    ''' <summary>
    ''' Snapshot of the global fe1_ arrays, taken once in BK_ferri at Load; later previews only read
    ''' it, so Cancel always returns to the state from when the form opened. Each array has 21 slots
    ''' (0 to 20), and the second index of the _for arrays runs over a bar's fe1_nrover points.
    ''' </summary>
    Private fe1_nrofor_BK As Integer
    Private fe1_nrover_BK(0 To 20) As Integer
    Private fe1_Xfor_BK(0 To 20, 0 To 20) As Double
    Private fe1_Yfor_BK(0 To 20, 0 To 20) As Double
    Private fe1_Zfor_BK(0 To 20, 0 To 20) As Double
    Private fe1_diamet_BK(0 To 20) As Double
    Private fe1_nrofer_BK(0 To 20) As Integer
    Private fe1_Xfin_BK(0 To 20) As Double
    Private fe1_Yfin_BK(0 To 20) As Double
    Private fe1_Zfin_BK(0 To 20) As Double
    Private fe1_regcaI_BK(0 To 20) As Integer
    Private fe1_regcaF_BK(0 To 20) As Integer
    Private fe1_contin_BK(0 To 20) As Integer
    Private fe1_gruppo_BK(0 To 20) As Integer
    Private fe1_tipfer_BK(0 To 20) As String
    Private fe1_etiche_BK(0 To 20) As String
#End Region

    ''' <summary>
    ''' While True, the list and option handlers return at once, so that filling the list or setting
    ''' a check from code does not start a preview.
    ''' </summary>
    Private m_eventoff As Boolean
    Private m_prc As Principale
    ''' <summary>
    ''' Holds the schema file names without extension, in the same order as c_lstsch, so a list
    ''' index can be used directly with Elemento to build the file path.
    ''' </summary>
    Private m_lnf As New SDaVetStringhe
    ''' <summary>
    ''' Folder holding all schema files; it is built once per instance from g_dp.DirCustom.
    ''' </summary>
    Private ds As String = g_dp.DirCustom & "\TorreVik"

#Region "inizializzazione form"
    Public Sub New()
        MyBase.New()
        ' Setting c_schins_2.Checked below would otherwise fire its CheckedChanged handler before
        ' m_prc is set.
        m_eventoff = True

        Me.InitializeComponent()

        MideVan.WGui.ScalaFontDpi(Me, 96)

        ' Only for the a_ca wall type can the user choose between the three bar options; for any
        ' other type the code forces Fondazione and locks all three.
        If ESG1_tipo = Tipo_Muro.a_ca Then
            c_schins_0.Enabled = True
            c_schins_1.Enabled = True
            c_schins_2.Enabled = True
        Else
            c_schins_2.Checked = True
            c_schins_0.Enabled = False
            c_schins_1.Enabled = False
            c_schins_2.Enabled = False
        End If

        m_eventoff = False
        AggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' For English and French the texts are always rewritten; for any other code they change only
    ''' when forza is True, so the constructor's False call leaves the designer texts in place.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If
    End Sub

    Private Sub AggiornaLinguaIt()
        'Button1
        Button1.Text = "      Conferma"
        ToolTip1.SetToolTip(Button1, "Applica lo schema selezionato e chiudi")
        'btn_datiGen_annulla
        btn_datiGen_annulla.Text = "     Annulla"
        'Label1
        Label1.Text = "Selezionare il tipo di ""schema ferri predefiniti"" più adatto al lavoro corrente (indicati con [v] " & vbCrLf & _
                      "gli schemi applicabili e con [x] quelli non applicabili)."
        'lb_attenzione
        lb_attenzione.Text = "ATTENZIONE schema selezionato non adatto" & vbCrLf & _
                             "alla configurazione Muri/Conci/Fondazione!" & vbCrLf
        'Button2
        ToolTip1.SetToolTip(Button2, "Visualizza messaggi idoneità schema")
        'Label2
        Label2.Text = "Dettagli idoneità dello Schema Ferri :"
        'Button3
        ToolTip1.SetToolTip(Button3, "Reset Schemi Ferri")
        '--------------------------------------------
        'Label33
        Label33.Text = "Copriferro :"
        'c_schins_0
        c_schins_0.Text = "Tutto"
        'c_schins_1
        c_schins_1.Text = "Fusto"
        'c_schins_2
        c_schins_2.Text = "Fondazione"
        '--------------------------------------------
        Me.Text = "Schema Ferri"
    End Sub

    Private Sub AggiornaLinguaEn()
        'Button1
        Button1.Text = "      Apply"
        ToolTip1.SetToolTip(Button1, "Apply the selected layout and close")
        'btn_datiGen_annulla
        btn_datiGen_annulla.Text = "     Cancel"
        'Label1
        Label1.Text = "Select the ""default reinforcements layout"" more suited to the current project (denoted by [v] " & vbCrLf & _
                      " = applicable layout, by [x] = not applicable)."
        'lb_attenzione
        lb_attenzione.Text = "WARNING the selected layout is not suited" & vbCrLf & _
                             "to the configuration of Wall/Slices/Footing!" & vbCrLf
        'Button2
        ToolTip1.SetToolTip(Button2, "Display suitability related messages")
        'Label2
        Label2.Text = "Details about suitability of Reinf. Layout :"
        'Button3
        ToolTip1.SetToolTip(Button3, "Reset Reinforcements Layout")
        '--------------------------------------------
        'Label33
        Label33.Text = "Conc. cover :"
        'c_schins_0
        c_schins_0.Text = "All"
        'c_schins_1
        c_schins_1.Text = "Stem"
        'c_schins_2
        c_schins_2.Text = "Footing"
        '--------------------------------------------
        Me.Text = "Reinforcements Layouts"
    End Sub

    Private Sub AggiornaLinguaFr()
        'Button1
        Button1.Text = "      Appliquer"
        ToolTip1.SetToolTip(Button1, "Appliquer la disposition sélectionnée et fermer")
        'btn_datiGen_annulla
        btn_datiGen_annulla.Text = "     Annuler"
        'Label1
        Label1.Text = "Sélectionnez la ""disposition des barres"" la plus adapté au projet (noté par [v] " & vbCrLf & _
                      " = disposition applicable, par [x] = pas applicable)."
        'lb_attenzione
        lb_attenzione.Text = "ATTENTION la disposiziotn sélectionnée n'est pas congruent" & vbCrLf & _
                             "avec la configuration du Mur/Tranche/Semelle!" & vbCrLf
        'Button2
        ToolTip1.SetToolTip(Button2, "Afficher les messages relatifs à la congruence")
        'Label2
        Label2.Text = "Détails sur la congruence de la Disposit. des arm. :"
        'Button3
        ToolTip1.SetToolTip(Button3, "Reset Reinforcements Layout")
        '--------------------------------------------
        'Label33
        Label33.Text = "Enrobage b. :"
        'c_schins_0
        c_schins_0.Text = "Tout"
        'c_schins_1
        c_schins_1.Text = "Voile"
        'c_schins_2
        c_schins_2.Text = "Semelle"
        '--------------------------------------------
        Me.Text = "Dispositions des Armatures"
    End Sub
#End Region

#Region "Gestione FormSchemiInseriscii e caricamento dati"
    ''' <summary>
    ''' Visuali(1) is called both here and at Load, so the main form gets the same call whether the
    ''' dialog closes through a button or through the window frame.
    ''' </summary>
    Private Sub SchemiInseriscii_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        m_prc.Visuali(1)
    End Sub

    Private Sub SchemiInseriscii_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_eventoff = True

        ' 482 is the narrow width; Button2 switches between it and 698 to show or hide the detail
        ' area.
        Me.Width = 482

        m_prc.Visuali(1)
        ' The snapshot must be taken before any preview changes the fe1_ arrays, so it comes
        ' before CaricaSchemi, which can select a list entry.
        BK_ferri()
        CaricaSchemi()

        lb_spieg.Text = "- - -"
        lb_attenzione.Visible = False
        ' Shows the current global cover value; the c_cprf handler writes accepted edits back to
        ' cp1_Cprf.
        c_cprf.NumValore = cp1_Cprf

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Copies only the first fe1_nrofor bars, and for each bar only its first fe1_nrover points,
    ''' into the _BK arrays; slots past those counts keep whatever they held before.
    ''' </summary>
    Private Sub BK_ferri()
        Dim i1 As Integer
        Dim i2 As Integer

        'mem. dati dei ferri
        fe1_nrofor_BK = fe1_nrofor

        For i1 = 0 To fe1_nrofor_BK - 1

            fe1_nrover_BK(i1) = fe1_nrover(i1)

            For i2 = 0 To fe1_nrover_BK(i1) - 1

                fe1_Xfor_BK(i1, i2) = fe1_Xfor(i1, i2)
                fe1_Yfor_BK(i1, i2) = fe1_Yfor(i1, i2)
                fe1_Zfor_BK(i1, i2) = fe1_Zfor(i1, i2)

            Next i2

            fe1_diamet_BK(i1) = fe1_diamet(i1)
            fe1_nrofer_BK(i1) = fe1_nrofer(i1)
            fe1_Xfin_BK(i1) = fe1_Xfin(i1)
            fe1_Yfin_BK(i1) = fe1_Yfin(i1)
            fe1_Zfin_BK(i1) = fe1_Zfin(i1)
            fe1_regcaI_BK(i1) = fe1_regcaI(i1)
            fe1_regcaF_BK(i1) = fe1_regcaF(i1)
            fe1_contin_BK(i1) = fe1_contin(i1)
            fe1_gruppo_BK(i1) = fe1_gruppo(i1)
            fe1_tipfer_BK(i1) = fe1_tipfer(i1)
            fe1_etiche_BK(i1) = fe1_etiche(i1)

        Next i1
    End Sub

    'funzione che verifica l'esistenza degli schemi base e li ricrea se mancanti
    Public Sub CreaSchemiBase()
        ' The thirteen base names are fixed. Each missing file is passed to its matching
        ' WinCtr.RisSchema routine, and files already present are left as they are, so schemas the
        ' user has edited are not overwritten.
        Dim dpb1 As String = ds & "\mr_001.dbs"
        Dim dpb2 As String = ds & "\mr_002.dbs"
        Dim dpb3 As String = ds & "\mr_003.dbs"
        Dim dpb4 As String = ds & "\mr_004.dbs"
        Dim dpb5 As String = ds & "\mr_005.dbs"
        Dim dpb6 As String = ds & "\mr_006.dbs"
        Dim dpb7 As String = ds & "\mr_007.dbs"
        Dim dpb8 As String = ds & "\mr_008.dbs"
        Dim dpb9 As String = ds & "\mr_009.dbs"
        Dim dpb10 As String = ds & "\mr_010.dbs"
        Dim dpb11 As String = ds & "\mr_011.dbs"
        Dim dpb12 As String = ds & "\mr_012.dbs"
        Dim dpb13 As String = ds & "\mr_013.dbs"

        ' The folder must exist before files are written into it and before CaricaSchemi lists it;
        ' after the reset in Button3 it will be missing.
        If Not IO.Directory.Exists(ds) Then
            IO.Directory.CreateDirectory(ds)
        End If
        If Not IO.File.Exists(dpb1) Then
            WinCtr.RisSchema001(dpb1)
        End If
        If Not IO.File.Exists(dpb2) Then
            WinCtr.RisSchema002(dpb2)
        End If
        If Not IO.File.Exists(dpb3) Then
            WinCtr.RisSchema003(dpb3)
        End If
        If Not IO.File.Exists(dpb4) Then
            WinCtr.RisSchema004(dpb4)
        End If
        If Not IO.File.Exists(dpb5) Then
            WinCtr.RisSchema005(dpb5)
        End If
        If Not IO.File.Exists(dpb6) Then
            WinCtr.RisSchema006(dpb6)
        End If
        If Not IO.File.Exists(dpb7) Then
            WinCtr.RisSchema007(dpb7)
        End If
        If Not IO.File.Exists(dpb8) Then
            WinCtr.RisSchema008(dpb8)
        End If
        If Not IO.File.Exists(dpb9) Then
            WinCtr.RisSchema009(dpb9)
        End If
        If Not IO.File.Exists(dpb10) Then
            WinCtr.RisSchema010(dpb10)
        End If
        If Not IO.File.Exists(dpb11) Then
            WinCtr.RisSchema011(dpb11)
        End If
        If Not IO.File.Exists(dpb12) Then
            WinCtr.RisSchema012(dpb12)
        End If
        If Not IO.File.Exists(dpb13) Then
            WinCtr.RisSchema013(dpb13)
        End If
    End Sub

    ''' <summary>
    ''' Called at Load, after the reset and after the editor dialog closes, so the list always
    ''' reflects what is on disk at that moment.
    ''' </summary>
    Public Sub CaricaSchemi()
        Dim lf() As String
        Dim df As String
        Dim i As Integer

        CreaSchemiBase()

        ' Every .dbs file in the folder is read, but only names starting with mr_ are kept, in the
        ' order GetFiles returns them; the base files and any other mr_ files the user has added
        ' show up side by side.
        lf = IO.Directory.GetFiles(ds, "*.dbs")
        m_lnf.Svuota()

        For i = 0 To lf.Length - 1
            df = IO.Path.GetFileNameWithoutExtension(lf(i))
            If df.StartsWith("mr_") Then
                m_lnf.Aggiungi(df)
            End If
        Next i
        ' Filling the list changes SelectedIndex, which would otherwise run a full preview of the
        ' first schema.
        m_eventoff = True
        AggiornaListaSchemi()
        m_eventoff = False
    End Sub
#End Region

#Region "Gestione disegno principale"
    ''' <summary>
    ''' Runs the suitability check for every schema with actr False, so each call resets lb_spieg to
    ''' "- - -" and hides the warning; the detailed message appears only when a single schema is
    ''' previewed.
    ''' </summary>
    Public Sub AggiornaListaSchemi()
        Dim i As Integer
        Dim ia As Integer

        ' The old index is read before Clear so the same row can be selected again after the
        ' rebuild.
        ia = c_lstsch.SelectedIndex
        c_lstsch.BeginUpdate()
        c_lstsch.Items.Clear()
        For i = 0 To m_lnf.Numero - 1
            If SchemaAdatto(i, False) Then
                ' sf2_nomsch is read right after SchemaAdatto has run sf3_esegui on file i, so it
                ' belongs to that file. For example, i = 0 gives the prefix "001".
                c_lstsch.Items.Add(String.Format("{0:000} - [V] - {1} ({2})", i + 1, m_lnf.Elemento(i), sf2_nomsch))
            Else
                c_lstsch.Items.Add(String.Format("{0:000} - [X] - {1} ({2})", i + 1, m_lnf.Elemento(i), sf2_nomsch))
            End If
        Next i
        c_lstsch.EndUpdate()
        ' With 13 items and an old index of 4, row 4 is selected again. With an old index of -1
        ' (nothing selected), 13 > -1 holds, so the selection stays at -1 and no schema is picked.
        If c_lstsch.Items.Count > ia Then
            c_lstsch.SelectedIndex = ia
        ElseIf c_lstsch.Items.Count > 0 Then
            c_lstsch.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Verifica se lo schema indicato è adatto alla configurazione
    ''' </summary>
    ''' <param name="i_sc">indice schema</param>
    ''' <param name="actr">se vero aggiorna i contorni delle textbox</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SchemaAdatto(ByVal i_sc As Integer, ByVal actr As Boolean) As Boolean
        Dim df As String
        Dim msg As String
        Dim dimErr As Integer

        ' Runs the schema file in mode 1; everything below then reads the sf2_ results that this
        ' call leaves behind.
        df = String.Format("{0}\{1}.dbs", ds, m_lnf.Elemento(i_sc))
        SchemiFerri.sf3_esegui(df, dimErr, 1)

        If actr Then
            msg = ""
            ' 0 means not applicable: the reasons in sf2_appDesRag, from index 0 to sf2_appNroRag
            ' - 1, are listed one per line in red. 1 gives a localized suitable message in green,
            ' and any other value gives the neutral blue dashes.
            If sf2_applicabilita = 0 Then
                For j As Integer = 0 To sf2_appNroRag - 1
                    msg &= "- " & sf2_appDesRag(j) & vbCrLf
                Next
                lb_spieg.Text = msg
                lb_spieg.ForeColor = Color.Red
            ElseIf sf2_applicabilita = 1 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    lb_spieg.Text = "The selected layout is suitable."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    lb_spieg.Text = "La disposition sélectionnée est appropriée."
                Else
                    lb_spieg.Text = "Schema selezionato adatto."
                End If
                lb_spieg.ForeColor = Color.Green
            Else
                lb_spieg.Text = "- - -"
                lb_spieg.ForeColor = Color.Blue
            End If
        Else
            lb_spieg.Text = "- - -"
            lb_spieg.ForeColor = Color.Blue
        End If
        lb_attenzione.Visible = False
        ' Only the value 0 counts as unsuitable; 1 or any other value returns True, so the list
        ' marks it [V] and the preview goes ahead.
        If sf2_applicabilita = 0 Then
            If actr Then
                lb_attenzione.Visible = True
            End If
            Return False
        End If
        Return True
    End Function

    Private Sub c_lstsch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_lstsch.SelectedIndexChanged
        ' Skipped while the code itself is rebuilding the list or handling an option change, which
        ' run their own preview.
        If m_eventoff Then Exit Sub

        AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
    End Sub

    Public Sub AggiornaDisegnoPrincipale(ByVal i_cs As Integer)
        Dim df As String
        Dim dimErr As Integer

        ' A negative index means no row is selected, so nothing is loaded or redrawn.
        If Not i_cs < 0 Then

            '***************************************
            'Aggiorna disegno in base alconfigurazione
            '***************************************

            If Not SchemaAdatto(i_cs, True) Then
                Exit Sub
            End If

            df = String.Format("{0}\{1}.dbs", ds, m_lnf.Elemento(i_cs))

            Dim msg As String = ""
            ' Mode 0 runs the schema for real; the filters below work on the fe1_ arrays as they
            ' stand after this call.
            SchemiFerri.sf3_esegui(df, dimErr, 0)

            ' The Tutto option takes neither branch, so every bar left by the schema is kept.
            If c_schins_1.Checked Then
                Dim i As Integer
                Dim ii As Integer
                Dim i1 As Integer
                Dim i2 As Integer

                'elimino i ferri nuovi diversi da quelli del muro
                i = 0
                ' i is advanced only when a bar is kept; after a removal the same index is checked
                ' again, against whatever Elimina_Ferro leaves in that slot.
                While i < fe1_nrofor
                    If fe1_tipfer(i).Contains("ferrimuro") Then
                        i += 1
                    Else
                        Elimina_Ferro(i)
                    End If
                End While

                'reinserisco i ferri originali diversi da quelli del muro
                ii = 0
                ' Rebuilding from the snapshot rather than from the current arrays keeps repeated
                ' previews from piling up bars. For example, with snapshot types ferrimuro_a,
                ' ferrifond_b and ferrifond_c, bar a is skipped, and b and c are inserted at index
                ' 0 and then 1, in front of the kept wall bars.
                For i1 = 0 To fe1_nrofor_BK - 1
                    If fe1_tipfer_BK(i1).Contains("ferrimuro") Then Continue For

                    Inserisci_Ferro(ii)
                    fe1_nrover(ii) = fe1_nrover_BK(i1)
                    ' The point count is copied first because it limits this inner loop.
                    For i2 = 0 To fe1_nrover(ii) - 1
                        fe1_Xfor(ii, i2) = fe1_Xfor_BK(i1, i2)
                        fe1_Yfor(ii, i2) = fe1_Yfor_BK(i1, i2)
                        fe1_Zfor(ii, i2) = fe1_Zfor_BK(i1, i2)
                    Next i2
                    fe1_diamet(ii) = fe1_diamet_BK(i1)
                    fe1_nrofer(ii) = fe1_nrofer_BK(i1)
                    fe1_Xfin(ii) = fe1_Xfin_BK(i1)
                    fe1_Yfin(ii) = fe1_Yfin_BK(i1)
                    fe1_Zfin(ii) = fe1_Zfin_BK(i1)
                    fe1_regcaI(ii) = fe1_regcaI_BK(i1)
                    fe1_regcaF(ii) = fe1_regcaF_BK(i1)
                    fe1_contin(ii) = fe1_contin_BK(i1)
                    fe1_gruppo(ii) = fe1_gruppo_BK(i1)
                    fe1_tipfer(ii) = fe1_tipfer_BK(i1)
                    fe1_etiche(ii) = fe1_etiche_BK(i1)
                    ii += 1
                Next i1

            ElseIf c_schins_2.Checked Then
                Dim i As Integer
                Dim ii As Integer
                Dim i1 As Integer
                Dim i2 As Integer

                'elimino i ferri nuovi diversi da quelli della fondazione
                i = 0
                ' Same steps as the Fusto branch with the roles swapped: only new bars whose type
                ' contains ferrifond stay, and every snapshot bar without it is inserted again
                ' from index 0.
                While i < fe1_nrofor
                    If fe1_tipfer(i).Contains("ferrifond") Then
                        i += 1
                    Else
                        Elimina_Ferro(i)
                    End If
                End While

                'reinserisco i ferri originali diversi da quelli della fondazione
                ii = 0
                For i1 = 0 To fe1_nrofor_BK - 1
                    If fe1_tipfer_BK(i1).Contains("ferrifond") Then Continue For

                    Inserisci_Ferro(ii)
                    fe1_nrover(ii) = fe1_nrover_BK(i1)
                    For i2 = 0 To fe1_nrover(ii) - 1
                        fe1_Xfor(ii, i2) = fe1_Xfor_BK(i1, i2)
                        fe1_Yfor(ii, i2) = fe1_Yfor_BK(i1, i2)
                        fe1_Zfor(ii, i2) = fe1_Zfor_BK(i1, i2)
                    Next i2
                    fe1_diamet(ii) = fe1_diamet_BK(i1)
                    fe1_nrofer(ii) = fe1_nrofer_BK(i1)
                    fe1_Xfin(ii) = fe1_Xfin_BK(i1)
                    fe1_Yfin(ii) = fe1_Yfin_BK(i1)
                    fe1_Zfin(ii) = fe1_Zfin_BK(i1)
                    fe1_regcaI(ii) = fe1_regcaI_BK(i1)
                    fe1_regcaF(ii) = fe1_regcaF_BK(i1)
                    fe1_contin(ii) = fe1_contin_BK(i1)
                    fe1_gruppo(ii) = fe1_gruppo_BK(i1)
                    fe1_tipfer(ii) = fe1_tipfer_BK(i1)
                    fe1_etiche(ii) = fe1_etiche_BK(i1)
                    ii += 1
                Next i1
            End If

            ' AllineaFerriEspl runs between two full redraws of the main form; the Cancel path
            ' calls it once, followed by a single redraw.
            m_prc.RidisegnaTutto()
            m_prc.AllineaFerriEspl()
            m_prc.RidisegnaTutto()
        End If

    End Sub
#End Region

#Region "Gestione gui e bottoni"
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Sets the count back to the snapshot and copies each stored bar over the live arrays. Slots
    ''' beyond fe1_nrofor_BK are not cleared, only left outside the count.
    ''' </summary>
    Private Sub btn_datiGen_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_datiGen_annulla.Click
        Dim i1 As Integer
        Dim i2 As Integer

        '***************************************
        'Se non cambio schema ripristino dati
        'memorizzati al caricamento del form
        '***************************************
        fe1_nrofor = fe1_nrofor_BK
        For i1 = 0 To fe1_nrofor - 1

            fe1_nrover(i1) = fe1_nrover_BK(i1)
            For i2 = 0 To fe1_nrover(i1) - 1

                fe1_Xfor(i1, i2) = fe1_Xfor_BK(i1, i2)
                fe1_Yfor(i1, i2) = fe1_Yfor_BK(i1, i2)
                fe1_Zfor(i1, i2) = fe1_Zfor_BK(i1, i2)

            Next i2

            fe1_diamet(i1) = fe1_diamet_BK(i1)
            fe1_nrofer(i1) = fe1_nrofer_BK(i1)
            fe1_Xfin(i1) = fe1_Xfin_BK(i1)
            fe1_Yfin(i1) = fe1_Yfin_BK(i1)
            fe1_Zfin(i1) = fe1_Zfin_BK(i1)
            fe1_regcaI(i1) = fe1_regcaI_BK(i1)
            fe1_regcaF(i1) = fe1_regcaF_BK(i1)
            fe1_contin(i1) = fe1_contin_BK(i1)
            fe1_gruppo(i1) = fe1_gruppo_BK(i1)
            fe1_tipfer(i1) = fe1_tipfer_BK(i1)
            fe1_etiche(i1) = fe1_etiche_BK(i1)

        Next i1
        ' Realigns and redraws so the main form shows the restored bars before the dialog closes.
        m_prc.AllineaFerriEspl()
        m_prc.RidisegnaTutto()

        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Confirming runs the same preview path once more and then closes without touching the
        ' snapshot. If the selected schema is unsuitable, whatever was last previewed stays in
        ' place.
        AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
        Me.Close()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any width other than 698, including the 482 set at Load, switches to the wide layout.
        If Me.Width = 698 Then
            Me.Width = 482
        Else
            Me.Width = 698
        End If
    End Sub

    Private Sub c_lstsch_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_lstsch.MouseDoubleClick
        AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Starts as Cancel so that only an explicit OK in one of the three localized prompts
        ' deletes anything.
        Dim d As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            d = MessageBox.Show("WARNING, delete all reinforcements layout defined and restore the default?" & vbCrLf & "(deleted layouts cannot be recovered).", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            d = MessageBox.Show("ATTENTION, supprimez tous les armatures définis et restaurez les valeurs par défaut?" & vbCrLf & "(les dispositions supprimées ne peuvent pas être récupérési).", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        Else
            d = MessageBox.Show("ATTENZIONE, eliminare tutti gli schemi presenti e ripristinare gli schemi di default?" & vbCrLf & "(gli schemi eliminati non potranno essere recuperati).", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
        End If
        If d = Windows.Forms.DialogResult.OK Then
            ' Deletes the whole folder with everything in it, including schemas the user added.
            ' CaricaSchemi then recreates the folder and the thirteen base files through
            ' CreaSchemiBase.
            IO.Directory.Delete(ds, True)
            CaricaSchemi()
        End If
    End Sub
#End Region

#Region "Small Schemi Ferri"
    Private Sub c_lstsch_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_lstsch.MouseUp
        ' Only the right button opens the editor, and only when a row is selected, since the file
        ' path is built from that index.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If c_lstsch.SelectedIndex < 0 Then
                Exit Sub
            End If

            Dim d As New WordPad()
            d.m_indS = c_lstsch.SelectedIndex
            Dim df As String
            df = String.Format("{0}\{1}.dbs", ds, m_lnf.Elemento(c_lstsch.SelectedIndex))
            d.m_ind_f = df

            ' The list is reloaded after the modal dialog closes, because the file may have been
            ' changed or others may have been added in the meantime.
            d.ShowDialog(Me)
            CaricaSchemi()
        End If
    End Sub

    Private Sub c_cprf_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cprf.ISNumTextChanging
        ' Only positive cover values are accepted; zero or negative input is refused through
        ' ConsentiModifica and leaves cp1_Cprf as it was. An accepted value is stored before the
        ' preview, so the schema runs with the new cover.
        If e.ValoreNuovo > 0 Then
            cp1_Cprf = e.ValoreNuovo
            AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_schins_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_schins_0.CheckedChanged
        If m_eventoff Then Exit Sub

        ' Acts only for the control that has just become checked. The flag is raised so the list
        ' rebuild does not start a second preview through SelectedIndexChanged; the list is then
        ' previewed once, with the new option.
        If c_schins_0.Checked Then
            m_eventoff = True
            AggiornaListaSchemi()
            AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
            m_eventoff = False
        End If
    End Sub

    Private Sub c_schins_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_schins_1.CheckedChanged
        If m_eventoff Then Exit Sub

        ' Same steps as c_schins_0, leading to the Fusto branch of AggiornaDisegnoPrincipale,
        ' which keeps only the new ferrimuro bars.
        If c_schins_1.Checked Then
            m_eventoff = True
            AggiornaListaSchemi()
            AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
            m_eventoff = False
        End If
    End Sub

    Private Sub c_schins_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_schins_2.CheckedChanged
        If m_eventoff Then Exit Sub

        ' Same steps as c_schins_0, leading to the Fondazione branch, which keeps only the new
        ' ferrifond bars.
        If c_schins_2.Checked Then
            m_eventoff = True
            AggiornaListaSchemi()
            AggiornaDisegnoPrincipale(c_lstsch.SelectedIndex)
            m_eventoff = False
        End If
    End Sub
#End Region
End Class
