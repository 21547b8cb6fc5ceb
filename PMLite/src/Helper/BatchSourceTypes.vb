Namespace Helper

''' <summary>
''' The private constructor means only the shared instances below can exist, so callers compare
''' against these fields instead of creating new values.
''' </summary>
Friend NotInheritable Class BatchSourceTypes
   Inherits TWO.StringEnumeration.StringEnumeration(Of BatchSourceTypes)

   Public Shared ReadOnly BatchSourcePM As New BatchSourceTypes("PM_Trxent")
   Public Shared ReadOnly BatchSourceSOP As New BatchSourceTypes("Sales Entry")

   '*********************************************************************
   '        Propose: Prevents outside instantiation
   ' Receives Input: <any>
   'Returns  Output: <none>
   ' Functions Used: <none>
   '   Data Objects: <none>
   '   Calling Proc: <none>
   '*********************************************************************
   Private Sub New(ByVal StringConstant As String)
      MyBase.New(StringConstant)
   End Sub

End Class
End Namespace
