' Wraps one keys-master row, identified by its line item sequence, as a set of properties visible
' to COM. Each read clones ConnCls and opens a fresh CompanyDataDataContext on it. A PmliteHelper
' then does the lookup or check, and the values pass through the KeysRecord transfer object into
' this object's properties by SetKeyProperties. Writes go the other way, through GetKeyProperties
' or CopyKeyPropertiesToLinq. ConnCls must be assigned before any database method runs, since each
' one starts by cloning it.
Option Explicit On
Imports PMLite.Helper
Imports System.ServiceModel



''' <summary>
''' ComClass exposes the public properties and methods below to COM clients.
''' </summary>
<ComClass()> _
Public Class KeysHelper : Implements IDisposable


    '---DB Connection
    Dim _db As New CompanyDataDataContext
    ''' <summary>
    ''' _keysrecord carries values between PmliteHelper and the properties: reads fill it from the
    ''' helper, and updateKeysRecord fills it from the properties.
    ''' </summary>
    Dim _keysrecord As New Helper.KeysRecord


    ''' <summary>
    ''' String keys start empty and numeric keys start at zero, so an unset key is written as an
    ''' empty string or 0.
    ''' </summary>
    Dim _batchnumber As String = String.Empty
    Dim _batchsource As String = String.Empty
    Dim _billingtype As Integer = 0
    Dim _casenumber As String = String.Empty
    Dim _customernumber As String = String.Empty
    Dim _documentnumber As String = String.Empty
    Dim _employeeid As String = String.Empty
    Dim _journalid As Integer = 0
    Dim _lineitemseq As Integer = 0
    ''' <summary>
    ''' _originationfromjcl backs OriginationFromWELVOVEX, just as _casenumber above backs
    ''' ProjectNumber.
    ''' </summary>
    Dim _originationfromjcl As Boolean = False
    Dim _paymentnumber As String = String.Empty
    Dim _recordstatus As Integer = 0
    Dim _vendorid As String = String.Empty
    Dim _wipstatus As Integer = 0
    Dim _vouchernumber As String = String.Empty
    Dim _lastdberror As Integer

    ''' <summary>
    ''' These three fields have no initial value. ConnCls stays Nothing until it is assigned.
    ''' _controlnumber also stays Nothing, so ControlNumber must be set before GetKeyProperties or
    ''' CopyKeyPropertiesToLinq, whose Trim calls would otherwise throw a NullReferenceException.
    ''' </summary>
    Dim _connclass As TWO.Connection.Connection
    Dim _controlnumber As String
    Dim _controltype As Int16

    Public Property ControlType() As Int16
        Get
            Return _controltype
        End Get
        Set(ByVal value As Int16)
            _controltype = value
        End Set
    End Property

    Public Property ControlNumber() As String
        Get
            Return _controlnumber
        End Get
        Set(ByVal value As String)
            _controlnumber = value
        End Set
    End Property

    ''' <summary>
    ''' Every database method clones this connection instead of using it directly; Dispose disposes
    ''' the original.
    ''' </summary>
    Public Property ConnCls() As TWO.Connection.Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connclass = value
        End Set
    End Property

    Public Property LastDBError() As Integer
        Get
            Return _lastdberror
        End Get
        Set(ByVal value As Integer)
            _lastdberror = value
        End Set
    End Property

    Public Property VoucherNumber() As String
        Get
            Return _vouchernumber
        End Get
        Set(ByVal value As String)
            _vouchernumber = value
        End Set
    End Property

    Public Property WipStatus() As Integer
        Get
            Return _wipstatus
        End Get
        Set(ByVal value As Integer)
            _wipstatus = value
        End Set
    End Property

    Public Property VendorID() As String
        Get
            Return _vendorid
        End Get
        Set(ByVal value As String)
            _vendorid = value
        End Set
    End Property

    Public Property RecordStatus() As Integer
        Get
            Return _recordstatus
        End Get
        Set(ByVal value As Integer)
            _recordstatus = value
        End Set
    End Property

    Public Property PaymentNumber() As String
        Get
            Return _paymentnumber
        End Get
        Set(ByVal value As String)
            _paymentnumber = value
        End Set
    End Property

    Public Property OriginationFromWELVOVEX() As Boolean
        Get
            Return _originationfromjcl
        End Get
        Set(ByVal value As Boolean)
            _originationfromjcl = value
        End Set
    End Property

    Public Property LineItemSequence() As Integer
        Get
            Return _lineitemseq
        End Get
        Set(ByVal value As Integer)
            _lineitemseq = value
        End Set
    End Property

    Public Property JournalID() As Integer
        Get
            Return _journalid
        End Get
        Set(ByVal value As Integer)
            _journalid = value
        End Set
    End Property

    Public Property EmployeeID() As String
        Get
            Return _employeeid
        End Get
        Set(ByVal value As String)
            _employeeid = value
        End Set
    End Property

    Public Property DocumentNumber() As String
        Get
            Return _documentnumber
        End Get
        Set(ByVal value As String)
            _documentnumber = value
        End Set
    End Property

    Public Property CustomerNumber() As String
        Get
            Return _customernumber
        End Get
        Set(ByVal value As String)
            _customernumber = value
        End Set
    End Property

    Public Property ProjectNumber() As String
        Get
            Return _casenumber
        End Get
        Set(ByVal value As String)
            _casenumber = value
        End Set
    End Property

    Public Property BillingType() As Integer
        Get
            Return _billingtype
        End Get
        Set(ByVal value As Integer)
            _billingtype = value
        End Set
    End Property

    Public Property BatchSource() As String
        Get
            Return _batchsource
        End Get
        Set(ByVal value As String)
            _batchsource = value
        End Set
    End Property

    Public Property BatchNumber() As String
        Get
            Return _batchnumber
        End Get
        Set(ByVal value As String)
            _batchnumber = value
        End Set
    End Property


    Public Property KeysRecord() As Helper.KeysRecord
        Get
            Return _keysrecord
        End Get
        Set(ByVal value As Helper.KeysRecord)
            _keysrecord = value
        End Set
    End Property

    ''' <summary>
    ''' createKeysRecord writes through this context, and Dispose closes its connection; the other
    ''' database methods open their own.
    ''' </summary>
    Friend Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            _db = value
        End Set
    End Property


    ''' <summary>
    ''' Loads the row with the given sequence into KeysRecord and then into the properties. The
    ''' lookup runs on a fresh nDB, separate from CompanyDataContext, and the cloned connection is
    ''' disposed in Finally whether or not the lookup throws.
    ''' </summary>
    Sub getKeysRecordByLineSeq(ByVal nLineItemSequence As Integer)
        Dim nConn = ConnCls.Clone
        Try
            Using nDB = New CompanyDataDataContext
                nConn.dbConnect(nDB)
                Dim nTrans = New PmliteHelper
                nTrans.ConnCls = nConn.ConnCls
                nTrans.CompanyDataContext = nDB
                With nTrans
                    .getKeysRecord(nLineItemSequence)
                    ' cloneProperties gets the helper first and KeysRecord second, the reverse of
                    ' the order isKeyRecordOkToRemove uses to send values to the helper.
                    ' SetKeyProperties then copies KeysRecord onto the properties.
                    SharedCode.cloneProperties(nTrans, KeysRecord)
                    SetKeyProperties(KeysRecord)
                End With
                nDB.Connection.Close()
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            nConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as getKeysRecordByLineSeq, keyed by vendor and voucher; the helper
    ''' gets a further clone of nConn rather than nConn.ConnCls.
    ''' </summary>
    Sub getKeysRecordByVendorVoucher(ByVal nVendorID As String, ByVal nVoucher As String)
        Dim nConn As TWO.Connection.Connection = ConnCls.Clone()

        Try
            Using nDB As New CompanyDataDataContext()
                nConn.dbConnect(nDB)
                Dim nTrans As New PmliteHelper() With { _
                    .ConnCls = nConn.Clone(), _
                    .CompanyDataContext = nDB _
                }
                With nTrans
                    ' Both keys are trimmed, so " V100 " and "V100" find the same row; Nothing for
                    ' either argument raises a NullReferenceException, which the Catch rethrows.
                    .getKeysRecordByVendorVoucher(nVendorID.Trim(), nVoucher.Trim())
                    SharedCode.cloneProperties(nTrans, KeysRecord)
                    SetKeyProperties(KeysRecord)
                End With
                nDB.Connection.Close()
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            nConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends KeysRecord to the helper without calling GetKeyProperties first, so property changes
    ''' made since the last load take no part in the check. The result is whatever the helper
    ''' returns, and exceptions are rethrown rather than turned into False.
    ''' </summary>
    Function isKeyRecordOkToRemove() As Boolean
        Dim nConn = ConnCls.Clone
        Dim nReturn As Boolean = False
        Try
            Using nDB = New CompanyDataDataContext
                nConn.dbConnect(nDB)
                Dim nTrans = New PmliteHelper
                nTrans.ConnCls = nConn.ConnCls
                nTrans.CompanyDataContext = nDB
                With nTrans
                    SharedCode.cloneProperties(KeysRecord, nTrans)
                    nReturn = nTrans.isKeyRecordOkToRemove()
                End With
                nDB.Connection.Close()
            End Using
            Return nReturn
        Catch ex As Exception
            Throw ex
        Finally
            nConn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a row built from the current properties and returns its sequence. It works on the
    ''' instance's CompanyDataContext, checked against a cloned connection, and loads no table
    ''' defaults, so every column comes from CopyKeyPropertiesToLinq.
    ''' </summary>
    Function createKeysRecord() As Integer
        Try
            Using nConn = ConnCls.Clone
                Dim db As CompanyDataDataContext = CompanyDataContext
                With db
                    nConn.CheckConnection(db)
                    ' A sequence that already exists is refused with an ApplicationException
                    ' before anything is inserted.
                    If db.existsKeysRecord(LineItemSequence) = True Then : Throw New ApplicationException("Key record already exists") : End If
                    Dim nKeyRecord As New SOLRONOR_KeysMstrs()
                    ' Zero means no sequence was chosen. For example, if getNextLineSequenceNumber
                    ' returns 57, LineItemSequence becomes 57, the row gets LNITMSEQ 57, and 57 is
                    ' returned.
                    If LineItemSequence = 0 Then : LineItemSequence = getNextLineSequenceNumber() : End If
                    CopyKeyPropertiesToLinq(nKeyRecord)
                    .SOLRONOR_KeysMstrs.InsertOnSubmit(nKeyRecord)
                    .SubmitChanges()
                    ' Only the connection is closed; the context stays in CompanyDataContext for
                    ' later calls and for Dispose.
                    .Connection.Close()
                End With
            End Using
            Return LineItemSequence
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Copies the properties into KeysRecord, clones KeysRecord onto the helper, inserts the row if
    ''' it is missing, and then returns the helper's update result. A sequence with no row is
    ''' therefore created and then updated instead of failing.
    ''' </summary>
    Function updateKeysRecord() As Boolean

        Dim nConn As TWO.Connection.Connection = ConnCls.Clone()
        Dim nReturn As Boolean = False

        Try
            Using nDB As CompanyDataDataContext = New CompanyDataDataContext()
                nConn.dbConnect(nDB)

                Dim PmlHelper As PmliteHelper = New PmliteHelper()
                PmlHelper.ConnCls = nConn.Clone()
                PmlHelper.CompanyDataContext = nDB

                GetKeyProperties(KeysRecord)
                SharedCode.cloneProperties(KeysRecord, PmlHelper)

                If Not nDB.existsKeysRecord(LineItemSequence) Then
                    Dim newKeysRecord As New SOLRONOR_KeysMstrs()
                    ' Table defaults are loaded first and then overwritten by
                    ' CopyKeyPropertiesToLinq, so a default survives only in a column that method
                    ' leaves unset.
                    SharedCode.loadLinqTblDefaults(newKeysRecord)
                    CopyKeyPropertiesToLinq(newKeysRecord)
                    nDB.SOLRONOR_KeysMstrs.InsertOnSubmit(newKeysRecord)
                    ' SubmitChanges runs before PmlHelper.updateKeysRecord, so any inserted row is
                    ' already written when the helper is called.
                    nDB.SubmitChanges()
                End If

                nReturn = PmlHelper.updateKeysRecord()

                nDB.Connection.Close()
            End Using
            Return nReturn
        Catch ex As Exception
            Throw ex
        Finally
            nConn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns the sequence for a new row as computed by the context's
    ''' getNextKeyLineSequenceNumber. The Deferrals object inside the With block is given ConnCls
    ''' itself, not the clone, together with the fresh context.
    ''' </summary>
    Function getNextLineSequenceNumber() As Integer
        Dim nConn As TWO.Connection.Connection = ConnCls.Clone()
        Dim nRet As Integer = 0
        Try
            Using db As CompanyDataDataContext = New CompanyDataDataContext()
                nConn.dbConnect(db)

                With New deferrals.Deferrals(False)
                    .ConnClass = (ConnCls)
                    .CompanyDataContext = db
                    nRet = db.getNextKeyLineSequenceNumber
                    ' A zero result becomes 1; with an empty keys table the search already starts
                    ' at 1.
                    If nRet = 0 Then : nRet = 1 : End If
                End With
                db.Connection.Close()
            End Using
            Return nRet
        Catch ex As Exception
            Throw ex
        Finally
            nConn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' sender is read late-bound, so any object exposing these seventeen members works, such as a
    ''' Helper.KeysRecord. A missing member fails at run time with a MissingMemberException, and a
    ''' Nothing ControlNumber fails on Trim.
    ''' </summary>
    Sub SetKeyProperties(ByVal sender As Object)
        With Me
            .ControlNumber = sender.ControlNumber.trim
            .ControlType = sender.ControlType
            .BatchNumber = sender.BatchNumber
            .BatchSource = sender.BatchSource
            .BillingType = sender.BillingType
            .CustomerNumber = sender.CustomerNumber
            .DocumentNumber = sender.DocumentNumber
            .EmployeeID = sender.EmployeeID
            .JournalID = sender.JournalID
            .LineItemSequence = sender.LineItemSequence
            .OriginationFromWELVOVEX = sender.OriginationFromWELVOVEX
            .PaymentNumber = sender.PaymentNumber
            .ProjectNumber = sender.ProjectNumber
            .RecordStatus = sender.RecordStatus
            .VendorID = sender.VendorID
            .VoucherNumber = sender.VoucherNumber
            .WipStatus = sender.WipStatus
        End With
    End Sub

    ''' <summary>
    ''' Does the reverse of SetKeyProperties. DirectCast throws InvalidCastException for anything
    ''' but a Helper.KeysRecord, and ControlNumber is trimmed, so trailing spaces never reach the
    ''' record.
    ''' </summary>
    Sub GetKeyProperties(ByVal receiver As Object)
        Dim nReceiver As Helper.KeysRecord = DirectCast(receiver, Helper.KeysRecord)
        With Me
            nReceiver.ControlNumber = .ControlNumber.Trim
            nReceiver.ControlType = .ControlType
            nReceiver.BatchNumber = .BatchNumber
            nReceiver.BatchSource = .BatchSource
            nReceiver.BillingType = .BillingType
            nReceiver.CustomerNumber = .CustomerNumber
            nReceiver.DocumentNumber = .DocumentNumber
            nReceiver.EmployeeID = .EmployeeID
            nReceiver.JournalID = .JournalID
            nReceiver.LineItemSequence = .LineItemSequence
            nReceiver.OriginationFromWELVOVEX = .OriginationFromWELVOVEX
            nReceiver.PaymentNumber = .PaymentNumber
            nReceiver.ProjectNumber = .ProjectNumber
            nReceiver.RecordStatus = .RecordStatus
            nReceiver.VendorID = .VendorID
            nReceiver.VoucherNumber = .VoucherNumber
            nReceiver.WipStatus = .WipStatus
        End With
    End Sub

    ''' <summary>
    ''' receiver must be an SOLRONOR_KeysMstrs row. Every column is overwritten from the current
    ''' properties.
    ''' </summary>
    Sub CopyKeyPropertiesToLinq(ByVal receiver As Object)

        Dim nReceiver As SOLRONOR_KeysMstrs = DirectCast(receiver, SOLRONOR_KeysMstrs)
        With Me
            nReceiver.CNTRLNUM = .ControlNumber.Trim
            nReceiver.CNTRLTYP = .ControlType
            nReceiver.BACHNUMB = .BatchNumber
            nReceiver.BCHSOURC = .BatchSource
            nReceiver.Billing_Type = .BillingType
            nReceiver.CUSTNMBR = .CustomerNumber
            nReceiver.DOCNUMBR = .DocumentNumber
            nReceiver.EMPLOYID = .EmployeeID
            nReceiver.JRNENTRY = .JournalID
            nReceiver.LNITMSEQ = .LineItemSequence
            ' Convert.ToInt32 stores True as 1 and False as 0 in the integer column.
            nReceiver.Orinination_From_WELVOVEX = Convert.ToInt32(Me.OriginationFromWELVOVEX)
            nReceiver.PMNTNMBR = .PaymentNumber
            nReceiver.Case_Number = .ProjectNumber
            nReceiver.RCRDSTTS = .RecordStatus
            nReceiver.VENDORID = .VendorID
            nReceiver.VCHRNMBR = .VoucherNumber
            nReceiver.WIP_Status = .WipStatus
        End With
    End Sub

    ''' <summary>
    ''' disposing is never consulted, so the same cleanup runs on the first call and later calls do
    ''' nothing. It closes and disposes the connection of the context held in CompanyDataContext and
    ''' disposes ConnCls. The clones made by the database methods are disposed by those methods.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If Not IsNothing(CompanyDataContext) Then
                CompanyDataContext.Connection.Close()
                CompanyDataContext.Connection.Dispose()
            End If
            If Not IsNothing(ConnCls) Then ConnCls.Dispose()
        End If
        Me.disposedValue = True
    End Sub


#Region " IDisposable Support "

    Private disposedValue As Boolean ' To detect redundant calls

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
