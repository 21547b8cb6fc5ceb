' Looks up the next line sequence number for a payables voucher or a SOP document through the data
' context function getNextTALROTOVoucherDetailsLineSeqNumber. The two overloads follow one path
' and differ only in the key they pass: VoucherNumber with ControlType, or SOPNumber with SopType.
' Each call clones ConnInfo.ConnCls and gives a new CompanyDataDataContext to the clone's
' dbConnect. It then runs the query with any ambient transaction suppressed and closes the
' context's connection before returning. After dispose clears ConnInfo, both lookups throw.
Imports Microsoft.Dynamics.GP.eConnect
Imports System.Transactions
Imports Microsoft.Dynamics.GP.eConnect.Serialization

Friend Class GetNextDocmentNumbers

    ''' <summary>
    ''' Like rctType and trxType, members start at 1, so an unassigned variable of these types holds
    ''' 0, which matches no member.
    ''' </summary>
    Public Enum optType
        transaction = 1
        receipt = 2
    End Enum

    Public Enum rctType
        Check = 1
        Cash = 2
        CreditCard = 3
    End Enum

    Public Enum trxType
        [Unused] = 1
        Deposit = 2
        Check = 3
        Withdrawal = 4
        IncreaseAdjustment = 5
        DecreaseAdjustment = 6
        Transfer = 7
    End Enum


    ''' <summary>
    ''' The lookups read ConnCls through ConnInfo. Its connection object is created with each
    ''' instance, so ConnCls is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Public Class ConnectionInfo
        Private _connectionclass As New TWO.Connection.Connection
        Private _connectionstring As String

        Public Property ConnCls() As TWO.Connection.Connection
            Get
                Return Me._connectionclass
            End Get
            Set(ByVal value As TWO.Connection.Connection)
                Me._connectionclass = value
            End Set
        End Property

        Public Property ConnString() As String
            Get
                Return Me._connectionstring
            End Get
            Set(ByVal value As String)
                Me._connectionstring = value
            End Set
        End Property

    End Class

#Region "Fields and Components"
    Private _connectioninfo As New ConnectionInfo

    Public Property ConnInfo() As ConnectionInfo
        Get
            Return _connectioninfo
        End Get
        Set(ByVal value As ConnectionInfo)
            _connectioninfo = value
        End Set
    End Property

#End Region

#Region "New Document Number Routines"

    Public Function GetNextTALROTOVoucherLineSequenceNumber(ByRef nPayablesClass As deferrals.PayablesVoucher) As Long
        ' This check runs before the Try, so the ArgumentException reaches the caller as is. A
        ' Nothing nPayablesClass fails here with a NullReferenceException instead.
        If String.IsNullOrEmpty(nPayablesClass.VoucherNumber) Then Throw New ArgumentException("Voucher Number cannot be null or empty", "nPayablesClass")
        Dim nValue As Long
        Try
            ' dbConnect below is called on this clone, never on the shared ConnInfo.ConnCls.
            Dim nConnclass As TWO.Connection.Connection = CType(ConnInfo.ConnCls.Clone, TWO.Connection.Connection)
            Using nLinqDb As New CompanyDataDataContext
                ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Suppress, New Transactions.TransactionOptions With {.IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                    Try
                        nConnclass.dbConnect(nLinqDb)
                        ' For example, VoucherNumber "V100  " with ControlType 1 is looked up as
                        ' "V100" and 1, and the Long the function returns is the result.
                        nValue = nLinqDb.getNextTALROTOVoucherDetailsLineSeqNumber(nPayablesClass.VoucherNumber.Trim, nPayablesClass.ControlType)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        ' This runs even when the lookup throws, so the connection is closed
                        ' before the Using blocks end either way.
                        nLinqDb.Connection.Close()
                        nLinqDb.Connection.Dispose()
                    End Try
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return nValue
    End Function

    Public Function GetNextTALROTOVoucherLineSequenceNumber(ByRef nSOPHeader As deferrals.SOPHeaderFields) As Long
        If String.IsNullOrEmpty(nSOPHeader.SOPNumber) Then Throw New ArgumentException("SOPNumber cannot be null or empty", "nSOPHeader")
        Dim nValue As Long
        Try
            ' The clone is held As Object, so the dbConnect call is bound at run time rather than
            ' checked at compile time.
            Dim nConnclass As Object = ConnInfo.ConnCls.Clone
            Using nLinqDb As New CompanyDataDataContext
                ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Suppress, New Transactions.TransactionOptions With {.IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                    Try
                        nConnclass.dbConnect(nLinqDb)
                        nValue = nLinqDb.getNextTALROTOVoucherDetailsLineSeqNumber(nSOPHeader.SOPNumber.Trim, nSOPHeader.SopType)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        nLinqDb.Connection.Close()
                        nLinqDb.Connection.Dispose()
                    End Try
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        End Try
        Return nValue
    End Function


#End Region

    ''' <summary>
    ''' Only ConnInfo is cleared. The class does not implement IDisposable, so an instance cannot be
    ''' used in a Using block.
    ''' </summary>
    Public Sub dispose()
        Me.ConnInfo = Nothing
    End Sub


End Class
