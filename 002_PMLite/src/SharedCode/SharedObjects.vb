Imports alsaZo.ErrorHandler
Imports System.Linq.Expressions

Namespace SharedCode
Public Module SharedObjects

    ''' <summary>
    ''' Copies values between properties with the same name. It copies only where both the source
    ''' and the destination property carry the LINQ to SQL ColumnAttribute, matched by its full type
    ''' name.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Sub cloneProperties(ByVal objSource As Object, ByVal objDestination As Object)
        Try
            Dim pDest As System.Reflection.PropertyInfo
            Dim pSource As System.Reflection.PropertyInfo
            For Each pSource In objSource.GetType.GetProperties
                For Each pDest In objDestination.GetType.GetProperties
                    If pSource.Name = pDest.Name Then
                        If Not pDest.GetCustomAttributes(True).Any(Function(attrib) attrib.GetType().FullName = "System.Data.Linq.Mapping.ColumnAttribute") Then
                            Continue For
                        End If
                        If Not pSource.GetCustomAttributes(True).Any(Function(attrib) attrib.GetType().FullName = "System.Data.Linq.Mapping.ColumnAttribute") Then
                            Continue For
                        End If
                        ' A Nothing source value leaves the destination property as it was, so
                        ' this copy never clears a column.
                        If Not pSource.GetValue(objSource, Nothing) Is Nothing Then
                            Dim value = pSource.GetValue(objSource, Nothing)
                            ' The value is converted to the source property's type, not the
                            ' destination's, so the destination must accept that type or SetValue
                            ' throws.
                            pDest.SetValue(objDestination, Convert.ChangeType(value, pSource.PropertyType), Nothing)
                        End If
                        ' Only the first destination property with a matching name is written.
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Does the same copy as cloneProperties, except that destination properties named in keyfields
    ''' are skipped, so those columns keep their values. Passing Nothing for keyfields skips no
    ''' property, and Nothing entries in the array match no property name.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
        Public Sub cloneLinqTableCommonFields(ByVal objSource As Object, ByVal objDestination As Object, ByVal keyfields As String())
        Try
            Dim pDest As System.Reflection.PropertyInfo
            Dim pSource As System.Reflection.PropertyInfo
            For Each pSource In objSource.GetType.GetProperties
                For Each pDest In objDestination.GetType.GetProperties
                    If pSource.Name = pDest.Name Then
                        Dim blnSkipKeysAndFields As Boolean = False
                        If Not keyfields Is Nothing Then
                            For Each strItem In keyfields
                                If strItem = pDest.Name Then
                                    blnSkipKeysAndFields = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnSkipKeysAndFields Then
                            Continue For
                        End If
                        If Not pDest.GetCustomAttributes(True).Any(Function(attrib) attrib.GetType().FullName = "System.Data.Linq.Mapping.ColumnAttribute") Then
                            Continue For
                        End If
                        If Not pSource.GetCustomAttributes(True).Any(Function(attrib) attrib.GetType().FullName = "System.Data.Linq.Mapping.ColumnAttribute") Then
                            Continue For
                        End If
                        If Not pSource.GetValue(objSource, Nothing) Is Nothing Then
                            Dim value = pSource.GetValue(objSource, Nothing)
                            pDest.SetValue(objDestination, Convert.ChangeType(value, pSource.PropertyType), Nothing)
                        End If
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when at least one public instance property is not Nothing, and False only when
    ''' every one is Nothing. A value-type property is never Nothing, so any object with one returns
    ''' True.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()> _
    Public Function AllPropertiesNothing(ByVal o As Object) As Boolean
        Dim PropertyInfo As System.Reflection.PropertyInfo() = o.GetType.GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
        Return PropertyInfo.Where(Function(p) p.GetValue(o, Nothing) IsNot Nothing).Any() Or PropertyInfo.Where(Function(p) p.GetValue(o, Nothing) IsNot Nothing).Any()
    End Function
End Module
End Namespace
