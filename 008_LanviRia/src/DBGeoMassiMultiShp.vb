' Holds the settings of the two batch jobs read by the Calcoli module: tl2_01_ fields for the
' single-file job and tl2_02_ fields for the multi-output job, plus tl2_tlsel and three gr2_
' fields. db3_db_reset fills in working defaults. db3_db_azzera sets tl2_tlsel to CalcoloSingolo
' and every other field to empty, False or zero.
Option Compare Text

Friend Class DBGeoMassiMultiShp

   Public gr2_nfgrc As String
   Public gr2_flcha As Boolean
   Public gr2_flsco As Boolean

   Public tl2_tlsel As TipoLavoro
   Public tl2_01_nfori As String
   Public tl2_02_nfori As String
   Public tl2_02_outfol As String
   Public tl2_02_sacom As Boolean
   Public tl2_02_sazdi As Boolean
   ''' <summary>
   ''' Calcoli reads the value 1 as per-zone runs only for zones already active; any other value
   ''' runs every zone.
   ''' </summary>
   Public tl2_02_sazdo As Integer
   Public tl2_02_saric As Boolean
   Public tl2_02_sariz As Boolean
   Public tl2_02_sfsav As Boolean
   Public tl2_02_sfsnf As String
   Public tl2_02_resav As Boolean
   Public tl2_02_resnf As String
   Public tl2_02_imsav As Boolean
   Public tl2_02_imsnf As String
   Public tl2_02_imnpx As Integer

   ''' <summary>
   ''' Clears everything first, then sets defaults: both run kinds on, shapefile output on as
   ''' "gm_shape.shp", report and images off, image size 1920 px.
   ''' </summary>
   Friend Sub db3_db_reset()
      db3_db_azzera()
      gr2_nfgrc = String.Empty
      gr2_flcha = False
      gr2_flsco = False
      tl2_tlsel = TipoLavoro.CalcoloSingolo
      tl2_01_nfori = String.Empty
      tl2_02_nfori = String.Empty
      tl2_02_outfol = String.Empty
      tl2_02_sacom = True
      tl2_02_sazdi = True
      tl2_02_sazdo = 0
      tl2_02_saric = False
      tl2_02_sariz = False
      tl2_02_sfsav = True
      tl2_02_sfsnf = "gm_shape.shp"
      tl2_02_resav = False
      tl2_02_resnf = "gm_report.rtf"
      tl2_02_imsav = False
      tl2_02_imsnf = "gm_img.jpg"
      tl2_02_imnpx = 1920
   End Sub

   ''' <summary>
   ''' After this, esegui_calcolo_tl2 would stop at its "No job selected" check, since both run
   ''' kinds are False.
   ''' </summary>
   Friend Sub db3_db_azzera()
      gr2_nfgrc = String.Empty
      gr2_flcha = False
      gr2_flsco = False
      tl2_tlsel = TipoLavoro.CalcoloSingolo
      tl2_01_nfori = String.Empty
      tl2_02_nfori = String.Empty
      tl2_02_outfol = String.Empty
      tl2_02_sacom = False
      tl2_02_sazdi = False
      tl2_02_sazdo = 0
      tl2_02_saric = False
      tl2_02_sariz = False
      tl2_02_sfsav = False
      tl2_02_sfsnf = String.Empty
      tl2_02_resav = False
      tl2_02_resnf = String.Empty
      tl2_02_imsav = False
      tl2_02_imsnf = String.Empty
      tl2_02_imnpx = 0
   End Sub

End Class
