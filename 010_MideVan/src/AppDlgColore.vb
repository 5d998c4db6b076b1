Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Colour dialog held by a form as a component: ShowDialog opens FrmColore on ColColore and,
''' after OK, ColColore is the colour chosen.
''' </summary>
Public Class AppDlgColore
  Inherits Component

  Private m_col As Color = Color.White

  Public Sub New()
  End Sub

  Public Sub New(ByVal container As IContainer)
    Me.New()
    If container IsNot Nothing Then container.Add(Me)
  End Sub

  Public Property ColColore() As Color
    Get
      Return m_col
    End Get
    Set(ByVal value As Color)
      m_col = value
    End Set
  End Property

  Public Function ShowDialog() As DialogResult
    Return ShowDialog(Nothing)
  End Function

  Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
    Using frm As New FrmColore
      frm.ColColore = m_col
      Dim dr As DialogResult = frm.ShowDialog(owner)
      If dr = DialogResult.OK Then m_col = frm.ColColore
      Return dr
    End Using
  End Function
End Class
