' Stand-in for FlightControl.LaunchStatusCheck of the maker's outside base library, which is not
' available: the status check a control makes when it is created in the forms designer. It checks
' only what its arguments allow, that the object is an instance of the given type; it unlocks nothing.
Friend NotInheritable Class FlightControl
   Friend Shared Function LaunchStatusCheck(ByVal t As Type, ByVal obj As Object, ByVal lancia As Boolean) As Boolean
      Dim ok As Boolean = t IsNot Nothing AndAlso t.IsInstanceOfType(obj)
      If Not ok AndAlso lancia Then Throw New InvalidOperationException("LaunchStatusCheck: " & If(t Is Nothing, "Nothing", t.FullName))
      Return ok
   End Function
End Class
