Imports System.Drawing

''' <summary>
''' Style of a table cell: alignment of its content, background colour and which borders are
''' drawn.
''' </summary>
Public Class RelStileCel
  ''' <summary>
  ''' Bit 1 centres the content across the cell, bit 2 centres it from top to bottom; without them
  ''' it sits at the left and at the top.
  ''' </summary>
  Public Enum RelAllCella
    Predefinito = 0
    Sinistra = 0
    SinistraAlto = 0
    Centro = 1
    SinistraCentro = 2
    CentroCentro = 3
    Centrato = 3
    MezzoCentro = 3
  End Enum
  Private m_all As RelAllCella
  Private m_sfo As Color = Color.Empty
  Private m_rsu As Boolean = True
  Private m_rin As Boolean = True
  Private m_rsi As Boolean = True
  Private m_rde As Boolean = True
  Public Property Allineamento() As RelAllCella
    Get
      Return m_all
    End Get
    Set(ByVal value As RelAllCella)
      m_all = value
    End Set
  End Property
  ''' <summary>
  ''' Background colour; Color.Empty leaves the cell unfilled.
  ''' </summary>
  Public Property SfoColore() As Color
    Get
      Return m_sfo
    End Get
    Set(ByVal value As Color)
      m_sfo = value
    End Set
  End Property
  Public Property RigaSup() As Boolean
    Get
      Return m_rsu
    End Get
    Set(ByVal value As Boolean)
      m_rsu = value
    End Set
  End Property
  Public Property RigaInf() As Boolean
    Get
      Return m_rin
    End Get
    Set(ByVal value As Boolean)
      m_rin = value
    End Set
  End Property
  Public Property RigaSin() As Boolean
    Get
      Return m_rsi
    End Get
    Set(ByVal value As Boolean)
      m_rsi = value
    End Set
  End Property
  Public Property RigaDes() As Boolean
    Get
      Return m_rde
    End Get
    Set(ByVal value As Boolean)
      m_rde = value
    End Set
  End Property
End Class
