''' <summary>
''' Materiali base secondo le NTC 2018, da cui un programma reimposta i suoi materiali.
''' </summary>
Public Class EstPropMateriali18
  ''' <summary>Calcestruzzo.</summary>
  Public CaCls As NorNTC17gen18.DatiCls
  ''' <summary>Acciaio delle barre d'armatura.</summary>
  Public CaAcciaio As NorNTC17gen18.DatiBar
  ''' <summary>Acciaio delle sezioni cave (tubi).</summary>
  Public AcciaioSezCava As NorNTC17gen18.DatiAcc
End Class

Partial Public Class EstDatiProgramma

  Private m_mat18 As EstPropMateriali18

  ''' <summary>
  ''' Materiali base letti da LeggiPropMateriali.
  ''' </summary>
  Public ReadOnly Property PropMateriali18() As EstPropMateriali18
    Get
      If m_mat18 Is Nothing Then LeggiPropMateriali()
      Return m_mat18
    End Get
  End Property

  ''' <summary>
  ''' Legge i materiali base: calcestruzzo C25/30, barre B450C, tubi B450C, con i valori delle
  ''' NTC 2018.
  ''' </summary>
  Public Sub LeggiPropMateriali()
    Dim m As New EstPropMateriali18
    m.CaCls = New NorNTC17gen18.DatiCls(NorNTC17gen18.ClasseCLS.C25_30)
    m.CaAcciaio = New NorNTC17gen18.DatiBar(NorNTC17gen18.ClasseBar.B450C)
    m.AcciaioSezCava = New NorNTC17gen18.DatiAcc(NorNTC17gen18.ClasseAcc.B450C)
    m_mat18 = m
  End Sub

End Class
