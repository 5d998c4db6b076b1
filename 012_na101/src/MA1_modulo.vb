Imports System.IO
Imports na101.VarBan

''' <summary>
''' Materials of the joint: structural steel of plates and profiles, bolt class and exposure of
''' the bolted connection. Two copies of the choices are kept: index 0 holds the joint's data,
''' index 1 the working copy edited by MA1_materiali_cond (copied back only on OK). A material
''' index of -1 means the one chosen in the given copy. Stresses are in daN/cm², thicknesses in mm.
''' Steel: EN 1993-1-1 tab. 3.1 (NTC 2018 11.3.4.1); bolts: EN 1993-1-8 tab. 3.1 and 3.4; weld
''' coefficients beta (EN 1993-1-8 tab. 4.1), beta1 and beta2, safety factors gammaM0, M1, M2 and
''' exposures of the bolted connections: NTC 2018 4.2.
''' </summary>
Module MA1_modulo

    Public Const MA4_NUMACC As Integer = 14
    Public Const MA4_NUMVITI As Integer = 5
    Public Const MA4_NUMESPOSIZ As Integer = 3
    ''' <summary>Thickness (mm) up to which the lower-thickness values of the steel apply.</summary>
    Public Const MA4_SPESSORE_LIMITE As Double = 40

    ''' <summary>Set to 1 by the materials window when closed with OK.</summary>
    Public MA4_premutoOK As Integer = 0
    ''' <summary>While 1 the materials window fills its controls and its handlers do nothing.</summary>
    Public MA3_disattivaclick As Integer = 0

    ' choices of copy 0 (joint) and 1 (working copy)
    Public MA4_acc_tipo(1) As Integer
    Public MA4_viti_classe_tipo(1) As Integer
    Public MA4_viti_esposiz_tipo(1) As Integer

    ' partial safety factors of steel: resistance of sections, instability, connections
    Private MA4_gammaM(2) As Double

    ' base materials: S275, class 8.8, connections not exposed to corrosion
    Private Const MA4_ACC_BASE As Integer = 1
    Private Const MA4_VITI_BASE As Integer = 3
    Private Const MA4_ESPOSIZ_BASE As Integer = 1
    Private ReadOnly MA4_GAMMAM_BASE() As Double = {1.05, 1.05, 1.25}

    ' steel grades: name, fyk and ftk for t <= 40 mm, fyk and ftk for 40 < t <= 80 mm (daN/cm²),
    ' weld coefficients beta, beta1, beta2
    Private ReadOnly MA4_ACC_NOMI() As String = {"S235", "S275", "S355", "S450",
                                                "S275 N/NL", "S355 N/NL", "S420 N/NL", "S460 N/NL",
                                                "S275 M/ML", "S355 M/ML", "S420 M/ML", "S460 M/ML",
                                                "S235 W", "S355 W"}
    Private ReadOnly MA4_ACC_FYK_MIN() As Double = {2350, 2750, 3550, 4400, 2750, 3550, 4200, 4600, 2750, 3550, 4200, 4600, 2350, 3550}
    Private ReadOnly MA4_ACC_FTK_MIN() As Double = {3600, 4300, 5100, 5500, 3900, 4900, 5200, 5400, 3700, 4700, 5200, 5400, 3600, 5100}
    Private ReadOnly MA4_ACC_FYK_MAG() As Double = {2150, 2550, 3350, 4100, 2550, 3350, 3900, 4300, 2550, 3350, 3900, 4300, 2150, 3350}
    Private ReadOnly MA4_ACC_FTK_MAG() As Double = {3600, 4100, 4700, 5500, 3700, 4700, 5200, 5400, 3600, 4500, 5000, 5300, 3400, 4900}
    Private ReadOnly MA4_ACC_BETA0() As Double = {0.8, 0.85, 0.9, 1, 0.85, 0.9, 1, 1, 0.85, 0.9, 1, 1, 0.8, 0.9}
    Private ReadOnly MA4_ACC_BETA1() As Double = {0.85, 0.7, 0.7, 0.62, 0.7, 0.7, 0.62, 0.62, 0.7, 0.7, 0.62, 0.62, 0.85, 0.7}
    Private ReadOnly MA4_ACC_BETA2() As Double = {1, 0.85, 0.85, 0.75, 0.85, 0.85, 0.75, 0.75, 0.85, 0.85, 0.75, 0.75, 1, 0.85}

    ' bolt classes: name, fyb, ftb (daN/cm²), alfa_v of the shear resistance through the thread
    Private ReadOnly MA4_VITI_NOMI() As String = {"4.6", "5.6", "6.8", "8.8", "10.9"}
    Private ReadOnly MA4_VITI_FYB() As Double = {2400, 3000, 4800, 6400, 9000}
    Private ReadOnly MA4_VITI_FTB() As Double = {4000, 5000, 6000, 8000, 10000}
    Private ReadOnly MA4_VITI_ALFAV() As Double = {0.6, 0.6, 0.5, 0.6, 0.5}

    Private ReadOnly MA4_ESPOSIZ_NOMI() As String = {"Unioni esposte a fenomeni corrosivi o ambientali",
                                                     "Unioni non esposte a fenomeni corrosivi o ambientali",
                                                     "Unioni di elementi in acciaio resistente alla corrosione (EN 10025-5)"}

#Region "ACCIAIO"

    Private Function MA4_acc_(ByVal tipo As Integer, ByVal copia As Integer) As Integer
        If tipo = -1 Then tipo = MA4_acc_tipo(copia)
        Return tipo
    End Function

    Public Function MA4_acc_nome_(ByVal tipo As Integer, ByVal copia As Integer) As String
        Return MA4_ACC_NOMI(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_fyk_min_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_FYK_MIN(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_fyk_mag_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_FYK_MAG(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_ftk_min_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_FTK_MIN(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_ftk_mag_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_FTK_MAG(MA4_acc_(tipo, copia))
    End Function

    ''' <summary>fyk of an element of the given thickness (mm).</summary>
    Public Function MA4_acc_fyk_eff_(ByVal spessore As Double, ByVal tipo As Integer, ByVal copia As Integer) As Double
        If spessore <= MA4_SPESSORE_LIMITE Then Return MA4_acc_fyk_min_(tipo, copia)
        Return MA4_acc_fyk_mag_(tipo, copia)
    End Function
    ''' <summary>ftk of an element of the given thickness (mm).</summary>
    Public Function MA4_acc_ftk_eff_(ByVal spessore As Double, ByVal tipo As Integer, ByVal copia As Integer) As Double
        If spessore <= MA4_SPESSORE_LIMITE Then Return MA4_acc_ftk_min_(tipo, copia)
        Return MA4_acc_ftk_mag_(tipo, copia)
    End Function

    Public Function MA4_acc_sal_beta0_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_BETA0(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_sal_beta1_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_BETA1(MA4_acc_(tipo, copia))
    End Function
    Public Function MA4_acc_sal_beta2_(ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_ACC_BETA2(MA4_acc_(tipo, copia))
    End Function

    ''' <summary>Resistance of the fillet weld on its throat section: ftk / (beta gammaM2).</summary>
    Public Function MA4_acc_sal_res_gol_eff_(ByVal spessore As Double, ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_acc_ftk_eff_(spessore, tipo, copia) / (MA4_acc_sal_beta0_(tipo, copia) * MA4_gammaM2_())
    End Function
    ''' <summary>Limit of sqrt(n² + t² + tau²) on the overturned throat section: beta1 fyk.</summary>
    Public Function MA4_acc_sal_res_gol_rib_1_(ByVal spessore As Double, ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_acc_sal_beta1_(tipo, copia) * MA4_acc_fyk_eff_(spessore, tipo, copia)
    End Function
    ''' <summary>Limit of |n| + |t| on the overturned throat section: beta2 fyk.</summary>
    Public Function MA4_acc_sal_res_gol_rib_2_(ByVal spessore As Double, ByVal tipo As Integer, ByVal copia As Integer) As Double
        Return MA4_acc_sal_beta2_(tipo, copia) * MA4_acc_fyk_eff_(spessore, tipo, copia)
    End Function

    Public Function MA4_gammaM0_() As Double
        Return MA4_gammaM(0)
    End Function
    Public Function MA4_gammaM1_() As Double
        Return MA4_gammaM(1)
    End Function
    Public Function MA4_gammaM2_() As Double
        Return MA4_gammaM(2)
    End Function

#End Region

#Region "VITI"

    Private Function MA4_viti_(ByVal classe As Integer, ByVal copia As Integer) As Integer
        If classe = -1 Then classe = MA4_viti_classe_tipo(copia)
        Return classe
    End Function

    Public Function MA4_viti_nome_(ByVal classe As Integer, ByVal copia As Integer) As String
        Return MA4_VITI_NOMI(MA4_viti_(classe, copia))
    End Function
    Public Function MA4_viti_fyb_(ByVal classe As Integer, ByVal copia As Integer) As Double
        Return MA4_VITI_FYB(MA4_viti_(classe, copia))
    End Function
    Public Function MA4_viti_ftb_(ByVal classe As Integer, ByVal copia As Integer) As Double
        Return MA4_VITI_FTB(MA4_viti_(classe, copia))
    End Function
    ''' <summary>Coefficient of ftb Ares / gammaM2 in the shear resistance per shear plane.</summary>
    Public Function MA4_viti_coefficiente_per_FvRd_(ByVal classe As Integer, ByVal copia As Integer) As Double
        Return MA4_VITI_ALFAV(MA4_viti_(classe, copia))
    End Function
    Public Function MA4_viti_esposiz_(ByVal esposiz As Integer, ByVal copia As Integer) As String
        If esposiz = -1 Then esposiz = MA4_viti_esposiz_tipo(copia)
        Return MA4_ESPOSIZ_NOMI(esposiz)
    End Function

#End Region

#Region "DATABASE"

    ''' <summary>Copies the choices of copy da into copy a.</summary>
    Public Sub MA4_copia_database(ByVal da As Integer, ByVal a As Integer)
        MA4_acc_tipo(a) = MA4_acc_tipo(da)
        MA4_viti_classe_tipo(a) = MA4_viti_classe_tipo(da)
        MA4_viti_esposiz_tipo(a) = MA4_viti_esposiz_tipo(da)
    End Sub

    ''' <summary>
    ''' Sets copy copia to the base materials, and the safety factors of steel to those of the
    ''' job's materials file (PropMateriali.tx1 in the job folder) where it gives them.
    ''' </summary>
    Public Sub MA4_leggi_materiali_base(ByVal copia As Integer)
        Dim nomfil As String
        Dim riga As String
        Dim i As Integer

        MA4_acc_tipo(copia) = MA4_ACC_BASE
        MA4_viti_classe_tipo(copia) = MA4_VITI_BASE
        MA4_viti_esposiz_tipo(copia) = MA4_ESPOSIZ_BASE
        Array.Copy(MA4_GAMMAM_BASE, MA4_gammaM, MA4_gammaM.Length)

        nomfil = p_gest.gest.Gestionale.ge2_dir.dirlav & "\PropMateriali.tx1"
        If Not File.Exists(nomfil) Then Exit Sub
        Try
            For Each riga In File.ReadAllLines(nomfil)
                For i = 0 To 2
                    If VarieBanali.recordfiledatAssegna_(riga, MA4_gammaM(i), "ACC_CARP_Coefficiente_GammaM " & (i + 1)) = 1 Then Exit For
                Next
            Next
        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
        End Try
    End Sub

    ''' <summary>Writes the choices of copy copia as records of the joint file.</summary>
    Public Sub MA4_salva_dati_su_file(ByVal pf1 As StreamWriter, ByVal copia As Integer)
        VarieBanali.SalvaDatoFile(pf1, MA4_acc_tipo(copia), "MA4_acc_tipo", "")
        VarieBanali.SalvaDatoFile(pf1, MA4_viti_classe_tipo(copia), "MA4_viti_classe_tipo", "")
        VarieBanali.SalvaDatoFile(pf1, MA4_viti_esposiz_tipo(copia), "MA4_viti_esposiz_tipo", "")
    End Sub

    ''' <summary>Reads a record written by MA4_salva_dati_su_file into copy copia; 1 when it is one.</summary>
    Public Function MA4_leggi_dati_da_file_(ByVal s1 As String, ByVal copia As Integer) As Integer
        If VarieBanali.recordfiledatAssegna_(s1, MA4_acc_tipo(copia), "MA4_acc_tipo") = 1 Then Return 1
        If VarieBanali.recordfiledatAssegna_(s1, MA4_viti_classe_tipo(copia), "MA4_viti_classe_tipo") = 1 Then Return 1
        If VarieBanali.recordfiledatAssegna_(s1, MA4_viti_esposiz_tipo(copia), "MA4_viti_esposiz_tipo") = 1 Then Return 1
        Return 0
    End Function

#End Region

End Module
