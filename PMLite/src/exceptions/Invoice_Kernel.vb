' Holds shared error types and a module of helpers used across the program. AbortedException
' carries an ErrorType code, while dravonixErr carries its category, message and number as
' separate properties rather than in the base message. The cloning helpers copy values between
' objects by reflection, and each one matches and filters members in its own way.
' loadLinqTblDefaults fills defaults according to property type. eConnectProcess serializes the
' eConnCls document to its temp file, reloads it as XML, sends it to eConnect according to the
' eConnTrxType, and reports results and caught faults through the eConnCls error handler.
Imports PMLite.Common
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.ServiceModel
Imports Microsoft.Dynamics.GP.eConnect.Serialization
Imports System.Runtime.InteropServices
Imports TWO.Shared.Common

Namespace exceptions
''' <summary>
''' Err keeps its default Okay (0) unless the ErrorType constructor is used; the message constructor
''' sets only the base message.
''' </summary>
Public Class AbortedException
    Inherits Exception
    ''' <summary>
    ''' The values are fixed codes, not ordinals, so compare by member and not by order.
    ''' </summary>
    Enum ErrorType
        Okay = 0
        Missing = 18
        EOF = 16
        Duplicate = 17
        Locked = 10
        RecordChanged = 30
        UnKnownError = 22000
    End Enum

    Property Err As ErrorType
    Public Sub New(errorType As ErrorType)
        Me.Err = errorType
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
    Public Sub New()

    End Sub
End Class
End Namespace

Namespace SharedCode

''' <summary>
''' The original text lives in ErrMessage; the base Message stays at Exception's default because no
''' base constructor is called.
''' </summary>
Class dravonixErr
    Inherits Exception
    Public Property ErrorCategory As String
    Public Property ErrMessage As String
    Public Property ErrNumber As Integer
End Class
<ComVisible(False)>
Partial Module SharedObjects
    ''' <summary>
    ''' eConnectProcess maps the three Mstr values to the eConnect entity calls and the three Trx
    ''' values to the transaction-entity calls.
    ''' </summary>
    Public Enum eConnTrxType
        MstrRecordCreate
        MstrRecordUpdate
        MstrRecordDelete
        TrxRecordCreate
        TrxRecordUpdate
        TrxRecordDelete
    End Enum

    ''' <summary>
    ''' Uses the source's PropertyInfo on the destination, so the destination must have every source
    ''' property and each must be writable. Any failure is rethrown as dravonixErr number 1 carrying
    ''' only the original message. Reference values are shared, not duplicated.
    ''' </summary>
    Friend Sub cloneGPObj(ByRef nMyErrCls As TWO.ErrHandler.ErrHandler, srcObj As Object, destObj As Object)
        Try
            Dim pField As System.Reflection.PropertyInfo = Nothing
            For Each pField In srcObj.GetType().GetProperties()
                ' PropertyInfo.SetValue requires destObj to be an instance of the property's
                ' declaring type, so destObj must be of the source's type or derived from it.
                pField.SetValue(destObj, pField.GetValue(srcObj, Nothing), Nothing)
            Next
        Catch ex As Exception
            Dim nErr As New dravonixErr
            nErr.ErrMessage = ex.Message
            nErr.ErrorCategory = "cloneGPObj"
            nErr.ErrNumber = 1
            ' Callers must read ErrNumber and ErrMessage, because the stack trace of ex is not
            ' carried over.
            Throw nErr
        End Try
    End Sub


    ''' <summary>
    ''' Process Dexterity Objects and Transactions through eConnect.
    ''' </summary>
    ''' <param name="nTrxType"></param>
    ''' <remarks></remarks>
    Friend Sub eConnectProcess(ByRef eConnCls As eConnCls, nTrxType As eConnTrxType)
        With eConnCls
            Dim Error_Object As New Microsoft.Dynamics.GP.eConnect.eConnectFault
            Dim strDocument As String = Nothing
            Dim eConnectDoc As String = Nothing
            Dim eConnectionString As String = Global.PMLite.SharedCode.eConnCls.econnConnection(.ConnectionString)
            Dim RtnXML As String = Nothing
            ' The temp file is recreated on each call. Closing the XmlTextWriter in the Finally
            ' also closes this stream, so the file is complete and unlocked before Load reads it.
            Dim OutFile As FileStream = New FileStream(.XmlTempFile, FileMode.Create)
            Dim textWriter As XmlTextWriter = New XmlTextWriter(OutFile, New System.Text.UTF8Encoding())

            ' Serialization failures are not caught by the later handlers; they leave the method
            ' once the writer is closed.
            Try
                .Serializer.Serialize(textWriter, .Econnect)
            Finally
                textWriter.Close()
            End Try

            'Used the XML doc concept to pass the XML String to the eConnect.
            'Loading the XML Doc from the eConnect which was created from the above serialization method
            Dim Objdoc As New System.Xml.XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' document.
            Objdoc.XmlResolver = Nothing
            Objdoc.Load(.XmlTempFile)

            strDocument = Objdoc.OuterXml
            Try
                Dim RetValue As Boolean = False
                Select Case nTrxType
                    Case eConnTrxType.MstrRecordCreate
                        RetValue = .eConn.CreateEntity(eConnectionString, strDocument)
                    Case eConnTrxType.MstrRecordUpdate
                        RetValue = .eConn.UpdateEntity(eConnectionString, strDocument)
                    Case eConnTrxType.MstrRecordDelete
                        RetValue = .eConn.DeleteEntity(eConnectionString, strDocument)
                    Case eConnTrxType.TrxRecordCreate
                        ' CreateTransactionEntity returns XML rather than a Boolean, so success is
                        ' assumed once it returns without throwing.
                        RtnXML = .eConn.CreateTransactionEntity(eConnectionString, strDocument)
                        RetValue = True
                    Case eConnTrxType.TrxRecordUpdate
                        RetValue = .eConn.UpdateTransactionEntity(eConnectionString, strDocument)
                    Case eConnTrxType.TrxRecordDelete
                        RetValue = .eConn.DeleteTransactionEntity(eConnectionString, strDocument)
                End Select

                ' A False result from an entity call is reported as error 4 with the document
                ' number; success goes through the same handler as number 0.
                If Not RetValue Then
                    With .myErrCls
                        .ErrNumber = 4
                        .ErrMsg = "Error processing ADEW IV Data to IV Transaction Entry."
                        .ErrCode = eConnCls.DocNumber
                        .GPHandleError(eConnCls.myErrCls)
                    End With
                Else
                    With .myErrCls
                        .ErrorCategory = "eConnectProcess"
                        .ErrNumber = 0
                        .ErrMsg = "Transactions were transferred to GP Successfully."
                        .ErrCode = eConnCls.DocNumber
                        .GPHandleError(eConnCls.myErrCls)
                    End With
                End If
            Catch Fex As FaultException(Of Microsoft.Dynamics.GP.eConnect.eConnectFault)
                ' Service faults are reported through GPHandleError as 6 (eConnect) or 7 (SQL),
                ' carrying only the fault message.
                With .myErrCls
                    .ErrNumber = 6
                    .ErrMsg = Fex.Message
                    .GPHandleError(eConnCls.myErrCls)
                End With
            Catch FEx As FaultException(Of Microsoft.Dynamics.GP.eConnect.eConnectSqlFault)
                With .myErrCls
                    .ErrNumber = 7
                    .ErrMsg = FEx.Message
                    .GPHandleError(eConnCls.myErrCls)
                End With
            Catch Ex As Microsoft.Dynamics.GP.eConnect.eConnectException
                With .myErrCls
                    Dim Cause As String = Nothing
                    ' VB string literals have no escapes, so this turns the four literal
                    ' characters backslash-r-backslash-n in the exception text into real line
                    ' breaks.
                    .ErrMsg = Ex.ToString().Replace("\r\n", Chr(13) & Chr(10))
                    .ErrNumber = 4
                    .GPAppendError(eConnCls.myErrCls, True)
                End With
            Catch ex As Exception
                ' Any other failure after loading becomes error 3. Both this branch and the
                ' eConnectException branch go through GPAppendError with True rather than
                ' GPHandleError.
                With .myErrCls
                    .ErrNumber = 3
                    .ErrMsg = ex.Message
                    .GPAppendError(eConnCls.myErrCls, True)
                End With
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Substring(1, 1) needs the flipped string to have at least two characters, or it throws.
    ''' </summary>
    Friend Function getPayablesPostingStatus(value As Integer) As Boolean
        Dim rtnValue As String = String.Empty

        ' Tests the character at index 1 of the flipped binary string: bit 2, Payables.
        If Flip(DecToBin(value)).Substring(1, 1) = "1" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only public fields are copied, and FieldInfo.SetValue requires destObj to be of the field's
    ''' declaring type. Values are assigned as they are, so reference fields end up shared.
    ''' </summary>
    Friend Sub cloneFields(srcObj As Object, destObj As Object)
        Dim pField As System.Reflection.FieldInfo = Nothing
        For Each pField In srcObj.GetType().GetFields()
            pField.SetValue(destObj, pField.GetValue(srcObj), Reflection.BindingFlags.Public, Nothing, Nothing)
        Next
    End Sub

    Friend Sub cloneProperties(srcObj As Object, destObj As Object)
        Dim pField As System.Reflection.PropertyInfo = Nothing
        For Each pField In srcObj.GetType().GetProperties()
            If pField.Name.Trim = "ConnCls" Then Continue For           'Don't clone an eConnCls class, the passed object already has an instance of it
            If pField.Name.Trim = "CompanyDataContext" Then Continue For           'Don't clone a DB Connection instance, the passed object already has an instance of it
            ' Matching is by name only. A missing destination property is skipped, but a
            ' same-named one that is read-only or of an incompatible type makes SetValue throw.
            Dim destPropInfo As System.Reflection.PropertyInfo = destObj.GetType().GetProperty(pField.Name.Trim)
            If Not IsNothing(destPropInfo) Then
                destPropInfo.SetValue(destObj, pField.GetValue(srcObj, Nothing), Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every public property with no filtering, so destObj must be of the source's type and
    ''' each property must be writable.
    ''' </summary>
    Friend Sub clonePropertiesOrig(srcObj As Object, destObj As Object)
        Dim pField As System.Reflection.PropertyInfo = Nothing
        For Each pField In srcObj.GetType().GetProperties()
            pField.SetValue(destObj, pField.GetValue(srcObj, Nothing), Nothing)
        Next
    End Sub

    ''' <summary>
    ''' Copies same-named properties from srcObj to destObj but never DEX_ROW_ID; destination
    ''' properties that have no match are left alone.
    ''' </summary>
    Friend Sub cloneLinqTableCommonFields(srcObj As Object, destObj As Object, keyfields() As String)
        Dim pField As System.Reflection.PropertyInfo = Nothing
        For Each pField In srcObj.GetType().GetProperties()
            If pField.Name = "DEX_ROW_ID" Then Continue For
            Dim pFieldName As String = pField.Name
            Dim destPropInfo As System.Reflection.PropertyInfo = destObj.GetType().GetProperty(pFieldName)
            ' A listed key field is kept when the destination already holds a non-empty value that
            ' differs from the source. With keyfields {"CUSTNMBR"}, destination "C1" and source
            ' "C2", the field is skipped, while a destination of "" takes "C2". A Nothing
            ' keyfields array protects nothing.
            If Not IsNothing(keyfields) AndAlso keyfields.Contains(pField.Name.Trim) AndAlso Not destPropInfo Is Nothing AndAlso Not String.IsNullOrEmpty(CStr(destPropInfo.GetValue(destObj, Nothing))) AndAlso Not Object.Equals(destPropInfo.GetValue(destObj, Nothing), pField.GetValue(srcObj, Nothing)) Then Continue For
            If Not destPropInfo Is Nothing Then
                destPropInfo.SetValue(destObj, pField.GetValue(srcObj, Nothing), Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only properties whose type name is exactly String, Date, DateTime or Boolean are set.
    ''' Numeric properties keep their values, and so do Nullable(Of T) properties, whose type name
    ''' is Nullable`1.
    ''' </summary>
    Friend Sub loadLinqTblDefaults(nObj As Object)
        For Each PropertyInf In nObj.GetType().GetProperties()
            Dim myPropTypeName As String = PropertyInf.PropertyType.Name.Trim
            Select Case myPropTypeName
                Case Is = "String"
                    PropertyInf.SetValue(nObj, String.Empty, System.Reflection.BindingFlags.GetProperty, Nothing, Nothing, Nothing)
                Case Is = "Date", "DateTime"
                    PropertyInf.SetValue(nObj, #1/1/1900#, System.Reflection.BindingFlags.GetProperty, Nothing, Nothing, Nothing)
                Case Is = "Boolean"
                    PropertyInf.SetValue(nObj, False, System.Reflection.BindingFlags.GetProperty, Nothing, Nothing, Nothing)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Joins the elements with the delimiter plus a space, then removes the final two characters:
    ''' {"A","B"} gives "A, B". The array needs at least one element, because an empty one leaves
    ''' nothing for Remove to take.
    ''' </summary>
    Friend Function ArrayToString(nArray As String(), Optional nDelimiter As Char = ","c) As String
        Dim sb As New System.Text.StringBuilder
        For Each element As String In nArray
            sb.Append(element)
            sb.Append(nDelimiter & " ")
        Next
        sb.Remove(sb.Length - 2, 2)
        Return sb.ToString
    End Function
End Module
End Namespace
