'
' Proxy per la sezione rettangolare (4 vertici, contorno 0): i vertici si spostano come
' quelli della sezione poligonale; le misure della forma restano quelle dei suoi vertici.
'
Friend Class PrxSezRettangolare : Inherits PrxSezPoligonale

   Friend Sub New(psez As Integer, dquo As Boolean, ddat As Boolean)
      MyBase.New(psez, dquo, ddat)
   End Sub

   Public Overrides Function Clone() As MideVan.CadElemento
      Return New PrxSezRettangolare(m_psez, m_dquo, m_ddat)
   End Function

End Class
