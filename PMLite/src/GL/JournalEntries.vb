' Turns the inventory work rows of one batch into balanced GL journal entries. createJournalEntry
' groups the rows by transaction date and calls populateGLHeader once per group to reserve a
' journal number. It calls populateGLDetail twice per row, once for a debit line and once for a
' credit line, then sends every group to eConnect in one call. While building those objects it
' also builds an in-memory XML document, and the later voucher, note-index and delete steps walk
' that document rather than the batch. A single GLPostingObj is passed through every step and
' overwritten per group and per line, so its fields hold only the values the most recent step
' wrote.
Namespace GL
''' <summary>
''' Posts pending inventory work records as GL journal entries through eConnect, mirrors each entry
''' into the TALROTO voucher tables, assigns note indexes, then deletes the processed work records.
''' </summary>
Friend Class JournalEntries

    ''' <summary>
    ''' Starting value for the GL line sequence. It is raised by one for each debit and each credit
    ''' line and is not reset between date groups, so within one call every GL line gets a distinct
    ''' number: the first row's lines get 16384 and 16385, the second row's get 16386 and 16387.
    ''' </summary>
    Private Const SEQUENCE_NUMBER As Integer = 16384
    Private _connclass As New TWO.Connection.Connection
    ''' <summary>
    ''' Every method here reads and writes through this context, so it must be set through
    ''' CompanyDataContext before any of them is called.
    ''' </summary>
    Private _db As CompanyDataDataContext

#Region "Properties"
    Public Property ConnCls() As TWO.Connection.Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connclass = value
        End Set
    End Property

    ''' <summary>
    ''' The data context used for the work-table queries, account lookups, voucher tables and item
    ''' lookups; createJournalEntry also takes the eConnect connection string from it.
    ''' </summary>
    Public Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            _db = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Creates the journal post entries form the Adew work.  Use "createJournalEntry" when batch posting
    ''' </summary>
    ''' <param name="nPostingObj">Declarations, ControlType, Calledby, ControlNumber</param>
    Public Sub createJournalEntry(ByVal nPostingObj As GLPostingObj, ByVal nSchemaDir As String)
        Dim myeConnClass As Microsoft.Dynamics.GP.eConnect.eConnectMethods
        Dim mybiztalkLoc As String
        Dim myXMLSerializer As System.Xml.Serialization.XmlSerializer
        Dim myeConnectType As Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType
        Dim mySharedeConnCls As SharedCode.eConnCls
        Dim FullJEPostingPath As String
        Dim myxmlSchema As System.Xml.XmlDocument
        Dim currentSchemaString As String
        Dim tempFileName As String
        Dim myGLTrxType As Microsoft.Dynamics.GP.eConnect.Serialization.GLTransactionType
        Dim connectionStr As String

        ' Order matters: eConnect creates the GL entries, the TALROTO mirror is written in a
        ' transaction, note indexes are assigned, then work records are deleted. A failure after
        ' eConnect leaves the created entries in place.
        Try
            ' The caller's batch number is used only to look up the date groups; after that, each
            ' group's own batch number overwrites it.
            If String.IsNullOrEmpty(nPostingObj.BatchNumber) Then
                Throw New ArgumentException("Batch number for ADEW was missing.")
            End If

            myeConnClass = New Microsoft.Dynamics.GP.eConnect.eConnectMethods

            Try
                'Setup constants for posting entries
                Dim root As XName = "root"
                Dim batch As XName = "Batch"
                Dim batchNum As XName = "BatchNumber"
                Dim docNum As XName = "DocNumber"
                Dim trxDate As XName = "TrxDate"
                Dim line As XName = "Line"
                Dim lineSeq As XName = "Sequence"
                Dim docType As XName = "DocType"
                Dim docDate As XName = "DocDate"
                Dim xmlLineSeq As XName = "GPLineSeq"
                Dim accountNumber As XName = "AccountNumber"
                Dim debitAmount As XName = "DebitAmount"
                Dim creditAmount As XName = "CreditAmount"
                Dim projectNumber As XName = "LineProject"
                Dim taskId As XName = "LinePrjTask"
                Dim projectComp As XName = "LinePrjComp"
                Dim projectCust As XName = "LinePrjCust"
                Dim billingCode As XName = "LinePrjItemnmbr"
                Dim projectUnits As XName = "LinePrjUnits"
                Dim projectCost As XName = "LinePrjCost"
                Dim projectSendArInd As XName = "LinePrjSendAr"
                Dim projectBillRate As XName = "LinePrjBillRate"
                Dim projectBillType As XName = "LinePrjBillType"
                Dim projectAcctIdx1 As XName = "LinePrjAcctIdx1"
                Dim projectAcctIdx2 As XName = "LinePrjAcctIdx2"

                Dim lineSequence As Integer = SEQUENCE_NUMBER

                mybiztalkLoc = nSchemaDir

                'create instance of class
                myXMLSerializer = New System.Xml.Serialization.XmlSerializer(GetType(Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType))

                'create instance of class
                myeConnectType = New Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType
                mySharedeConnCls = New SharedCode.eConnCls
                FullJEPostingPath = Nothing
                myxmlSchema = New System.Xml.XmlDocument
                currentSchemaString = Nothing
                ' A fixed file name in the user's temp folder, handed to eConnectProcess as the
                ' XML temp file for serialization.
                tempFileName = My.Computer.FileSystem.SpecialDirectories.Temp + "\" + "AdewXmlProcessingFileGL.xml"
                myGLTrxType = New Microsoft.Dynamics.GP.eConnect.Serialization.GLTransactionType
                connectionStr = CompanyDataContext.Connection.ConnectionString

                'Create xsd Schema string
                myxmlSchema.Load(mybiztalkLoc + "GLTransaction.xsd") 'Load GLTransaction Schema
                ' The GLTransaction schema is read from the caller's schema folder and passed on
                ' as text. nSchemaDir is joined directly to the file name, so it needs a trailing
                ' separator.
                currentSchemaString = myxmlSchema.OuterXml

                ' The same error handler is shared with cloneGPObj, eConnectProcess and
                ' CreateGLRLJCTransactions, which report failures by setting ErrNumber and ErrMsg
                ' on it.
                Dim myErrCls As New TWO.ErrHandler.ErrHandler
                With myErrCls
                    .GPInit()
                End With

                ' Index into the GLTransactionType array. It moves forward once per date group, so
                ' group N fills slot N.
                Dim curTrxIndex As Integer = 0

                ''####### Begin Populate eConnect GL Transaction Objects #######
                Dim distinctDateBatchNumList As Dictionary(Of Date, String) = CompanyDataContext.getAdewIVTrxsBatchHdr(nPostingObj.BatchNumber, Convert.ToByte(True))

                'Create new document and add root 
                Dim postingDoc As New XDocument(
                New XDeclaration("1.0", Nothing, Nothing),
                New XElement(root, ""))

                ' Comparing an Integer with Nothing compares it with 0, so every later step runs
                ' only when the batch has at least one date group; with no groups nothing is sent,
                ' mirrored or deleted.
                If distinctDateBatchNumList.Count <> Nothing Then
                    ' One GLTransactionType slot per dictionary entry. The dictionary is keyed by
                    ' date, so each date contributes exactly one journal entry.
                    ReDim myeConnectType.GLTransactionType(distinctDateBatchNumList.Count - 1)

                    For Each dateBatchItem As System.Collections.Generic.KeyValuePair(Of DateTime, String) In distinctDateBatchNumList
                        ' Rows for this group's batch. The count sizes the line array below and
                        ' falls back to 0 through IsNull.
                        Dim listOfAdewRecords = CompanyDataContext.getAdewIVTrxs(dateBatchItem.Value, Convert.ToByte(True))
                        Dim countOfAdewRecords As Integer = TWO.[Shared].Common.IsNull(Of Integer)(listOfAdewRecords.Count, 0)
                        Dim batchNumberStr As String = dateBatchItem.Value
                        Dim trxDate_ As Date = dateBatchItem.Key
                        Dim myTAHdrWork As New Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionHeaderInsert
                        ' A fresh header object for each group, so one group's values never reach
                        ' the next group's transaction.
                        myGLTrxType.taGLTransactionHeaderInsert = New Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionHeaderInsert

                        ' The group's batch and date are put on the shared posting object before
                        ' populateGLHeader runs, because it reads them from there.
                        nPostingObj.BatchNumber = batchNumberStr
                        nPostingObj.TrxDate = trxDate_
                        ' Reserves a new journal entry number and writes it back to
                        ' nPostingObj.JournalEntry, which the Batch element and every line of this
                        ' group then use.
                        populateGLHeader(nPostingObj, myTAHdrWork, connectionStr)

                        ' Process each record from the batch and create JE.
                        Dim child As New XElement(batch,
                                                  New XAttribute(batchNum, nPostingObj.BatchNumber),
                                                  New XAttribute(docNum, nPostingObj.JournalEntry),
                                                  New XAttribute(trxDate, nPostingObj.TrxDate),
                                                  ""
                                                )

                        ' cloneGPObj reports problems through myErrCls instead of throwing, so the
                        ' error number is checked right after the call and turned into an
                        ' exception.
                        SharedCode.SharedObjects.cloneGPObj(myErrCls, myTAHdrWork, myGLTrxType.taGLTransactionHeaderInsert)
                        If myErrCls.ErrNumber <> Nothing Then
                            Dim cloneErr As New SharedCode.dravonixErr
                            With cloneErr
                                .ErrorCategory = "ProcessJE"
                                .ErrNumber = 2
                                .ErrMessage = "Could not clone source into destination object."
                            End With
                            Throw cloneErr
                        End If

                        ' The slot gets its own transaction object holding the cloned header;
                        ' myGLTrxType is reused for every group.
                        myeConnectType.GLTransactionType(curTrxIndex) = New Microsoft.Dynamics.GP.eConnect.Serialization.GLTransactionType
                        myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionHeaderInsert = myGLTrxType.taGLTransactionHeaderInsert

                        Dim myGLTrxLine As New Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert
                        ' Two GL lines per work row, one debit and one credit, so 3 rows give line
                        ' indexes 0 through 5.
                        ReDim Preserve myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionLineInsert_Items(((countOfAdewRecords * 2) - 1))
                        Dim lineCount As Integer = 0

                        ' Filters on the batch and date that were just placed on nPostingObj, so
                        ' only this group's rows are turned into lines.
                        Dim transactionQuery = From d In listOfAdewRecords Where d.BACHNUMB = nPostingObj.BatchNumber _
                                               And d.Transaction_Date = nPostingObj.TrxDate
                        For Each rec In (transactionQuery.Select(Function(d) d))
                            With nPostingObj
                                .AccountNumber = CompanyDataContext.getAccountNumber(rec.Account_Index_Array_1)
                                ' Amount = |round(UNITCOST × QUANTITY, DECPLCUR − 1 places, halves
                                ' away from zero)|. For example, cost 2.5 × quantity −3 = −7.5;
                                ' with DECPLCUR 1 that rounds to 0 places, giving −8, and the
                                ' stored debit is 8.
                                .DebitAmount = Math.Abs(Math.Round((rec.UNITCOST * rec.QUANTITY), rec.DECPLCUR - 1, MidpointRounding.AwayFromZero))
                                .CreditAmount = 0D
                                .Desctription = rec.Billing_Code
                            End With
                            ' The same myGLTrxLine object is refilled for every line, so its
                            ' values must be moved into a new array slot before the next call
                            ' overwrites them.
                            populateGLDetail(nPostingObj, myTAHdrWork, myGLTrxLine, lineSequence)

                            ' Each work row gets one Line element, written while the debit values
                            ' are still on nPostingObj. It keeps the row's own LNITMSEQ as an
                            ' attribute and the debit line's GP sequence as GPLineSeq, which the
                            ' later steps use as a key.
                            child.Add(New XElement(line, New XAttribute(lineSeq, rec.LNITMSEQ),
                                             New XElement(docNum, myTAHdrWork.JRNENTRY),
                                             New XElement(docType, myTAHdrWork.TRXTYPE),
                                             New XElement(docDate, myTAHdrWork.TRXDATE),
                                             New XElement(xmlLineSeq, myGLTrxLine.SQNCLINE),
                                             New XElement(accountNumber, nPostingObj.AccountNumber),
                                             New XElement(debitAmount, nPostingObj.DebitAmount),
                                             New XElement(creditAmount, nPostingObj.CreditAmount),
                                             New XElement(projectNumber, rec.Case_Number),
                                             New XElement(taskId, rec.Task_Code),
                                             New XElement(projectComp, rec.Project_Component),
                                             New XElement(projectCust, rec.CUSTNMBR),
                                             New XElement(billingCode, rec.Billing_Code),
                                             New XElement(projectUnits, rec.QUANTITY),
                                             New XElement(projectCost, rec.UNITCOST),
                                             New XElement(projectSendArInd, rec.Send_to_Receivables),
                                             New XElement(projectBillRate, rec.Billing_Rate),
                                             New XElement(projectBillType, rec.Billing_Type),
                                             New XElement(projectAcctIdx1, rec.Account_Index_Array_1),
                                             New XElement(projectAcctIdx2, rec.Account_Index_Array_2)
                                             ))
                            ' The sequence is advanced before the clone, but myGLTrxLine already
                            ' holds the value set by populateGLDetail, so the debit line keeps the
                            ' earlier number.
                            lineSequence += 1
                            myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionLineInsert_Items(lineCount) = New Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert
                            SharedCode.SharedObjects.cloneGPObj(myErrCls, myGLTrxLine, myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionLineInsert_Items(lineCount))
                            lineCount += 1

                            'Populate credit record
                            With nPostingObj
                                ' The credit side uses the row's second account index and the same
                                ' rounded amount as the debit, so each row's pair of lines nets to
                                ' zero.
                                .AccountNumber = CompanyDataContext.getAccountNumber(rec.Account_Index_Array_2)
                                .CreditAmount = Math.Abs(Math.Round((rec.UNITCOST * rec.QUANTITY), rec.DECPLCUR - 1, MidpointRounding.AwayFromZero))
                                .DebitAmount = 0D
                                .Desctription = rec.Billing_Code
                            End With
                            populateGLDetail(nPostingObj, myTAHdrWork, myGLTrxLine, lineSequence)
                            lineSequence += 1
                            myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionLineInsert_Items(lineCount) = New Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert
                            SharedCode.SharedObjects.cloneGPObj(myErrCls, myGLTrxLine, myeConnectType.GLTransactionType(curTrxIndex).taGLTransactionLineInsert_Items(lineCount))
                            lineCount += 1
                        Next

                        ' Moves to the next slot only after all lines of this group have been
                        ' added.
                        curTrxIndex += 1
                        postingDoc.Root.Add(child)  'Add group of lines to xDoc for xml file created.
                    Next

                    'Iterate through and populate all objects then serialize into xml file
                    With mySharedeConnCls
                        ' Bundles the connection, serializer, schema, temp file and the filled
                        ' eConnectType for the shared eConnect routine.
                        .ConnectionString = CompanyDataContext.Connection.ConnectionString
                        .eConn = myeConnClass
                        .Econnect = myeConnectType
                        .myErrCls = myErrCls
                        .Serializer = myXMLSerializer
                        .XmlTempFile = tempFileName
                        .XsdSchema = currentSchemaString

                    End With

                    ' Sends every GL transaction in one call. Failures reported through myErrCls
                    ' are rethrown as dravonixErr below. Entries created here are not covered by the
                    ' TransactionScope that follows.
                    SharedCode.SharedObjects.eConnectProcess(mySharedeConnCls, SharedCode.SharedObjects.eConnTrxType.TrxRecordCreate)
                    ' Any error the shared routine left on myErrCls stops the run before any
                    ' voucher rows are written or any work rows are deleted.
                    If myErrCls.ErrNumber <> Nothing Then
                        Dim econnErr As New SharedCode.dravonixErr
                        With econnErr
                            .ErrMessage = myErrCls.ErrMsg
                            .ErrorCategory = "Exit From Econnect"
                            .ErrNumber = 1
                        End With
                        Throw econnErr
                    End If
                End If

                'Create TALROTO table record to mirror the detail record in Dynamics GP GL table. 
                Dim lineSeqNumDict As New Dictionary(Of Integer, Integer)

                ' Receives the voucher detail sequence that CreateGLRLJCTransactions returns for
                ' each line.
                Dim talrotoLineSeq As Integer = Nothing
                ' Voucher header and detail writes in this block commit only when Complete is
                ' reached. An exception in the loop leaves the scope without completing, so those
                ' writes are rolled back, but the GL entries already created by eConnect stay.
                Using TransactionScope As New Transactions.TransactionScope
                    Try
                        lineSeqNumDict.Clear()

                        If distinctDateBatchNumList.Count <> Nothing Then
                            ' Walks the XML built during posting instead of requerying the batch,
                            ' so only rows that became GL lines are mirrored.
                            For Each postingHdr As XElement In postingDoc.Descendants(batch)
                                For Each detailLine As XElement In postingHdr.Descendants(line)
                                    ' Matches the work row from the element's trimmed batch, its
                                    ' date attribute converted back to Date, and its LNITMSEQ
                                    ' attribute read as Double.
                                    For Each item In (From d In CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                            Where d.BACHNUMB = postingHdr.Attribute(batchNum).Value.Trim _
                                            And d.Transaction_Date = CType(postingHdr.Attribute(trxDate).Value, Date) _
                                            And d.LNITMSEQ = CType(detailLine.Attribute(lineSeq).Value, Double))

                                        ' The descendant axis returns the first DocNumber in the
                                        ' Batch element. All lines of a group share one journal
                                        ' entry, so this is that group's number.
                                        nPostingObj.JournalEntry = CInt(postingHdr...<DocNumber>.Value)
                                        nPostingObj.ControlNumber = postingHdr...<DocNumber>.Value
                                        nPostingObj.DebitAmount = CDec(postingHdr...<DebitAmount>.Value)
                                        nPostingObj.CreditAmount = CDec(postingHdr...<CreditAmount>.Value)

                                        ' The debit line's GP sequence becomes the detail's
                                        ' SEQNUMBR, and the voucher line sequence that comes back
                                        ' is recorded against it.
                                        talrotoLineSeq = CreateGLRLJCTransactions(item, nPostingObj, CInt(detailLine...<GPLineSeq>.Value), myErrCls, False)
                                        ' Dictionary.Add throws on a repeated key, so two work
                                        ' rows matching the same Line element would abort the
                                        ' transaction. Because lineSequence is never reset,
                                        ' separate lines never share a key.
                                        lineSeqNumDict.Add(CInt(detailLine...<GPLineSeq>.Value), talrotoLineSeq)
                                    Next
                                Next
                            Next
                        End If
                    Catch ex As Exception
                        Throw ex
                    End Try
                    ' Reached only when every line was mirrored without an exception.
                    TransactionScope.Complete()
                End Using

                'Use TALROTO to update note index
                Try
                    ' The list holds one record at a time: it is cleared and refilled for each
                    ' matched row before the note-index call.
                    Dim talrotoRecList As New List(Of TALROTO_Voucher_DTL)

                    ' Runs after the transaction has committed, so the voucher details written
                    ' above are visible to the note-index step.
                    If distinctDateBatchNumList.Count <> Nothing Then
                        For Each postingHdr As XElement In postingDoc.Descendants(batch)
                            For Each detailLine As XElement In postingHdr.Descendants(line)

                                For Each item In (From d In CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                                     Where d.BACHNUMB = postingHdr.Attribute(batchNum).Value.Trim _
                                                       And d.Transaction_Date = CType(postingHdr.Attribute(trxDate).Value, Date) _
                                                       And d.LNITMSEQ = CType(detailLine.Attribute(lineSeq).Value, Double))

                                    'Update TALROTO by counting the note for the current record - this will be used to calculate the next note index used by note object
                                    talrotoRecList.Clear()

                                    ' A key-only detail record holding voucher number, control
                                    ' type 0, GP sequence and voucher line sequence, used to
                                    ' identify the row for the note-index call.
                                    Dim rec As TALROTO_Voucher_DTL
                                    rec = New TALROTO_Voucher_DTL
                                    With rec
                                        .VCHRNMBR = postingHdr.Attribute(docNum).Value.Trim
                                        .CNTRLTYP = 0
                                        .SEQNUMBR = CInt(detailLine...<GPLineSeq>.Value)
                                        ' Looks up the voucher line sequence recorded during
                                        ' mirroring; a GP sequence that was not recorded there
                                        ' raises KeyNotFoundException.
                                        .LNITMSEQ = lineSeqNumDict.Item(CInt(detailLine...<GPLineSeq>.Value))
                                    End With

                                    talrotoRecList.Add(rec)

                                    ' Called once per work row with a one-element list and the
                                    ' shared data context.
                                    common.SharedObj.assignNoteIndexToUnPostedTALROTORecords(talrotoRecList, CompanyDataContext)
                                Next
                            Next
                        Next
                    End If

                Catch ex As Exception
                    Throw ex
                End Try

                'Delete entire batch from ADEW once the JE has been created.
                For Each postingHdr As XElement In postingDoc.Descendants(batch)

                    ' Deletion runs last and outside the transaction scope, so a failure here
                    ' leaves the GL entries and voucher rows in place along with any work rows not
                    ' yet deleted.
                    For Each lineItem As XElement In postingHdr.Descendants(line)
                        For Each item In (From d In CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                     Where d.BACHNUMB = postingHdr.Attribute(batchNum).Value.Trim _
                                       And d.Transaction_Date = CType(postingHdr.Attribute(trxDate).Value, Date) _
                                       And d.LNITMSEQ = CType(lineItem.Attribute(lineSeq).Value, Double))

                            ' Each match is deleted and submitted right away, one database round
                            ' trip per work row.
                            CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs.DeleteOnSubmit(item)
                            CompanyDataContext.SubmitChanges()
                        Next
                    Next
                Next

            Finally
                ' The eConnect methods object is disposed whether posting succeeded or failed.
                If (myeConnClass IsNot Nothing) Then
                    CType(myeConnClass, IDisposable).Dispose()
                End If
            End Try

        Catch ex As Exception
            ' Every failure in the steps above reaches the caller as an exception; nothing is
            ' retried or swallowed here.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fills the eConnect header from nPostObj, then writes the reserved journal number, control
    ''' number and control type back onto nPostObj for the caller to read next. Any failure,
    ''' including Nothing in BatchNumber or Reference reaching Trim, is rethrown as dravonixErr.
    ''' </summary>
    Public Sub populateGLHeader(ByVal nPostObj As GLPostingObj, _
                                ByRef nJETrxHeader As Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionHeaderInsert, _
                                ByVal nConnectionString As String)
        Try
            ' Each header call asks eConnect for the next GL journal number with Increment, so
            ' every date group uses up a new number even if a later step fails.
            Dim nextDocNums As New Microsoft.Dynamics.GP.eConnect.GetNextDocNumbers
            With nJETrxHeader
                .BACHNUMB = nPostObj.BatchNumber.Trim
                .REFRENCE = nPostObj.Reference.Trim
                .SERIES = nPostObj.Series
                .TRXDATE = nPostObj.TrxDate
                .TRXTYPE = nPostObj.TrxType
                ' Every header is stamped with the fixed user ID "ADEW".
                .USERID = "ADEW"
                ' The reserved number comes back through eConnect and is converted with CInt; a
                ' connection built from nConnectionString is used for the request.
                .JRNENTRY = CInt(nextDocNums.GetNextGLJournalEntryNumber(Microsoft.Dynamics.GP.eConnect.IncrementDecrement.Increment, SharedCode.eConnCls.econnConnection(nConnectionString)))
            End With
            'Update to the post object.
            nPostObj.JournalEntry = nJETrxHeader.JRNENTRY
            ' The control number is the journal number as text, so journal 1234 gives "1234".
            nPostObj.ControlNumber = nJETrxHeader.JRNENTRY.ToString

            ' ControlType takes the header's transaction type, which came from nPostObj.TrxType
            ' just above.
            nPostObj.ControlType = nJETrxHeader.TRXTYPE
        Catch ex As Exception
            ' Wraps the original and inner messages into one dravonixErr, so the caller sees a
            ' single error category for header failures.
            Dim headerErr As New SharedCode.dravonixErr
            With headerErr
                .ErrMessage = ex.Message + " Inner Error:" + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, String.Empty)
                .ErrorCategory = "populateGLHeader"
                .ErrNumber = 1
            End With
            Throw headerErr
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current account, amounts, description and batch from nPostObj into nGLTrxLine,
    ''' changing it in place. Any failure is rethrown as dravonixErr.
    ''' </summary>
    Public Sub populateGLDetail(ByVal nPostObj As GLPostingObj, _
                                ByVal nGLTrxHdr As Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionHeaderInsert, _
                                ByVal nGLTrxLine As Microsoft.Dynamics.GP.eConnect.Serialization.taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert, _
                                ByVal nGPLineSequence As Integer)
        Try
            With nGLTrxLine
                .ACTNUMST = nPostObj.AccountNumber
                .BACHNUMB = nPostObj.BatchNumber
                .CRDTAMNT = nPostObj.CreditAmount
                .DEBITAMT = nPostObj.DebitAmount
                .DSCRIPTN = nPostObj.Desctription
                ' The line's journal number comes from the header rather than from nPostObj, which
                ' ties every line to its group's header.
                .JRNENTRY = nGLTrxHdr.JRNENTRY
                ' The caller passes its running lineSequence here, so SQNCLINE values are unique
                ' across the whole call.
                .SQNCLINE = nGPLineSequence
            End With
        Catch ex As Exception
            Dim detailErr As New SharedCode.dravonixErr
            With detailErr
                ' The same wrapping as the header step, under the category "populateGLDetail".
                .ErrMessage = ex.Message + " Inner Error:" + If(ex.InnerException IsNot Nothing, ex.InnerException.Message, String.Empty)
                .ErrorCategory = "populateGLDetail"
                .ErrNumber = 1
            End With
            Throw detailErr
        End Try
    End Sub

    ''' <summary>
    ''' Populates the object into the TALROTO transaction table
    ''' </summary>
    ''' <param name="nPMLAdewRecord">Adew Transaction Record</param>
    ''' <param name="nPostObj">GL Posting Object</param>
    ''' <param name="nGPLineSequence">GP Line Sequence</param>
    Friend Function CreateGLRLJCTransactions(ByVal nPMLAdewRecord As WELVOVEX_Adv_Data_IV_WORK, ByVal nPostObj As GLPostingObj, ByVal nGPLineSequence As Integer, ByRef nMyErrCls As TWO.ErrHandler.ErrHandler, ByVal nDestroyExisting As Boolean) As Integer
        Try
            With nPMLAdewRecord
                Try
                    With CompanyDataContext
                        ' The next voucher line number is fetched before any deletes or inserts,
                        ' and it is the value returned even when no detail is inserted.
                        Dim talrotoSeqNum As Integer = .getNextTALROTOVoucherDetailsLineSeqNumber(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType)

                        'Ensure Adew record exists
                        If .existsAdewIVTrxs(nPMLAdewRecord.BACHNUMB.Trim, nPMLAdewRecord.LNITMSEQ) Then

                            ' An existing header is kept. Only when there is no header are
                            ' leftover details for this voucher and type removed, so details
                            ' without a header never stay behind.
                            If .existsTALROTOHeader(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType) Then
                            Else
                                'Remove any existing records.
                                If .existsTALROTOVoucherDetails(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType) Then
                                    ' The orphaned details are deleted and submitted before the
                                    ' new header is inserted.
                                    .TALROTO_Voucher_DTLs.DeleteAllOnSubmit(.getTALROTOVoucherDetails(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType))
                                    .SubmitChanges()
                                End If

                                If .existsTALROTOHeader(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType) Then
                                    .TALROTO_Voucher_HDRs.DeleteAllOnSubmit(.getTALROTOHeader(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType))
                                    .SubmitChanges()
                                End If
                            End If

                            'Get or create voucher header
                            Dim talrotoHdr As New TALROTO_Voucher_HDR
                            ' Reuses the existing header if there is one; otherwise it builds a
                            ' new one from the posting object and the first work row of this
                            ' voucher.
                            If .existsTALROTOHeader(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType) Then
                                ' SingleOrDefault throws if more than one header matches the
                                ' voucher number and type.
                                talrotoHdr = .getTALROTOHeader(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType).SingleOrDefault
                            Else
                                With talrotoHdr
                                    .CALLEDBY = nPostObj.CalledBy
                                    .CNTRLTYP = nPostObj.TrxType
                                    .VCHRNMBR = nPostObj.JournalEntry.ToString.Trim
                                    .Billing_Code = nPMLAdewRecord.Billing_Code.Trim
                                    .DEPRTMNT = String.Empty
                                    .DOCNUMBR = nPostObj.JournalEntry.ToString.Trim
                                    .PCS_Code = String.Empty
                                    ' The posted and transmitted dates both take today's date from
                                    ' the clock, not the transaction date.
                                    .POSTEDDT = Now.Date
                                    .PSTGSTUS = 0
                                    .State_Confirm_Number = String.Empty
                                    .Transmitted_Date = Now.Date
                                    .Transmitted_Status = 0
                                    ' 1 Jan 1900 is stored as the void date while VOIDSTTS is 0.
                                    .VOIDDATE = New Date(1900, 1, 1)
                                    .VOIDSTTS = 0
                                End With
                                CompanyDataContext.TALROTO_Voucher_HDRs.InsertOnSubmit(talrotoHdr)
                                CompanyDataContext.SubmitChanges()
                            End If

                            ' The raw signed product is used here; the stored amount and quantity
                            ' below are made positive, so the sign survives only in the flags.
                            Dim amount As Decimal = (nPMLAdewRecord.UNITCOST * nPMLAdewRecord.QUANTITY)

                            Dim origSeq As Integer = Nothing
                            ' Builds Original_Line_Sequence as bit flags starting from 0. Bit 9 is
                            ' cleared, and bit 1 shows whether the amount is positive.
                            origSeq = TWO.[Shared].Common.BitClear(origSeq, 9)
                            ' Nothing is 0 here, so a product of exactly 0 counts as non-positive.
                            ' For example, cost 2.5 × quantity 4 = 10 sets bit 1, while −7.5 or 0
                            ' clears it.
                            If amount <= Nothing Then
                                origSeq = TWO.[Shared].Common.BitClear(origSeq, 1)
                            Else
                                origSeq = TWO.[Shared].Common.BitSet(origSeq, 1)
                            End If

                            ' A detail is inserted only if none exists at this voucher line
                            ' number, so a repeated call with the same number inserts nothing but
                            ' returns the same number.
                            If Not CompanyDataContext.existsTALROTOVoucherDetails(nPostObj.JournalEntry.ToString.Trim, nPostObj.TrxType, talrotoSeqNum) Then
                                Dim dtl As New TALROTO_Voucher_DTL
                                With dtl
                                    .ACTINDX = nPMLAdewRecord.Account_Index_Array_1
                                    ' The same rounding rule as the GL lines: DECPLCUR − 1 places,
                                    ' halves away from zero, absolute value. For example, 10.125
                                    ' with DECPLCUR 3 gives 10.13.
                                    .AMNTOPST = Math.Round(Math.Abs(amount), nPMLAdewRecord.DECPLCUR - 1, MidpointRounding.AwayFromZero)
                                    .Billing_Code = nPMLAdewRecord.Billing_Code.Trim
                                    .Billing_Type = nPMLAdewRecord.Billing_Type
                                    .CALLEDBY = nPostObj.CalledBy
                                    .Case_Number = nPMLAdewRecord.Case_Number
                                    .CB_ShowVendorToggle = Nothing
                                    .CNTRLTYP = nPostObj.TrxType
                                    .DECPLCUR = nPMLAdewRecord.DECPLCUR
                                    .DECPLQTY = nPMLAdewRecord.DECPLQTY
                                    .DEPRTMNT = String.Empty
                                    ' The description is the item master's description when the
                                    ' billing code matches an item, otherwise the trimmed billing
                                    ' code.
                                    .DSCRIPTN = getIVItemDescription(nPMLAdewRecord.Billing_Code.Trim)
                                    .DSTSQNUM = Nothing
                                    .GLPOSTDT = nPMLAdewRecord.Transaction_Date
                                    ' The voucher line number fetched at the start;
                                    ' createJournalEntry later finds it through the GP-sequence
                                    ' dictionary.
                                    .LNITMSEQ = talrotoSeqNum
                                    .NONINVEN = nPMLAdewRecord.NONINVEN
                                    ' -1 marks the detail as having no note yet; the note-index
                                    ' step in createJournalEntry runs on these details afterward.
                                    .NOTEINDX = -1
                                    .Original_Line_Sequence = origSeq
                                    ' The "N" format adds group separators and two decimals,
                                    ' depending on the current culture, so LNITMSEQ 16384 gives
                                    ' "AdewIV-16,384.00" under an English culture.
                                    .PONUMBER = "AdewIV-" + nPMLAdewRecord.LNITMSEQ.ToString("N")
                                    .Project_Component = nPMLAdewRecord.Project_Component.Trim
                                    .QUANTITY = Math.Abs(nPMLAdewRecord.QUANTITY)
                                    ' SEQNUMBR holds the GP debit line's sequence, which links the
                                    ' voucher detail to its GL line.
                                    .SEQNUMBR = nGPLineSequence
                                    .Task_Code = nPMLAdewRecord.Task_Code.Trim
                                    .VCHRNMBR = nPostObj.JournalEntry.ToString
                                    .VNDDOCNM = String.Empty
                                End With
                                CompanyDataContext.TALROTO_Voucher_DTLs.InsertOnSubmit(dtl)
                                CompanyDataContext.SubmitChanges()
                            End If
                        Else
                            ' A work row that cannot be found stops the mirroring; inside the
                            ' caller's transaction scope this rolls back the voucher writes.
                            Throw New ApplicationException(nPMLAdewRecord.LNITMSEQ.ToString + " record was not found in the ADEW work table.")
                        End If

                        ' The returned number becomes the dictionary value the note-index step
                        ' looks up.
                        Return talrotoSeqNum
                    End With
                Catch ex As Exception
                    ' This inner handler sets error 1, but the rethrown exception is caught by the
                    ' outer handler, which overwrites it with 99. Callers therefore see 99 for any
                    ' failure from this block.
                    nMyErrCls.ErrNumber = 1
                    nMyErrCls.ErrMsg = ex.Message
                    Throw ex
                End Try
            End With

        Catch ex As Exception
            ' The last error code set before the exception leaves the function, along with the
            ' original message.
            nMyErrCls.ErrNumber = 99
            nMyErrCls.ErrMsg = ex.Message
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Looks up an item's description by trimmed item number and falls back to the trimmed item
    ''' number when no item matches.
    ''' </summary>
    Private Function getIVItemDescription(ByVal nItemNumber As String) As String
        Try
            With CompanyDataContext
                Dim itemDesc As String = Nothing
                ' Count greater than Nothing means at least one match. SingleOrDefault below still
                ' throws if more than one item has this number.
                If (From i In .ItemMstrs Where i.ITEMNMBR = nItemNumber.Trim Select i.ITEMNMBR).Count > Nothing Then
                    itemDesc = (From i In .ItemMstrs Where i.ITEMNMBR = nItemNumber.Trim Select d = i.ITEMDESC).SingleOrDefault.Trim
                Else
                    ' Without a matching item, the billing code itself serves as the description.
                    itemDesc = nItemNumber.Trim
                End If

                Return itemDesc
            End With
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' The mutable carrier that moves values between the posting steps. createJournalEntry writes
    ''' the batch, date and line amounts; populateGLHeader writes the journal, control number and
    ''' control type; the voucher step reads all of these.
    ''' </summary>
    Public Class GLPostingObj
        Private _controlnumber As String
        Private _contoltype As Short
        Private _calledby As PMLite.myTypes.CalledByTypes
        Private _trxsource As String
        Private _batchnumber As String
        Private _reference As String
        Private _trxdate As Date
        Private _series As Short
        Private _accuntnumber As String
        Private _creditamount As Decimal
        Private _debitamount As Decimal
        Private _description As String
        Private _trxtype As PMLite.myTypes.GPGLTrxType
        Private _journalentry As Integer

        ''' <summary>
        ''' Set by populateGLHeader from the reserved GL number, then reassigned from the XML
        ''' DocNumber while mirroring; used as the voucher number.
        ''' </summary>
        Public Property JournalEntry() As Integer
            Get
                Return _journalentry
            End Get
            Set(ByVal value As Integer)
                _journalentry = value
            End Set
        End Property

        ''' <summary>
        ''' Read as the header transaction type and as the voucher control type; also copied into
        ''' ControlType.
        ''' </summary>
        Public Property TrxType() As PMLite.myTypes.GPGLTrxType
            Get
                Return _trxtype
            End Get
            Set(ByVal value As PMLite.myTypes.GPGLTrxType)
                _trxtype = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the billing code of the current work row when the GL line is filled.
        ''' </summary>
        Public Property Desctription() As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property

        ''' <summary>
        ''' Holds only the current line's value. The debit step sets CreditAmount to 0 and the
        ''' credit step sets DebitAmount to 0, so one of the two is always 0 between lines.
        ''' </summary>
        Public Property DebitAmount() As Decimal
            Get
                Return _debitamount
            End Get
            Set(ByVal value As Decimal)
                _debitamount = value
            End Set
        End Property

        Public Property CreditAmount() As Decimal
            Get
                Return _creditamount
            End Get
            Set(ByVal value As Decimal)
                _creditamount = value
            End Set
        End Property

        ''' <summary>
        ''' The account string from getAccountNumber for the current line: the first account index
        ''' for the debit, the second for the credit.
        ''' </summary>
        Public Property AccountNumber() As String
            Get
                Return _accuntnumber
            End Get
            Set(ByVal value As String)
                _accuntnumber = value
            End Set
        End Property

        Public Property Series() As Short
            Get
                Return _series
            End Get
            Set(ByVal value As Short)
                _series = value
            End Set
        End Property

        ''' <summary>
        ''' Overwritten with each date group's key before the header is built; also the filter for
        ''' that group's rows.
        ''' </summary>
        Public Property TrxDate() As Date
            Get
                Return _trxdate
            End Get
            Set(ByVal value As Date)
                _trxdate = value
            End Set
        End Property

        ''' <summary>
        ''' Must not be Nothing when populateGLHeader runs, because it is trimmed there.
        ''' </summary>
        Public Property Reference() As String
            Get
                Return _reference
            End Get
            Set(ByVal value As String)
                _reference = value
            End Set
        End Property

        ''' <summary>
        ''' Set first by the caller for the group lookup, then replaced by each group's batch
        ''' number.
        ''' </summary>
        Public Property BatchNumber() As String
            Get
                Return _batchnumber
            End Get
            Set(ByVal value As String)
                _batchnumber = value
            End Set
        End Property

        Public Property TrxSource() As String
            Get
                Return _trxsource
            End Get
            Set(ByVal value As String)
                _trxsource = value
            End Set
        End Property

        Public Property ControlType() As Short
            Get
                Return _contoltype
            End Get
            Set(ByVal value As Short)
                _contoltype = value
            End Set
        End Property

        ''' <summary>
        ''' The journal entry number as a string, kept in step with JournalEntry by populateGLHeader
        ''' and during mirroring.
        ''' </summary>
        Public Property ControlNumber() As String
            Get
                Return _controlnumber
            End Get
            Set(ByVal value As String)
                _controlnumber = value
            End Set
        End Property

        ''' <summary>
        ''' Copied into both the voucher header and detail CALLEDBY fields.
        ''' </summary>
        Public Property CalledBy() As PMLite.myTypes.CalledByTypes
            Get
                Return _calledby
            End Get
            Set(ByVal value As PMLite.myTypes.CalledByTypes)
                _calledby = value
            End Set
        End Property

    End Class

End Class
End Namespace
