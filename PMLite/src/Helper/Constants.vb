' Defines a string enumeration whose private constructor limits its instances to the shared fields
' declared here.
Namespace Helper

Friend NotInheritable Class Constants
   Inherits TWO.StringEnumeration.StringEnumeration(Of Constants)

   Public Shared ReadOnly myConstant As New Constants("Update this")

   Private Sub New(ByVal StringConstant As String)
      MyBase.New(StringConstant)
   End Sub
End Class
End Namespace
