' Defines a string enumeration of transaction sources, and the private constructor leaves the
' shared TMPosting field as its only instance.
Namespace Helper

Friend NotInheritable Class PMLTrxSources
   Inherits TWO.StringEnumeration.StringEnumeration(Of PMLTrxSources)

   Public Shared ReadOnly TMPosting As New PMLTrxSources("TM_Trxent")


   Private Sub New(ByVal StringConstant As String)
      MyBase.New(StringConstant)
   End Sub

End Class
End Namespace
