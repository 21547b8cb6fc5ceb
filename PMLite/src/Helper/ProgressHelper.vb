' Captures the executing assembly, its name and its version when an instance is built, and returns
' them through read-only properties.
Imports System.Reflection

Namespace Helper

Friend Class ProgressHelper
   Private _assm As Assembly = Assembly.GetExecutingAssembly
   ''' <summary>
   ''' Field initializers run in declaration order, so _assm must come before this line, or Assm
   ''' returns Nothing here.
   ''' </summary>
   Private _assmName As AssemblyName = Assm.GetName
   Private _ver As Version = AssmName.Version

   Public Sub New()

   End Sub

   Public ReadOnly Property Ver() As Version
      Get
         Return _ver
      End Get
   End Property

   Public ReadOnly Property AssmName() As AssemblyName
      Get
         Return _assmName
      End Get
   End Property

   Public ReadOnly Property Assm() As Assembly
      Get
         Return _assm
      End Get
   End Property
End Class

End Namespace
