''' <summary>
''' Coefficienti di combinazione psi delle azioni variabili (NTC 2018, Tab. 2.5.I), a consultazione.
''' </summary>
Public Class TabNor_psi
    Inherits TabNorm

    ''' <summary>
    ''' Calls the protected TabNorm constructor directly, so the subsoil table is not used: a 640 x
    ''' 330 window whose four column widths (440 + 60 + 60 + 60 = 620) fit the list width of 640 -
    ''' 16 = 624.
    ''' </summary>
    Public Sub New()
        ' Only the title and the first header are translated; each row has four strings, one per
        ' column, and the psi values are shown as text, not parsed.
        MyBase.New(lin_txt_("Coefficienti di combinazione (NTC 2018, Tab. 2.5.I)", "Combination factors (NTC 2018, Tab. 2.5.I)", "Coefficients de combinaison (NTC 2018, Tab. 2.5.I)", g_dp.CodiceLingua),
                   640, 330,
                   {lin_txt_("Categoria/Azione variabile", "Category/Variable action", "Catégorie/Action variable", g_dp.CodiceLingua), "psi0", "psi1", "psi2"}, {440, 60, 60, 60},
                   {
                New String() {"A - Ambienti ad uso residenziale", "0.7", "0.5", "0.3"},
                New String() {"B - Uffici", "0.7", "0.5", "0.3"},
                New String() {"C - Ambienti suscettibili di affollamento", "0.7", "0.7", "0.6"},
                New String() {"D - Ambienti ad uso commerciale", "0.7", "0.7", "0.6"},
                New String() {"E - Aree per immagazzinamento, uso commerciale e industriale", "1.0", "0.9", "0.8"},
                New String() {"F - Rimesse, parcheggi (veicoli <= 30 kN)", "0.7", "0.7", "0.6"},
                New String() {"G - Aree per traffico (30 kN < veicoli <= 160 kN)", "0.7", "0.5", "0.3"},
                New String() {"H - Coperture", "0.0", "0.0", "0.0"},
                New String() {"Vento", "0.6", "0.2", "0.0"},
                New String() {"Neve (quota <= 1000 m s.l.m.)", "0.5", "0.2", "0.0"},
                New String() {"Neve (quota > 1000 m s.l.m.)", "0.7", "0.5", "0.2"},
                New String() {"Variazioni termiche", "0.6", "0.5", "0.0"}})
    End Sub
End Class
