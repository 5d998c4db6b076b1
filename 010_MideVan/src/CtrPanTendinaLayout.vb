''' <summary>
''' Layout manager per un pannello.
''' </summary>
''' <remarks>
''' Si interessa di inserire il controllo all'interno del pannello.
''' </remarks>
Friend Class CtrPanTendinaLayout
    Inherits Windows.Forms.Layout.LayoutEngine

    ''' <summary>
    ''' Layout manager predefinito.
    ''' </summary>
    Friend Shared ReadOnly Property Predefinito() As CtrPanTendinaLayout
        Get
            ' Restituisce layout manager.
            Return m_pred
        End Get
    End Property
    ''' <summary>
    ''' A single engine serves every CtrPanTendina. It keeps no per-panel state and reads everything
    ''' from the container passed to Layout.
    ''' </summary>
    Private Shared ReadOnly m_pred As CtrPanTendinaLayout

    ''' <summary>
    ''' Inizializzazione.
    ''' </summary>
    Public Sub New()
        ' Fa nulla.
    End Sub
    Shared Sub New()
        ' Crea layout manager predefinito.
        m_pred = New CtrPanTendinaLayout
    End Sub

    ''' <summary>
    ''' Esegue il layout del contenitore.
    ''' </summary>
    Public Overrides Function Layout( _
            ByVal cnt As Object, _
            ByVal e As LayoutEventArgs) As Boolean
        ' Legge controllo contenitore.
        Dim c As Control = DirectCast(cnt, Control)

        ' Legge area di visualizzazione.
        Dim aa As Rectangle = c.DisplayRectangle

        ' Se contiene un solo controllo.
        If c.Controls.Count = 1 AndAlso _
           Not c.Controls(0).Dock = DockStyle.None Then
            ' Se il controllo non occupa tutto il pannello.
            If Not c.Controls(0).Dock = DockStyle.Fill Then
                ' Calcola dimensione preferita del controllo attivo.
                Dim sp As Size = c.Controls(0).GetPreferredSize(aa.Size)
                ' Only a single docked child is arranged, inside the container's DisplayRectangle,
                ' which starts below the title bar. Fill takes the whole area; the other docks
                ' take their preferred size along the docked side and the full extent across it.
                ' With no child, several children or one undocked child, children are only moved
                ' down so none starts above the area, and docking is not applied.
                Select Case c.Controls(0).Dock
                    Case DockStyle.Top
                        ' Cambia altezza area.
                        aa.Height = sp.Height
                    Case DockStyle.Left
                        ' Cambia larghezza area.
                        aa.Width = sp.Width
                    Case DockStyle.Right
                        ' Cambia posizione e larghezza area.
                        aa.X += aa.Width - sp.Width
                        aa.Width = sp.Width
                    ' Example: area Y 20, height 80 and preferred height 30 give Y 70, height 30.
                    Case DockStyle.Bottom
                        ' Cambia posizione e altezza area.
                        aa.Y += aa.Height - sp.Height
                        aa.Height = sp.Height
                End Select
            End If

            ' Imposta area di visualizzazione.
            c.Controls(0).Bounds = aa
        Else
            ' Per ogni controllo.
            For Each ctl As Control In c.Controls
                ' Se il controllo è sotto l'area.
                If ctl.Location.Y < aa.Top Then
                    ' Risistema controllo.
                    ctl.Location = New Point( _
                        ctl.Location.X, aa.Top)
                End If
            Next
        End If

        ' False tells Windows Forms that the parent does not need to lay out again.
        Return False
    End Function
End Class
