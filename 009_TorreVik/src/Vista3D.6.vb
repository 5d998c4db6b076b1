Partial Public Class Vista3D
    ' Contenitore dei componenti del form (timer, menu)
    Private components As System.ComponentModel.IContainer
    ' Form principale che ha aperto la vista
    Private m_prc As Principale
    ' Tasto di navigazione premuto, ripetuto dal timer finche' resta premuto
    Private ct As CheTasto = CheTasto.Nessuno
End Class
