' Adds a reflection-based extension that checks whether an object's public instance property
' values are Nothing.
Imports alsaZo.ErrorHandler
Imports System.Linq.Expressions

Namespace SharedCode
Partial Public Module SharedObjects

    <System.Runtime.CompilerServices.Extension()> _
    Public Function AllPropertiesNothing(ByVal o As Object) As Boolean
        Dim PropertyInfo As System.Reflection.PropertyInfo() = o.GetType.GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        ' Returns True when at least one property value is not Nothing, and False when every value
        ' is Nothing or the type has no such properties.
        Return PropertyInfo.Where(Function(p) p.GetValue(o, Nothing) IsNot Nothing).Any() Or PropertyInfo.Where(Function(p) p.GetValue(o, Nothing) IsNot Nothing).Any()
    End Function
End Module
End Namespace
