''' <summary>
''' Stores and looks up metric bolt data. BU3_dati holds a selected type index plus custom A_
''' fields, and its lookup functions map types 0 to 21 to a tabulated name, nominal diameter, wrench
''' size and resistant area. Any other index falls back to the A_ fields, and -1 means the record's
''' own tipo. The module writes and reads the record's five fields as keyed values through
''' VarieBanali helpers, with a caller-supplied base name as key prefix. It also picks the smallest
''' tabulated type whose diameter covers a given value.
''' </summary>
Module BU1_bulloni_cond
    ''' <summary>
    ''' Tabulated types run from 0 to 21, which is BU5_numerotipi − 2; indices above 21 fall back to
    ''' the A_ fields.
    ''' </summary>
    Public Const BU5_numerotipi As Integer = 23
    'DeriveOra 2012-11-12
    Public Function BU4_leggi_dati_da_file_(ByVal s1 As String, ByVal nomebaseclasse As String, ByVal buldtb As BU3_dati) As Integer
        If na101.VarBan.VarieBanali.recordfiledatAssegna_(s1, buldtb.tipo, nomebaseclasse & "_tipo") = 1 Then Return 1
        If na101.VarBan.VarieBanali.recordfiledatAssegna_(s1, buldtb.A_Ares, nomebaseclasse & "_A_Ares") = 1 Then Return 1
        If na101.VarBan.VarieBanali.recordfiledatAssegna_(s1, buldtb.A_Esse, nomebaseclasse & "_A_Esse") = 1 Then Return 1
        If na101.VarBan.VarieBanali.recordfiledatAssegna_(s1, buldtb.A_dianom, nomebaseclasse & "_A_dianom") = 1 Then Return 1
        If na101.VarBan.VarieBanali.recordfiledatAssegna_(s1, buldtb.A_nome, nomebaseclasse & "_A_nome") = 1 Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Keys and order match BU4_leggi_dati_da_file_, so a record saved under one base name reads
    ''' back under the same name.
    ''' </summary>
    Public Sub BU4_salva_dati_su_file(ByVal pf1 As System.IO.StreamWriter, ByVal nomebaseclasse As String, ByVal buldtb As BU3_dati)
        'aggiornato al 20070208
        na101.VarBan.VarieBanali.SalvaDatoFile(pf1, buldtb.tipo, nomebaseclasse & "_tipo", "")
        na101.VarBan.VarieBanali.SalvaDatoFile(pf1, buldtb.A_Ares, nomebaseclasse & "_A_Ares", "")
        na101.VarBan.VarieBanali.SalvaDatoFile(pf1, buldtb.A_Esse, nomebaseclasse & "_A_Esse", "")
        na101.VarBan.VarieBanali.SalvaDatoFile(pf1, buldtb.A_dianom, nomebaseclasse & "_A_dianom", "")
        na101.VarBan.VarieBanali.SalvaDatoFile(pf1, buldtb.A_nome, nomebaseclasse & "_A_nome", "")

    End Sub
    ''' <summary>
    ''' Returns the first type whose tabulated diameter is at least diametro, which rounds up: 13
    ''' gives type 3 (M14), and 12 gives type 2 (M12). Above 68 it returns 21, the largest tabulated
    ''' type, so the custom A_ fields are never selected here.
    ''' </summary>
    Public Function BU4_tipopiuvicino_da_diametro_(ByVal diametro As Double) As Integer
        ' The new BU3_dati is used only for its table; its tipo and A_ fields play no part because
        ' an explicit index is passed.
        Dim pts As New BU3_dati
        Dim i1 As Integer
        For i1 = 0 To BU5_numerotipi - 2
            If pts.dianom_(i1) >= diametro Then
                Return i1
            End If
        Next i1
        Return BU5_numerotipi - 2
    End Function

End Module

''' <summary>
''' Bolt type record: tipo selects a row of the tables below, and the A_ fields give the values for
''' any index outside 0 to 21 other than -1.
''' </summary>
Public Class BU3_dati

    Public tipo As Integer

    ''' <summary>
    ''' Defaults equal the tabulated M12 row (type 2): 12, M12, 0.843 and 19.
    ''' </summary>
    Public A_dianom As Double = 12
    Public A_nome As String = "M12"
    Public A_Ares As Double = 0.843
    Public A_Esse As Double = 19

    ''' <summary>
    ''' Indices up to 21 go through nome_, and larger ones give the fixed text Altro instead of
    ''' A_nome. Indices below -1 also count as up to 21, so nome_ returns A_nome for them.
    ''' </summary>
    Public Function sigla_(Optional ByVal puntip As Integer = -1) As String
        If puntip = -1 Then puntip = Me.tipo
        If puntip <= 21 Then
            sigla_ = Me.nome_(puntip)
        Else
            sigla_ = "Altro"
        End If
    End Function
    ''' <summary>
    ''' An index of -1 means the record's own tipo. Types 0 to 21 map to the names M8 to M68, and
    ''' any other value returns A_nome.
    ''' </summary>
    Public Function nome_(Optional ByVal puntip As Integer = -1) As String
        '***INPUT******************
        'tipo vite
        '*****OUTPUT*******************
        'nome corrispondente

        If puntip = -1 Then puntip = Me.tipo

        If puntip = 0 Then : nome_ = "M8" : Return "M8"
        ElseIf puntip = 1 Then : nome_ = "M10" : Return "M10"
        ElseIf puntip = 2 Then : nome_ = "M12" : Return "M12"
        ElseIf puntip = 3 Then : nome_ = "M14" : Return "M14"
        ElseIf puntip = 4 Then : nome_ = "M16" : Return "M16"
        ElseIf puntip = 5 Then : nome_ = "M18" : Return "M18"
        ElseIf puntip = 6 Then : nome_ = "M20" : Return "M20"
        ElseIf puntip = 7 Then : nome_ = "M22" : Return "M22"
        ElseIf puntip = 8 Then : nome_ = "M24" : Return "M24"
        ElseIf puntip = 9 Then : nome_ = "M27" : Return "M27"
        ElseIf puntip = 10 Then : nome_ = "M30" : Return "M30"
        ElseIf puntip = 11 Then : nome_ = "M33" : Return "M33"
        ElseIf puntip = 12 Then : nome_ = "M36" : Return "M36"
        ElseIf puntip = 13 Then : nome_ = "M39" : Return "M39"
        ElseIf puntip = 14 Then : nome_ = "M42" : Return "M42"
        ElseIf puntip = 15 Then : nome_ = "M45" : Return "M45"
        ElseIf puntip = 16 Then : nome_ = "M48" : Return "M48"
        ElseIf puntip = 17 Then : nome_ = "M52" : Return "M52"
        ElseIf puntip = 18 Then : nome_ = "M56" : Return "M56"
        ElseIf puntip = 19 Then : nome_ = "M60" : Return "M60"
        ElseIf puntip = 20 Then : nome_ = "M64" : Return "M64"
        ElseIf puntip = 21 Then : nome_ = "M68" : Return "M68"
        Else : nome_ = Me.A_nome : Return Me.A_nome
        End If
    End Function

    Public Function Anom_(Optional ByVal puntip As Integer = -1) As Double
        '***PROPRIETA'
        ' al variare del tipo di Bullone
        '***INPUT******************
        'tipo vite
        '*****OUTPUT*******************
        'area nominale per la vite corrispondente al diametro

        Dim dianom As Double
        dianom = VarBan.VarieBanali.areaCerchio_(Me.dianom_(puntip) * 0.1)

        Anom_ = 1
    End Function
    ''' <summary>
    ''' Same index rules as nome_: -1 means tipo, 0 to 21 use the table, and other values return
    ''' A_Esse; for example, type 6 (M20) gives 30.
    ''' </summary>
    Public Function Esse_(Optional ByVal puntip As Integer = -1) As Double
        '***PROPRIETA'
        ' al variare del tipo di Bullone
        '***INPUT******************
        'tipo vite
        '*****OUTPUT*******************
        'apertura di chiave del dado per la vite corrispondente in [mm]
        If puntip = -1 Then puntip = Me.tipo

        If puntip = 0 Then : Return 13
        ElseIf puntip = 1 Then : Return 17
        ElseIf puntip = 2 Then : Return 19
        ElseIf puntip = 3 Then : Return 22
        ElseIf puntip = 4 Then : Return 24
        ElseIf puntip = 5 Then : Return 27
        ElseIf puntip = 6 Then : Return 30
        ElseIf puntip = 7 Then : Return 32
        ElseIf puntip = 8 Then : Return 36
        ElseIf puntip = 9 Then : Return 41
        ElseIf puntip = 10 Then : Return 46
        ElseIf puntip = 11 Then : Return 50
        ElseIf puntip = 12 Then : Return 55
        ElseIf puntip = 13 Then : Return 60
        ElseIf puntip = 14 Then : Return 65
        ElseIf puntip = 15 Then : Return 70
        ElseIf puntip = 16 Then : Return 75
        ElseIf puntip = 17 Then : Return 80
        ElseIf puntip = 18 Then : Return 85
        ElseIf puntip = 19 Then : Return 90
        ElseIf puntip = 20 Then : Return 95
        ElseIf puntip = 21 Then : Return 100
        Else : Return Me.A_Esse
        End If
    End Function
    ''' <summary>
    ''' Indexed like Esse_, with out-of-table indices returning A_Ares; for example, type 8 (M24)
    ''' gives 3.53.
    ''' </summary>
    Public Function Ares_(Optional ByVal puntip As Integer = -1) As Double
        '***PROPRIETA'
        ' al variare del tipo di Bullone
        '***INPUT******************
        'tipo vite
        '*****OUTPUT*******************
        'area resistente della vite corrispondente al diametro in [cm^2]

        If puntip = -1 Then puntip = Me.tipo

        If puntip = 0 Then : Return 0.386
        ElseIf puntip = 1 Then : Return 0.58
        ElseIf puntip = 2 Then : Return 0.843
        ElseIf puntip = 3 Then : Return 1.15
        ElseIf puntip = 4 Then : Return 1.57
        ElseIf puntip = 5 Then : Return 1.92
        ElseIf puntip = 6 Then : Return 2.45
        ElseIf puntip = 7 Then : Return 3.03
        ElseIf puntip = 8 Then : Return 3.53
        ElseIf puntip = 9 Then : Return 4.59
        ElseIf puntip = 10 Then : Return 5.61
        ElseIf puntip = 11 Then : Return 6.94
        ElseIf puntip = 12 Then : Return 8.17
        ElseIf puntip = 13 Then : Return 9.76
        ElseIf puntip = 14 Then : Return 11.2
        ElseIf puntip = 15 Then : Return 13.1
        ElseIf puntip = 16 Then : Return 14.7
        ElseIf puntip = 17 Then : Return 17.6
        ElseIf puntip = 18 Then : Return 20.3
        ElseIf puntip = 19 Then : Return 23.6
        ElseIf puntip = 20 Then : Return 26.8
        ElseIf puntip = 21 Then : Return 30.6
        Else : Return Me.A_Ares
        End If
    End Function
    ''' <summary>
    ''' Diameters rise from 8 at type 0 to 68 at type 21, an order BU4_tipopiuvicino_da_diametro_
    ''' relies on to round up. Other indices return A_dianom.
    ''' </summary>
    Public Function dianom_(Optional ByVal puntip As Integer = -1) As Double

        If puntip = -1 Then puntip = Me.tipo

        If puntip = 0 Then : Return 8
        ElseIf puntip = 1 Then : Return 10
        ElseIf puntip = 2 Then : Return 12
        ElseIf puntip = 3 Then : Return 14
        ElseIf puntip = 4 Then : Return 16
        ElseIf puntip = 5 Then : Return 18
        ElseIf puntip = 6 Then : Return 20
        ElseIf puntip = 7 Then : Return 22
        ElseIf puntip = 8 Then : Return 24
        ElseIf puntip = 9 Then : Return 27
        ElseIf puntip = 10 Then : Return 30
        ElseIf puntip = 11 Then : Return 33
        ElseIf puntip = 12 Then : Return 36
        ElseIf puntip = 13 Then : Return 39
        ElseIf puntip = 14 Then : Return 42
        ElseIf puntip = 15 Then : Return 45
        ElseIf puntip = 16 Then : Return 48
        ElseIf puntip = 17 Then : Return 52
        ElseIf puntip = 18 Then : Return 56
        ElseIf puntip = 19 Then : Return 60
        ElseIf puntip = 20 Then : Return 64
        ElseIf puntip = 21 Then : Return 68
        Else : Return Me.A_dianom
        End If
    End Function

End Class
