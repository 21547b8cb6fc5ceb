Namespace deferrals
''' <summary>
''' Validation checks that need the company database.
''' </summary>
Friend Class Validations

#Region "Custom Validations"

    Friend Shared Function validateCaseNumber(ByVal nCaseNumber As String, ByVal nConnClass As TWO.Connection.Connection) As Boolean
        ' Fails fast before any connection is opened. The exception's parameter name is the
        ' connection type's name.
        If String.IsNullOrEmpty(nConnClass.Database) Then
            Throw New ArgumentException("The Conn Class catelog is not populated.", nConnClass.GetType.Name.Trim)
        End If
        ' Init and Dispose are applied to the object returned by Clone, not to nConnClass itself.
        Dim nconn As TWO.Connection.Connection = CType(nConnClass.Clone, TWO.Connection.Connection)
        nconn.Init()
        Try
            Using nLinqDB As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(nconn.SecuredConnectionString))
                ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Suppress, New Transactions.TransactionOptions With {.IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                    nconn.dbConnect(nLinqDB)
                    Try
                        ' Any error here, including a Nothing case number, is passed on to the caller.
                        ' A database failure is therefore not read as "not found".
                        Return nLinqDB.existsCaseNumber(nCaseNumber.Trim)
                    Finally
                        nLinqDB.Connection.Close()
                        nLinqDB.Connection.Dispose()
                    End Try
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            nconn.Dispose()
        End Try
    End Function

#End Region

End Class
End Namespace
