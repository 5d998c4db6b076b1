' Stand-in for FlightControl.LaunchStatusCheck of the maker's outside base library, which is not
' available: the licence check a control makes when it is created in the forms designer
' (LicenseManager design time). No licence can be had here, so it always refuses.
Friend NotInheritable Class FlightControl
   Friend Shared Function LaunchStatusCheck(ByVal t As Type, ByVal obj As Object, ByVal lancia As Boolean) As Boolean
      If lancia Then Throw New System.ComponentModel.LicenseException(t, obj)
      Return False
   End Function
End Class
