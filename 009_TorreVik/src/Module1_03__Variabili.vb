' Holds presets of drawing options and two small index records. OpzioniDisegno keeps a set of
' dis_* flags, a set of info_* flags, two integer index fields and the scale scala_dis, and each
' ImpostaDefault_* method loads one preset by plain assignment. Not every preset assigns every
' field: the two Armatura presets leave dis_mur_arm_punf alone, and ImpostaDefault_Strato leaves
' dis_ter_ind, dis_ter_zon and dis_ter_fld alone, so those fields keep whatever an earlier call
' set. InfoFerro3D and InfoFerro3D_fnd each pair three indices with a point.
Imports System.Math
Imports MideVan
Imports p_leggi3D
Imports IS_MideVanBase.Errors
Imports IS_MideVanExtra.ConversioniBase
Imports p_calsez
''' <summary>
''' Fields hold the type defaults (False, 0) until a preset runs; the presets differ mainly in which
''' dis_* and info_* flags are on and in scala_dis.
''' </summary>
Class OpzioniDisegno
    ''' <summary>
    ''' Only ImpostaDefault_Tirante, ImpostaDefault_Dente and ImpostaDefault_Pali turn
    ''' dis_mur_bianco on, and only ImpostaDefault_Strato turns dis_ter_bianco on.
    ''' </summary>
    Friend dis_mur_bianco As Boolean
    Friend dis_ter_bianco As Boolean
    ''' <summary>
    ''' Every preset that assigns these two index fields sets them to -1.
    ''' </summary>
    Friend dis_ter_ind As Integer
    Friend dis_mur_arm_punf As Integer

    Friend dis_mur As Boolean
    Friend dis_fnd As Boolean
    Friend dis_tir As Boolean
    Friend dis_vin As Boolean
    Friend dis_dnt As Boolean
    Friend dis_mns As Boolean
    Friend dis_pal As Boolean
    Friend dis_ter As Boolean
    Friend dis_ter_zon As Boolean
    Friend dis_ter_fld As Boolean
    Friend dis_car As Boolean

    Friend dis_mur_arm As Boolean
    Friend dis_fnd_arm As Boolean
    Friend dis_dnt_arm As Boolean
    Friend dis_mns_arm As Boolean

    Friend info_mur As Boolean
    Friend info_fnd As Boolean
    Friend info_tir As Boolean
    Friend info_dnt As Boolean
    Friend info_mns As Boolean
    Friend info_pal As Boolean
    Friend info_ter As Boolean
    Friend info_car As Boolean

    ''' <summary>
    ''' The presets use 0.08 in ImpostaDefault_Copertina, 0.075 in both Armatura presets and 0.05 in
    ''' all the rest.
    ''' </summary>
    Friend scala_dis As Double

    ''' <summary>
    ''' The broadest preset: every dis_* element flag is on, and the four *_arm flags and all info_*
    ''' flags are off.
    ''' </summary>
    Friend Sub ImpostaDefault_Copertina()
        dis_mur_bianco = False
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur_arm_punf = -1

        dis_mur = True
        dis_fnd = True
        dis_tir = True
        dis_vin = True
        dis_dnt = True
        dis_mns = True
        dis_pal = True
        dis_ter = True
        dis_ter_zon = True
        dis_ter_fld = True
        dis_car = True

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.08
    End Sub


    ''' <summary>
    ''' Among the element flags only dis_mur and dis_fnd are on, together with their info_mur and
    ''' info_fnd counterparts.
    ''' </summary>
    Friend Sub ImpostaDefault_Muro()
        dis_mur_bianco = False
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur_arm_punf = -1

        dis_mur = True
        dis_fnd = True
        dis_tir = False
        dis_vin = False
        dis_dnt = False
        dis_mns = False
        dis_pal = False
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = False
        dis_car = False

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = True
        info_fnd = True
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.05
    End Sub

    ''' <summary>
    ''' Turns on every dis_*_arm flag except dis_mns_arm.
    ''' </summary>
    Friend Sub ImpostaDefault_Armatura()
        dis_mur_bianco = False
        dis_ter_bianco = False
        dis_ter_ind = -1

        dis_mur = True
        dis_fnd = True
        dis_tir = False
        dis_vin = False
        ' Takes the module-level ESG1_dent_si rather than a fixed value, so the result depends on
        ' that state at call time.
        dis_dnt = ESG1_dent_si
        dis_mns = False
        dis_pal = False
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = False
        dis_car = False

        dis_mur_arm = True
        dis_fnd_arm = True
        dis_dnt_arm = True
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.075
    End Sub
    ''' <summary>
    ''' Identical to ImpostaDefault_Armatura except that dis_dnt_arm is off.
    ''' </summary>
    Friend Sub ImpostaDefault_Armatura_tab()
        dis_mur_bianco = False
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur = True
        dis_fnd = True
        dis_tir = False
        dis_vin = False
        dis_dnt = ESG1_dent_si
        dis_mns = False
        dis_pal = False
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = False
        dis_car = False

        dis_mur_arm = True
        dis_fnd_arm = True
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.075
    End Sub
    ''' <summary>
    ''' dis_fnd is off here while dis_mur and dis_tir are on, and no info_* flag is set.
    ''' </summary>
    Friend Sub ImpostaDefault_Tirante()
        dis_mur_bianco = True
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur_arm_punf = -1

        dis_mur = True
        dis_fnd = False
        dis_tir = True
        dis_vin = False
        dis_dnt = False
        dis_mns = False
        dis_pal = False
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = False
        dis_car = False

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.05
    End Sub

    ''' <summary>
    ''' The only preset that switches dis_mur off; it pairs dis_dnt and dis_ter_fld with info_dnt.
    ''' </summary>
    Friend Sub ImpostaDefault_Dente()
        dis_mur_bianco = True
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur_arm_punf = -1

        dis_mur = False
        dis_fnd = True
        dis_tir = False
        dis_vin = False
        dis_dnt = True
        dis_mns = False
        dis_pal = False
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = True
        dis_car = False

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = True
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.05
    End Sub

    ''' <summary>
    ''' Adds dis_pal and info_pal to dis_mur and dis_fnd.
    ''' </summary>
    Friend Sub ImpostaDefault_Pali()
        dis_mur_bianco = True
        dis_ter_bianco = False
        dis_ter_ind = -1
        dis_mur_arm_punf = -1

        dis_mur = True
        dis_fnd = True
        dis_tir = False
        dis_vin = False
        dis_dnt = False
        dis_mns = False
        dis_pal = True
        dis_ter = False
        dis_ter_zon = False
        dis_ter_fld = False
        dis_car = False

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = True
        info_ter = False
        info_car = False

        scala_dis = 0.05
    End Sub

    ''' <summary>
    ''' Turns on most of the element flags it assigns, leaving dis_vin and dis_car off, and sets no
    ''' info_* flag.
    ''' </summary>
    Friend Sub ImpostaDefault_Strato()
        dis_mur_bianco = False
        dis_ter_bianco = True
        dis_mur_arm_punf = -1

        dis_mur = True
        dis_fnd = True
        dis_tir = True
        dis_vin = False
        dis_dnt = True
        dis_mns = True
        dis_pal = True
        dis_ter = True
        dis_car = False

        dis_mur_arm = False
        dis_fnd_arm = False
        dis_dnt_arm = False
        dis_mns_arm = False

        info_mur = False
        info_fnd = False
        info_tir = False
        info_dnt = False
        info_mns = False
        info_pal = False
        info_ter = False
        info_car = False

        scala_dis = 0.05
    End Sub


End Class

''' <summary>
''' The parameterless constructor adds nothing, so a new instance carries the field initializers:
''' all three indices 0 and pnt_fer at G3dPunto.Zero.
''' </summary>
Class InfoFerro3D
    Friend ind_for As Integer = 0
    Friend ind_fer As Integer = 0
    Friend ind_ver As Integer = 0
    Friend pnt_fer As G3dPunto = G3dPunto.Zero

    Friend Sub New()
    End Sub
End Class
''' <summary>
''' Same layout as InfoFerro3D under _fnd-suffixed names; being a separate type, neither can be
''' passed where the other is expected.
''' </summary>
Class InfoFerro3D_fnd
    Friend ind_for_fnd As Integer = 0
    Friend ind_fer_fnd As Integer = 0
    Friend ind_ver_fnd As Integer = 0
    Friend pnt_fer_fnd As G3dPunto = G3dPunto.Zero

    Friend Sub New()
    End Sub
End Class
