' Checks the geometry of a bolted plate connection against minimum and maximum limits and writes
' the results as rows of a pipe-separated text table. Each row shows a measured value, its limits
' and SI or NO; a failing row also sets its entry in NA1_34_ver_msg_attivo to 2 and adds that
' message number. The limits are stored in NA1_34_bul_valmin and NA1_34_bul_valmax, and the e2 row
' reuses those computed for e1, so e1 must run first. Two small functions read report options from
' checkboxes on the main form.
Imports System.Math
Imports System
Imports VB = Microsoft.VisualBasic

Partial Module NA1_02_Module1
    ''' <summary>
    ''' numero is reset to 0 and returns the number of rows written, header included: six rows, or
    ''' eight when NA1_31_nerv_num is 1 or 2. testo must have at least that many slots. Failed
    ''' checks only set flags to 2 and never clear them.
    ''' </summary>
    Public Sub NA1_50_ver_controlli_geometrici(ByRef numero As Integer, ByVal testo() As String)
        Dim e As Double
        Dim p As Double
        Dim sp As Double
        Dim bug As String
        Dim sp2 As Double
        numero = 0

        testo(numero) = "            |val |min |max |VE|"
        numero = numero + 1

        'e1
        e = Min(NA1_31_pia_spe, NA1_32_trv.e)
        bug = "e1          |"
        bug = bug & frm.formatta.formatta2_(NA1_31_bul_e1, "(FD_04)(DV_01)(SC_|)", 1)
        'minimo e1
        NA1_34_bul_valmin(0) = 1.2 * NA1_50_bul_foro_(-1)
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmin(0), "(FD_04)(DV_01)(SC_|)", 1)
        'massimo e1
        If MA1_modulo.MA4_viti_esposiz_tipo(1) = 0 Then
            ' Exposure type 0: e, the thinner of plate and beam flange, 10 mm gives 4 * 10 + 40 = 80.
            NA1_34_bul_valmax(0) = 4 * e + 40
            bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmax(0), "(FD_04)(DV_01)(SC_|)", 1)
        ElseIf MA1_modulo.MA4_viti_esposiz_tipo(1) = 2 Then
            ' Exposure type 2: e of 10 mm gives Max(80, 125) = 125.
            NA1_34_bul_valmax(0) = Max(8 * e, 125)
            bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmax(0), "(FD_04)(DV_01)(SC_|)", 1)
        Else
            ' Any exposure type other than 0 or 2 leaves the upper limit unbounded and prints " --
            ' " in place of a maximum.
            NA1_34_bul_valmax(0) = 999999
            bug = bug & " -- |"
        End If
        'verifica
        If NA1_31_bul_e1 > NA1_34_bul_valmax(0) Or NA1_31_bul_e1 < NA1_34_bul_valmin(0) Then
            NA1_34_ver_msg_attivo(12) = 2
            bug = bug & "NO| 12"
        Else
            bug = bug & "SI|"
        End If
        testo(numero) = bug
        numero = numero + 1

        'e2
        bug = "e2          |"
        ' e2 has no limits of its own and is checked against the same valmin(0) and valmax(0) as
        ' e1.
        bug = bug & frm.formatta.formatta2_(NA1_31_bul_e2, "(FD_04)(DV_01)(SC_|)", 1)
        'minimo e2
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmin(0), "(FD_04)(DV_01)(SC_|)", 1)
        'massimo e2
        If MA1_modulo.MA4_viti_esposiz_tipo(1) = 1 Then
            ' For exposure type 1 the e1 branch already set valmax(0) to 999999, so the dash
            ' matches a check with no upper bound.
            bug = bug & " -- |"
        Else
            bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmax(0), "(FD_04)(DV_01)(SC_|)", 1)
        End If
        'verifica
        If NA1_31_bul_e2 > NA1_34_bul_valmax(0) Or NA1_31_bul_e2 < NA1_34_bul_valmin(0) Then
            NA1_34_ver_msg_attivo(13) = 2
            bug = bug & "NO| 13"
        Else
            bug = bug & "SI|"
        End If
        testo(numero) = bug
        numero = numero + 1

        'p
        bug = "p           |"
        'minimo p
        NA1_34_bul_valmin(1) = 2.4 * NA1_50_bul_foro_(-1)
        'massimo p
        If MA1_modulo.MA4_viti_esposiz_tipo(1) = 2 Then
            ' The pitch limit is 14 times the thinner part, capped at 175 here or 200 otherwise.
            ' For example, a thickness of 10 gives Min(140, 175) = 140.
            NA1_34_bul_valmax(1) = Min(14 * Min(NA1_31_pia_spe, NA1_32_trv.e), 175)
        Else
            NA1_34_bul_valmax(1) = Min(14 * Min(NA1_31_pia_spe, NA1_32_trv.e), 200)
        End If
        ' The pitch is taken as twice the first Y coordinate of the bolts.
        p = 2 * NA1_50_coord_bul_Y_(0)
        bug = bug & frm.formatta.formatta2_(p, "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmin(1), "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmax(1), "(FD_04)(DV_01)(SC_|)", 1)
        'verifica
        If p > NA1_34_bul_valmax(1) Or p < NA1_34_bul_valmin(1) Then
            NA1_34_ver_msg_attivo(14) = 2
            bug = bug & "NO| 14"
        Else
            bug = bug & "SI|"
        End If
        testo(numero) = bug
        numero = numero + 1

        'diam. foro
        bug = "diam. foro  |"
        'minimo diam. foro
        NA1_34_bul_valmin(2) = NA1_50_bul_foro_(1)
        'massimo diam. foro
        NA1_34_bul_valmax(2) = 1.5 * NA1_32_bul_dati.dianom_(-1)
        ' The value shown and checked is NA1_50_bul_foro_(-1), and the minimum comes from
        ' NA1_50_bul_foro_(1).
        bug = bug & frm.formatta.formatta2_(NA1_50_bul_foro_(-1), "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmin(2), "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(NA1_34_bul_valmax(2), "(FD_04)(DV_01)(SC_|)", 1)
        'verifica
        If NA1_50_bul_foro_(-1) > NA1_34_bul_valmax(2) Or NA1_50_bul_foro_(-1) < NA1_34_bul_valmin(2) Then
            NA1_34_ver_msg_attivo(18) = 2
            bug = bug & "NO| 18"
        Else
            bug = bug & "SI|"
        End If
        testo(numero) = bug
        numero = numero + 1

        'spess.sald.1
        bug = "spess.sald.1|"
        'minimo spess.sald.1
        sp = 0.5 * Min(NA1_31_faz_spe, NA1_31_pia_spe)
        'massimo spess.sald.1
        sp2 = Min(NA1_31_faz_spe, NA1_31_pia_spe)
        bug = bug & frm.formatta.formatta2_(NA1_31_sald_lato1, "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(sp, "(FD_04)(DV_01)(SC_|)", 1)
        bug = bug & frm.formatta.formatta2_(sp2, "(FD_04)(DV_01)(SC_|)", 1)
        'verifica
        If NA1_31_sald_lato1 > sp2 Or NA1_31_sald_lato1 < sp Then
            NA1_34_ver_msg_attivo(15) = 2
            bug = bug & "NO| 15"
        Else
            bug = bug & "SI|"
        End If
        testo(numero) = bug
        numero = numero + 1

        ' The second weld row appears only with one or two ribs. It reports its failure under
        ' message 15, like the first weld.
        If NA1_31_nerv_num = 1 Or NA1_31_nerv_num = 2 Then
            'spess.sald.2
            bug = "spess.sald.2|"
            'minimo spess.sald.2
            p = VarBan.VarieBanali.minimo_(NA1_31_nerv_spe, NA1_32_trv.a, NA1_32_trv.e)
            ' p is reused here for the thinnest of the rib, NA1_32_trv.a and NA1_32_trv.e, so it
            ' no longer holds the pitch.
            sp = 0.5 * p
            'massimo spess.sald.2
            sp2 = p
            bug = bug & frm.formatta.formatta2_(NA1_31_sald_lato2, "(FD_04)(DV_01)(SC_|)", 1)
            bug = bug & frm.formatta.formatta2_(sp, "(FD_04)(DV_01)(SC_|)", 1)
            bug = bug & frm.formatta.formatta2_(sp2, "(FD_04)(DV_01)(SC_|)", 1)
            'verifica
            If NA1_31_sald_lato2 > sp2 Or NA1_31_sald_lato2 < sp Then
                NA1_34_ver_msg_attivo(15) = 2
                bug = bug & "NO| 15"
            Else
                bug = bug & "SI|"
            End If
            testo(numero) = bug
            numero = numero + 1
        End If

        If NA1_31_nerv_num = 1 Or NA1_31_nerv_num = 2 Then
            'spess.nerv.
            bug = "Spess. nerv.|"
            'massimo spess.nerv.
            sp = Min(NA1_32_trv.a, 10)
            bug = bug & frm.formatta.formatta2_(NA1_31_nerv_spe, "(FD_04)(DV_01)(SC_|)", 1)
            bug = bug & frm.formatta.formatta2_(Min(sp, NA1_31_faz_spe), "(FD_04)(DV_01)(SC_|)", 1)
            bug = bug & " -- |"
            'verifica

            If NA1_31_nerv_spe < Min(sp, NA1_31_faz_spe) Then
                bug = bug & "NO|"
                If NA1_31_nerv_spe < sp Then
                    NA1_34_ver_msg_attivo(16) = 2
                    bug = bug & " 16"
                End If
                If NA1_31_nerv_spe < NA1_31_faz_spe Then
                    NA1_34_ver_msg_attivo(17) = 2
                    bug = bug & " 17"
                End If

            Else
                bug = bug & "SI|"
            End If
            testo(numero) = bug
            numero = numero + 1
        End If

    End Sub
    ''' <summary>
    ''' Returns 0 when dadove is 0, without reading the form. Otherwise it returns the state of the
    ''' commented-report checkbox, converted by InteroDaBooleano_.
    ''' </summary>
    Public Function NA1_ver_relazcommentata_(ByVal dadove As Integer) As Integer
        If dadove = 0 Then
            NA1_ver_relazcommentata_ = 0
            Exit Function
        End If
        NA1_ver_relazcommentata_ = VarBan.VarieBanali.InteroDaBooleano_(My.Forms.NA1_00_principale.CK_relazione_commentata_c.Checked)
    End Function
    ''' <summary>
    ''' dadove is ignored, and the extended-report checkbox is always read.
    ''' </summary>
    Public Function NA1_ver_relazestesa_(ByVal dadove As Integer) As Integer
        NA1_ver_relazestesa_ = VarBan.VarieBanali.InteroDaBooleano_(My.Forms.NA1_00_principale.CK_relazione_estesa_c.Checked)
    End Function
End Module
