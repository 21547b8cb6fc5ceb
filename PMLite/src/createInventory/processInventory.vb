Imports Microsoft.Dynamics.GP.eConnect
Imports PMLite.SharedCode
Imports PMLite.Common
Imports PMLite.myTypes
Imports TWO.ErrHandler
Imports TWO.Shared.Common

Namespace createInventory

Class processInventory
    Private Const SEQUENCE_NUMBER As Integer = 16384

    Private _db As CompanyDataDataContext
    'Creates a company database context so that it can be shared across classes.
    Public Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(value As CompanyDataDataContext)
            ' Every query and SubmitChanges in this class goes through this context, so it must be
            ' set before any method is called.
            _db = value
        End Set
    End Property


    'This method is called to transfer ADEW documents into Great Plains Inventory and then billing transactions
    Public Sub processAdewBatch(nBatchNumber As String, nSchemaDir As String, nMyErrCls As ErrHandler)

        Dim xmlDoc As XDocument

        Dim rootxName As XName

        rootxName = XNamespace.Get("").GetName("root")
        Dim Error_xName As XName = XNamespace.Get("").GetName("Error")
        Dim ErrorMessage_xName As XName = XNamespace.Get("").GetName("ErrorMessage")
        Dim InternalError_xName As XName = XNamespace.Get("").GetName("InternalError")
        Dim StackTrace_xName As XName = XNamespace.Get("").GetName("StackTrace")

        'Initialize the error handling class
        With nMyErrCls
            .GPInit()
        End With

        xmlDoc = New XDocument(New XDeclaration("1.0", Nothing, Nothing))
        With xmlDoc
            .Add(New XElement(rootxName, ""))
        End With


        ' Order matters: billable items are read from the work table before step 3 of
        ' processInventoryTransactions deletes the matching rows. Neither catch below rethrows, so
        ' callers see a failure only through nMyErrCls and ErrorLog.xml.
        Try
            If String.IsNullOrEmpty(nBatchNumber) Then
                Throw New ArgumentException("Batch number for ADEW was missing.")
            End If

            'Next Transfer Billable Items
            Me.processBillableItems(nBatchNumber, nMyErrCls)

            'Process the ADEW data into GP transactions
            Me.processInventoryTransactions(nBatchNumber, nSchemaDir, nMyErrCls)

            'Process the ADEW Non inventory portions into the General Ledger
            Me.processNonInventoryTransactions(nBatchNumber, nSchemaDir, nMyErrCls)
        Catch gpmlErr As dravonixErr
            'Handle a twolerr that had been programmatically generated
            Dim gpmlError As dravonixErr = gpmlErr
            With nMyErrCls
                .ErrMsg = gpmlError.ErrMessage
                .ErrorCategory = gpmlError.ErrorCategory
                .ErrNumber = gpmlError.ErrNumber
            End With
            Dim errXElement As XElement
            With xmlDoc
                errXElement = New XElement(Error_xName)
                With errXElement
                    .Add(New XElement(ErrorMessage_xName, nMyErrCls.ErrMsg))
                    .Add(New XElement(InternalError_xName, gpmlError.Message))
                    .Add(New XElement(StackTrace_xName, gpmlError.StackTrace.ToString))
                End With
                .Root.Add(errXElement)
                ' xmlDoc is built fresh on each call, so the saved file holds only this run's
                ' single error and replaces any earlier log.
                .Save(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "ErrorLog.xml"))
            End With
        Catch ex As Exception
            'Handle the generic catches.
            With nMyErrCls
                ' processInventoryTransactions rethrows a dravonixErr as a plain Exception, so its
                ' errors land here with number 90 rather than in the dravonixErr branch. Errors from
                ' processNonInventoryTransactions keep their dravonixErr type.
                .ErrMsg = ex.Message
                .ErrorCategory = "ProcessingAdewTransactions"
                .ErrNumber = 90
            End With
            Dim errXElement As XElement
            With xmlDoc
                errXElement = New XElement(Error_xName)
                With errXElement
                    .Add(New XElement(ErrorMessage_xName, nMyErrCls.ErrMsg))
                    .Add(New XElement(InternalError_xName, ex.Message))
                    .Add(New XElement(StackTrace_xName, ex.StackTrace.ToString))
                End With
                .Root.Add(errXElement)
                .Save(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "ErrorLog.xml"))
            End With
        End Try


    End Sub

    'Transfer the billable ADEW items into the work in process table.
    Public Sub processBillableItems(nBatchNumber As String, nMyErrCls As ErrHandler)

        Dim auditControlCode As String
        Dim wipRecord As SOLRONOR_WorkInProcess_OPEN

        Try
            ' All inserts for the batch share this scope. Each SubmitChanges writes within it, and
            ' anything thrown before Complete rolls them all back.
            Using trxscope As New Transactions.TransactionScope()

                ' Only records flagged Send_to_Receivables become work-in-process rows.
                For Each adewRecord As WELVOVEX_Adv_Data_IV_WORK In (From x As WELVOVEX_Adv_Data_IV_WORK In Me.CompanyDataContext.getAdewIVTrxs(nBatchNumber)
                                                                 Where x.Send_to_Receivables = System.Convert.ToByte(True)
                                                                 Select x)

                    wipRecord = New SOLRONOR_WorkInProcess_OPEN
                    ' Runs before the assignments below, so any default it sets for these fields
                    ' is overwritten.
                    SharedObjects.loadLinqTblDefaults(wipRecord)
                    auditControlCode = "ADEW-" & CStr(adewRecord.LNITMSEQ)

                    With wipRecord
                        .Account_Index_Array_1 = adewRecord.Account_Index_Array_1
                        .Account_Index_Array_2 = adewRecord.Account_Index_Array_2
                        .Account_Index_Array_3 = adewRecord.Account_Index_Array_3
                        .Account_Index_Array_4 = adewRecord.Account_Index_Array_4
                        .Account_Index_Array_5 = adewRecord.Account_Index_Array_5
                        .Account_Index_Array_6 = adewRecord.Account_Index_Array_6
                        .Account_Index_Array_7 = adewRecord.Account_Index_Array_7
                        .Account_Index_Array_8 = adewRecord.Account_Index_Array_8
                        .Account_Index_Array_9 = adewRecord.Account_Index_Array_9
                        .Account_Index_Array_10 = adewRecord.Account_Index_Array_10
                        .Account_Index_Array_11 = adewRecord.Account_Index_Array_11
                        .Account_Index_Array_12 = adewRecord.Account_Index_Array_12
                        .Account_Index_Array_13 = adewRecord.Account_Index_Array_13
                        .Account_Index_Array_14 = adewRecord.Account_Index_Array_14
                        .BACHNUMB = nBatchNumber.Trim
                        .BCHSOURC = CStr(11)
                        .Billing_Code = CStr(adewRecord.Billing_Rate)
                        .Billing_Type = adewRecord.Billing_Type
                        .Case_Number = adewRecord.Case_Number
                        .CUSTNMBR = adewRecord.CUSTNMBR
                        .Change_Order_Flag = System.Convert.ToByte(False)
                        .CHANGEDATE_I = #1/1/1900#
                        .DECPLCUR = adewRecord.DECPLCUR
                        .DECPLQTY = adewRecord.DECPLQTY
                        .NOTEINDX = adewRecord.NOTEINDX
                        .NONINVEN = adewRecord.NONINVEN
                        .Project_Component = adewRecord.Project_Component
                        .Task_Code = adewRecord.Task_Code
                        .WIP_Status = 1
                        .LNITMSEQ = Me.CompanyDataContext.getNextKeyLineSequenceNumber()
                        .AUCTRLCD = auditControlCode
                        .HOURSWKD = 0
                        .UNTSTOPY = adewRecord.QUANTITY
                        .Actual_Hours = adewRecord.QUANTITY
                        .Actual_Billing_Rate = adewRecord.Billing_Rate
                        ' Rounded half away from zero to DECPLCUR places. For example, rate 2.5 ×
                        ' quantity 3 = 7.5, and with DECPLCUR 0 this gives 8.
                        .Actual_Total = Math.Round(adewRecord.Billing_Rate * adewRecord.QUANTITY, adewRecord.DECPLCUR, MidpointRounding.AwayFromZero)
                        .Send_to_Receivables = System.Convert.ToByte(True)
                        .Print_on_Invoice = System.Convert.ToByte(True)
                    End With

                    Me.CompanyDataContext.SOLRONOR_WorkInProcess_OPENs.InsertOnSubmit(wipRecord)
                    Me.CompanyDataContext.SubmitChanges()
                Next

                trxscope.Complete()
            End Using
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    'Process the Inventory transactions into three steps.
    '1. Populate IV transaction Lines, main productive data.
    '2. Populate the TALROTO transactions, work records for displaying.
    '3. Update the note index and delete the workfile records.
    Public Sub processInventoryTransactions(nBatchNumber As String, nSchemaDir As String, nMyErrCls As ErrHandler)

        Dim nADEWRecords As IEnumerable(Of WELVOVEX_Adv_Data_IV_WORK)
        Dim schemaDirectory As String
        Dim destinationConnectionString As String
        Dim xProcessingDoc As XDocument

        Dim Root_xName As XName
        Dim Batch_xName As XName
        Dim BatchNumber_xName As XName
        Dim TrxDate_xName As XName

        Dim Line_xName As XName
        Dim Sequence_xName As XName

        Dim DocNumber_xName As XName
        Dim DocType_xName As XName
        Dim DocDate_xName As XName
        Dim GPLineSeq_xName As XName
        Dim LineLoc_xName As XName
        Dim LinePrjnmbr_xName As XName
        Dim LinePrjTask_xName As XName
        Dim LinePrjComp_xName As XName
        Dim LinePrjCust_xName As XName
        Dim LinePrjItmnmbr_xName As XName
        Dim LinePrjUnits_xName As XName
        Dim LinePrjCost_xName As XName
        Dim LinePrjSendAr_xName As XName
        Dim LinePrjBillRate_xName As XName
        Dim LinePrjBillType_xName As XName
        Dim LinePrjAcctIdx1_xName As XName
        Dim LinePrjAcctIdx2_xName As XName


        Root_xName = XNamespace.Get("").GetName("root")
        Batch_xName = XNamespace.Get("").GetName("Batch")
        BatchNumber_xName = XNamespace.Get("").GetName("BatchNumber")
        TrxDate_xName = XNamespace.Get("").GetName("TrxDate")
        Line_xName = XNamespace.Get("").GetName("Line")
        Sequence_xName = XNamespace.Get("").GetName("Sequence")

        DocNumber_xName = XNamespace.Get("").GetName("DocNumber")
        DocType_xName = XNamespace.Get("").GetName("DocType")
        DocDate_xName = XNamespace.Get("").GetName("DocDate")
        GPLineSeq_xName = XNamespace.Get("").GetName("GPLineSeq")
        LineLoc_xName = XNamespace.Get("").GetName("LineLoc")
        LinePrjnmbr_xName = XNamespace.Get("").GetName("LineProject")
        LinePrjTask_xName = XNamespace.Get("").GetName("LinePrjTask")
        LinePrjComp_xName = XNamespace.Get("").GetName("LinePrjComp")
        LinePrjCust_xName = XNamespace.Get("").GetName("LinePrjCust")
        LinePrjItmnmbr_xName = XNamespace.Get("").GetName("LinePrjItemnmbr")
        LinePrjUnits_xName = XNamespace.Get("").GetName("LinePrjUnits")
        LinePrjCost_xName = XNamespace.Get("").GetName("LinePrjCost")
        LinePrjSendAr_xName = XNamespace.Get("").GetName("LinePrjSendAr")
        LinePrjBillRate_xName = XNamespace.Get("").GetName("LinePrjBillRate")
        LinePrjBillType_xName = XNamespace.Get("").GetName("LinePrjBillType")
        LinePrjAcctIdx1_xName = XNamespace.Get("").GetName("LinePrjAcctIdx1")
        LinePrjAcctIdx2_xName = XNamespace.Get("").GetName("LinePrjAcctIdx2")

        'process the inventory only OR transactions.
        Try

            If String.IsNullOrEmpty(nBatchNumber) Then
                Throw New ArgumentException("Batch number for ADEW was missing.")
            End If

            Using eConn As New eConnectMethods

                'Generates a separate batch for each batch date
                Dim qBatchDateBillType As Dictionary(Of Date, String) = Me.CompanyDataContext.getAdewIVTrxsBatchHdr(nBatchNumber, False)

                nADEWRecords = Me.CompanyDataContext.getAdewIVTrxs(nBatchNumber, False)
                'determine the number of lines in this document.
                Dim documentDetailCount As Integer = IsNull(nADEWRecords.Count, 0)
                'start the sequence number for the detail lines.
                Dim lineItemSequenceNumber As Integer = SEQUENCE_NUMBER

                'setup the xml file and serialization
                schemaDirectory = nSchemaDir
                Dim xmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType))
                Dim eConnectxSd As New Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType
                Dim eConnObj As New eConnCls
                Dim eConnectFileName As String = Nothing
                Dim xsdDocument As New System.Xml.XmlDocument()
                Dim xmlOuter As String = Nothing
                Dim xmlFile As String = String.Concat(My.Computer.FileSystem.SpecialDirectories.Temp, "\AdewXmlProcessingFile.xml")
                Dim IV_Inventory_x_Sd As New Microsoft.Dynamics.GP.eConnect.Serialization.IVInventoryTransactionType

                'step 1 -------------------------------------
                'We populate the IV eConnect records into GP
                '-------------------------------------------
                destinationConnectionString = Me.CompanyDataContext.Connection.ConnectionString
                ' Plain concatenation, so nSchemaDir must end with a path separator.
                xsdDocument.Load(String.Concat(schemaDirectory, "IVInventoryTransaction.xsd"))
                xmlOuter = xsdDocument.OuterXml
                'configure the transaction batch header and details
                Dim iBatchx As Integer = 0

                'the processing log
                xProcessingDoc = New XDocument(New XDeclaration("1.0", Nothing, Nothing))
                xProcessingDoc.Add(New XElement(Root_xName, ""))

                'Retrieve the batch IDs and process each into a separate GP batch.
                If qBatchDateBillType.Count <> 0 Then

                    ' One IV document per distinct batch date, the dictionary key. When there are
                    ' none, nothing is sent to eConnect, the log has no Batch elements, and steps
                    ' 2 and 3 do nothing.
                    ReDim eConnectxSd.IVInventoryTransactionType(qBatchDateBillType.Count - 1)

                    For Each dateTp As KeyValuePair(Of Date, String) In qBatchDateBillType

                        'Serialize all the IV items into the file
                        Dim headerGPObjx As New Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionHeaderInsert
                        IV_Inventory_x_Sd.taIVTransactionHeaderInsert = New Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionHeaderInsert
                        'populate the Document Header
                        'In the document number, increment the document number.
                        populateIVHeader(dateTp.Value, dateTp.Key, headerGPObjx, destinationConnectionString)
                        'the batch element for the log
                        Dim xBatchx As XElement = <Batch <%= BatchNumber_xName %>=<%= nBatchNumber %>
                                                      <%= DocNumber_xName %>=<%= headerGPObjx.IVDOCNBR %>
                                                      <%= TrxDate_xName %>=<%= dateTp.Key %>><%= "" %></Batch>

                        'Assign the document header to the batch source document
                        SharedObjects.cloneGPObj(nMyErrCls, headerGPObjx, IV_Inventory_x_Sd.taIVTransactionHeaderInsert)
                        ' Failure of the clone is read from nMyErrCls.ErrNumber. Any nonzero value
                        ' left there aborts the run with a dravonixErr.
                        If nMyErrCls.ErrNumber <> 0 Then
                            Dim nxError As New dravonixErr
                            nxError.ErrorCategory = "ProcessSingleOrder"
                            nxError.ErrNumber = 2
                            nxError.ErrMessage = "Could not clone source into destination object."
                            Throw nxError
                        End If



                        'Assign and create the target document object.
                        eConnectxSd.IVInventoryTransactionType(iBatchx) = New Microsoft.Dynamics.GP.eConnect.Serialization.IVInventoryTransactionType
                        eConnectxSd.IVInventoryTransactionType(iBatchx).taIVTransactionHeaderInsert = IV_Inventory_x_Sd.taIVTransactionHeaderInsert

                        ' One line object is reused for every row, and populateIVDetail overwrites
                        ' it each time.
                        Dim IV_EC_Line As New Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert

                        ' Sized to the record count of the whole batch, not just this date, so xDX
                        ' cannot run past the end. Slots beyond this date's lines stay Nothing.
                        ReDim Preserve eConnectxSd.IVInventoryTransactionType(iBatchx).taIVTransactionLineInsert_Items(documentDetailCount - 1)
                        Dim xDX As Integer = 0

                        'gather all the details for this batch, use for loop and add items to document. 
                        'Retrieve the IV receipt lines for this date batch
                        For Each iv_tRxRow As WELVOVEX_Adv_Data_IV_WORK In nADEWRecords.Where(Function(x) x.BACHNUMB = dateTp.Value And x.Transaction_Date = dateTp.Key)

                            'populate the line item records
                            '------------------------------
                            populateIVDetail(iv_tRxRow,
                                                   headerGPObjx,
                                                   IV_EC_Line,
                                                   lineItemSequenceNumber)
                            lineItemSequenceNumber += 1

                            ' Each slot gets its own new object, filled by cloneGPObj from
                            ' IV_EC_Line, rather than IV_EC_Line itself, which the next row
                            ' overwrites.
                            eConnectxSd.IVInventoryTransactionType(iBatchx).taIVTransactionLineInsert_Items(xDX) =
                                New Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert
                            SharedObjects.cloneGPObj(nMyErrCls, IV_EC_Line, eConnectxSd.IVInventoryTransactionType(iBatchx).taIVTransactionLineInsert_Items(xDX))

                            xDX += 1

                            'update the batch element (For Logging)
                            xBatchx.Add(<Line <%= Sequence_xName %>=<%= iv_tRxRow.LNITMSEQ %>>
                                            <<%= DocNumber_xName %>><%= headerGPObjx.IVDOCNBR.Trim %></>
                                            <<%= DocType_xName %>><%= headerGPObjx.IVDOCTYP %></>
                                            <<%= DocDate_xName %>><%= headerGPObjx.DOCDATE %></>
                                            <<%= GPLineSeq_xName %>><%= IV_EC_Line.LNSEQNBR.ToString %></>
                                            <<%= LineLoc_xName %>><%= IV_EC_Line.TRXLOCTN %></>
                                            <<%= LinePrjnmbr_xName %>><%= iv_tRxRow.Case_Number %></>
                                            <<%= LinePrjTask_xName %>><%= iv_tRxRow.Task_Code %></>
                                            <<%= LinePrjComp_xName %>><%= iv_tRxRow.Project_Component %></>
                                            <<%= LinePrjCust_xName %>><%= iv_tRxRow.CUSTNMBR %></>
                                            <<%= LinePrjItmnmbr_xName %>><%= iv_tRxRow.Billing_Code %></>
                                            <<%= LinePrjUnits_xName %>><%= iv_tRxRow.QUANTITY %></>
                                            <<%= LinePrjCost_xName %>><%= iv_tRxRow.UNITCOST %></>
                                            <<%= LinePrjSendAr_xName %>><%= iv_tRxRow.Send_to_Receivables %></>
                                            <<%= LinePrjBillRate_xName %>><%= iv_tRxRow.Billing_Rate %></>
                                            <<%= LinePrjBillType_xName %>><%= iv_tRxRow.Billing_Type %></>
                                            <<%= LinePrjAcctIdx1_xName %>><%= iv_tRxRow.Account_Index_Array_1 %></>
                                            <<%= LinePrjAcctIdx2_xName %>><%= iv_tRxRow.Account_Index_Array_2 %></>
                                        </Line>)

                        Next

                        'the batch root in the xml
                        xProcessingDoc.Root.Add(xBatchx)
                        'Next Date Batch
                        iBatchx += 1
                    Next

                    'Save records to disk.
                    xProcessingDoc.Save(IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "ProcessingLog.xml"))

                    'send the inventory transactions to GP using eConnect
                    With eConnObj
                        .ConnectionString = Me.CompanyDataContext.Connection.ConnectionString
                        .eConn = eConn
                        .Econnect = eConnectxSd
                        .myErrCls = nMyErrCls
                        .Serializer = xmlSerializer
                        .XmlTempFile = xmlFile
                        .XsdSchema = xmlOuter
                    End With
                    ' All dates go to eConnect in a single call, made after the processing log has
                    ' been saved, so the log exists even if the submission fails.
                    SharedObjects.eConnectProcess(eConnObj, SharedObjects.eConnTrxType.TrxRecordCreate)
                    ' The eConnect call is judged the same way. A nonzero ErrNumber stops the
                    ' method before steps 2 and 3, so no TALROTO rows are written and no work
                    ' rows are deleted.
                    If nMyErrCls.ErrNumber <> 0 Then
                        Dim gpmlError As New dravonixErr
                        gpmlError.ErrMessage = nMyErrCls.ErrMsg
                        gpmlError.ErrorCategory = "Exit From Econnect"
                        gpmlError.ErrNumber = 1
                        Throw gpmlError
                    End If
                End If

                'step: 2 -------------------------------------
                'Create the TALROTO records for the transferred lines
                'and map the GP line sequence to the TALROTO line sequence.
                Dim dictGPLineSeqToWelvovexLineSeq As New Dictionary(Of Integer, Integer)
                Dim retInt As Integer = 0


                Using trxscope As New Transactions.TransactionScope()

                    Try
                        dictGPLineSeqToWelvovexLineSeq.Clear()

                        If qBatchDateBillType.Count <> 0 Then


                            For Each xLineElementX As XElement In xProcessingDoc.Descendants(Batch_xName)
                                For Each xLineElementL As XElement In xLineElementX.Descendants(Line_xName)
                                    'Map the WELVOVEX-Displayed sequence. The GP ledger uses a sequence number divisible by 0x4000 == 16384
                                    'however when printing the entries it prints the sequence divisible by 1000 == 1. Note this is because
                                    'the ledger is stored as a string and wants to pad the number with zeros. thus it prints 0x4000 as 0*1000 + 100
                                    'and it prints 0x8000==32768 as 0*1000+200
                                    For Each newLedgerItem As WELVOVEX_Adv_Data_IV_WORK In (From d As WELVOVEX_Adv_Data_IV_WORK In Me.CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                                                                        Where d.BACHNUMB = xLineElementX.Attribute(BatchNumber_xName).Value.Trim _
                                                                                        And d.Transaction_Date = CDate(xLineElementX.Attribute(TrxDate_xName).Value) _
                                                                                        And d.LNITMSEQ = xLineElementL.Attribute(Sequence_xName).Value
                                                                                        Select d)


                                        ' Document type 1 matches the IVDOCTYP set in
                                        ' populateIVHeader.
                                        retInt = CreateIVRLJCTransactions(newLedgerItem,
                                                                          xLineElementX.Attribute(DocNumber_xName).Value.Trim, 1,
                                                                          CInt(xLineElementL.Descendants(GPLineSeq_xName).Value),
                                                                          nMyErrCls,
                                                                          PMLite.myTypes.CalledByTypes.InventoryTransactions)

                                        dictGPLineSeqToWelvovexLineSeq.Add(CInt(xLineElementL.Descendants(GPLineSeq_xName).Value), retInt)
                                    Next

                                Next
                            Next

                        End If
                    Catch ex As Exception
                        Throw ex
                    End Try
                    trxscope.Complete()
                End Using

                'Update the note index of the TALROTO records from the GP sequence values

                Try
                    ' The list is cleared for every row, so each call to
                    ' assignNoteIndexToUnPostedTALROTORecords receives only that row's voucher.
                    Dim talrotoVouchersMaintained As New List(Of TALROTO_Voucher_DTL)

                    If qBatchDateBillType.Count <> 0 Then


                        For Each xLineElementX As XElement In xProcessingDoc.Descendants(Batch_xName)
                            For Each xLineElementL As XElement In xLineElementX.Descendants(Line_xName)
                                For Each lineItem As WELVOVEX_Adv_Data_IV_WORK In (From d As WELVOVEX_Adv_Data_IV_WORK In Me.CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                                                              Where d.BACHNUMB = xLineElementX.Attribute(BatchNumber_xName).Value.Trim _
                                                                              And d.Transaction_Date = CDate(xLineElementX.Attribute(TrxDate_xName).Value) _
                                                                              And d.LNITMSEQ = xLineElementL.Attribute(Sequence_xName).Value
                                                                              Select d)

                                    'Clear the items from any other previous iteration of vouchers
                                    talrotoVouchersMaintained.Clear()
                                    'matchup the TALROTO to the GP document
                                    Dim detX As New TALROTO_Voucher_DTL
                                    With detX
                                        .VCHRNMBR = xLineElementX.Attribute(DocNumber_xName).Value.Trim
                                        .CNTRLTYP = 1
                                        ' SEQNUMBR holds the GP line sequence, while LNITMSEQ
                                        ' holds the TALROTO sequence returned in step 2.
                                        .SEQNUMBR = CInt(xLineElementL.Descendants(GPLineSeq_xName).Value)
                                        ' Item throws KeyNotFoundException if step 2 did not
                                        ' record this GP sequence, so this loop and step 2 must
                                        ' walk the same Batch and Line elements.
                                        .LNITMSEQ = dictGPLineSeqToWelvovexLineSeq.Item(CInt(xLineElementL.Descendants(GPLineSeq_xName).Value))
                                    End With
                                    talrotoVouchersMaintained.Add(detX)

                                    'update the work table and populate the note index.
                                    SharedObj.assignNoteIndexToUnPostedTALROTORecords(talrotoVouchersMaintained, CompanyDataContext)

                                Next
                            Next
                        Next
                    End If
                Catch ex As Exception
                    Throw ex
                End Try

                'Step: 3. remove the WORK records. We save them in the ADEW table in GP. No need for duplication
                For Each xLineElementX As XElement In xProcessingDoc.Descendants(Batch_xName)
                    For Each xLineElementL As XElement In xLineElementX.Descendants(Line_xName)
                        For Each delNADEWRecords As WELVOVEX_Adv_Data_IV_WORK In (From d As WELVOVEX_Adv_Data_IV_WORK In Me.CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs
                                                                             Where d.BACHNUMB = xLineElementX.Attribute(BatchNumber_xName).Value.Trim _
                                                                             And d.Transaction_Date = CDate(xLineElementX.Attribute(TrxDate_xName).Value) _
                                                                             And d.LNITMSEQ = xLineElementL.Attribute(Sequence_xName).Value
                                                                             Select d)

                            'trim out the table.
                            Me.CompanyDataContext.WELVOVEX_Adv_Data_IV_WORKs.DeleteOnSubmit(delNADEWRecords)
                            Me.CompanyDataContext.SubmitChanges()

                        Next

                    Next
                Next

            End Using

        Catch gpmlErr As dravonixErr
            'Handle a PMLite twolerr that had been programmatically generated
            Throw New Exception(gpmlErr.ErrMessage)
        Catch ex As Exception
            'Handle the generic catches.
            Throw ex
        End Try

    End Sub

    'Process the NonInventory transactions into GP GL.
    Public Sub processNonInventoryTransactions(nBatchNumber As String, nSchemaDir As String, nMyErrCls As ErrHandler)

        'now the non inventory transactions are entered directly via G/L method posting.
        Try

            'Transfer the ADEW non inventory transactions to the GL posting table.
            Dim jeh As New GL.JournalEntries.GLPostingObj

            With jeh
                .BatchNumber = nBatchNumber
                .Reference = "Xferd ADEW-NonIV"
                .Series = 5
                .TrxType = GPGLTrxType.Regular
                .CalledBy = CalledByTypes.GeneralLedger
            End With

            Dim obj As New GL.JournalEntries With _
                              {.CompanyDataContext = Me.CompanyDataContext}
            obj.createJournalEntry(jeh, nSchemaDir)

        Catch errGP As dravonixErr
            Throw errGP
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    'Populate the document header and put in the bare minimum required
    Public Sub populateIVHeader(nBatchNumber As String, nBatchDate As Date,
                                 nIVTrxHeader As Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionHeaderInsert,
                                 nConnectionString As String
                              )

        Try
            'Provide a method of retrieving the next control numbers serially.
            Dim ECNumbers As New GetNextDocNumbers

            With nIVTrxHeader
                .BACHNUMB = nBatchNumber

                'Get the next IV document
                .IVDOCNBR = ECNumbers.GetNextIVNumber(IncrementDecrement.Increment, CType(1, IVDocType), eConnCls.econnConnection(nConnectionString))
                ' The eConnect header field is a string, and CStr formats the date with the
                ' current culture.
                .DOCDATE = CStr(nBatchDate)
                .IVDOCTYP = 1
            End With
        Catch ex As Exception
            'Return the error message upstream
            Dim nxError As New dravonixErr
            ' Keeps the inner exception's text, so "A" with an inner "B" becomes "A Inner
            ' Error:B".
            nxError.ErrMessage = ex.Message & If(ex.InnerException IsNot Nothing, " Inner Error:" & ex.InnerException.Message, "")
            nxError.ErrorCategory = "populateIVHeader"
            nxError.ErrNumber = 1
            Throw nxError
        End Try


    End Sub

    'Assigns the IV transaction line information
    Public Sub populateIVDetail(nWelvovexAdewLine As WELVOVEX_Adv_Data_IV_WORK,
                                 nIVTrxHdr As Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionHeaderInsert,
                                 nIVTrxLine As Microsoft.Dynamics.GP.eConnect.Serialization.taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert,
                                 ByVal nSeqLineNumber As Integer
                                 )
        Try
            With nIVTrxLine
                .IVDOCNBR = nIVTrxHdr.IVDOCNBR
                .IVDOCTYP = nIVTrxHdr.IVDOCTYP
                .ITEMNMBR = nWelvovexAdewLine.Billing_Code   'The billing code is the item number
                .LNSEQNBR = nSeqLineNumber
                'flip the quantity to negative. We need to take them out of inventory quantity
                .TRXQTY = nWelvovexAdewLine.QUANTITY * -1
                .UNITCOST = nWelvovexAdewLine.UNITCOST
                .TRXLOCTN = nWelvovexAdewLine.LOCNCODE
                'Account Index Array 1 -> Inventory ASSET Account gets a DEBIT (+)
                'and Cost of Goods Sold COS has a debit as well (+)
                'Account Index Array 2 -> Receivable value and has a negative value (credit -)
                'As the money is received, the A/R is reduced
                If nWelvovexAdewLine.QUANTITY > 0 Then
                    .IVIVINDX = nWelvovexAdewLine.Account_Index_Array_1 'Inventory Account
                    .IVIVOFIX = nWelvovexAdewLine.Account_Index_Array_2 'COS or REVENUE
                Else
                    .IVIVINDX = nWelvovexAdewLine.Account_Index_Array_1
                    .IVIVOFIX = nWelvovexAdewLine.Account_Index_Array_2 'COS or REVENUE

                End If

                .OverrideQty = 1

            End With

        Catch ex As Exception
            'Return the error message upstream
            Dim nxError As New dravonixErr
            nxError.ErrMessage = ex.Message & If(ex.InnerException IsNot Nothing, " Inner Error:" & ex.InnerException.Message, "")
            nxError.ErrorCategory = "populateIVDetail"
            nxError.ErrNumber = 1
            Throw nxError
        End Try

    End Sub

    'Creates the TALROTO voucher header and detail records for an ADEW work record
    Friend Function CreateIVRLJCTransactions(ByVal nPMLAdewRecord As WELVOVEX_Adv_Data_IV_WORK,
                                             ByVal nDocNumber As String, ByVal nDocType As Integer, ByVal nLineSequence As Integer,
                                             ByRef nMyErrCls As TWO.ErrHandler.ErrHandler,
                                             ByVal nCalledBy As PMLite.myTypes.CalledByTypes,
                                             Optional ByVal nDestroyExisting As Boolean = False) As Integer

        Try

            Dim talrotoRetSeqInt As Integer

            'set the shortcut to the origination record
            With nPMLAdewRecord
                Try
                    With Me.CompanyDataContext
                        'Retrieve new sequence for the transaction
                        talrotoRetSeqInt = .getNextTALROTOVoucherDetailsLineSeqNumber(nDocNumber.Trim, nDocType)

                        If .existsAdewIVTrxs(nPMLAdewRecord.BACHNUMB.Trim, nPMLAdewRecord.LNITMSEQ) Then

                            'if destroy is set and the records exist, first destroy all.
                            If .existsTALROTOHeader(nDocNumber.Trim, nDocType) Then
                                ' The only call shown leaves this False, so an existing header and
                                ' its details are reused rather than rebuilt.
                                If nDestroyExisting = False Then
                                    'keep the existing records
                                Else
                                    If .existsTALROTOVoucherDetails(nDocNumber.Trim, nDocType) Then
                                        .TALROTO_Voucher_DTLs.DeleteAllOnSubmit(.getTALROTOVoucherDetails(nDocNumber.Trim, nDocType))
                                        .SubmitChanges()
                                    End If
                                    If .existsTALROTOHeader(nDocNumber.Trim, nDocType) Then
                                        .TALROTO_Voucher_HDRs.DeleteAllOnSubmit(.getTALROTOHeader(nDocNumber.Trim, nDocType))
                                        .SubmitChanges()
                                    End If
                                End If
                            End If

                            Dim talrotoHeader As New TALROTO_Voucher_HDR
                            'Assign TALROTO Header information
                            If .existsTALROTOHeader(nDocNumber.Trim, nDocType) Then
                                ' SingleOrDefault throws if more than one header matches the
                                ' document number and type.
                                talrotoHeader = .getTALROTOHeader(nDocNumber.Trim, nDocType).SingleOrDefault
                            Else
                                'insert a new header, otherwise there's no document connector and can't have a GP connector
                                '
                                'Insert a new talroto header record
                                With talrotoHeader
                                    .CALLEDBY = nCalledBy
                                    .CNTRLTYP = nDocType
                                    .VCHRNMBR = nDocNumber.Trim
                                    .Billing_Code = nPMLAdewRecord.Billing_Code.Trim
                                    .DEPRTMNT = String.Empty
                                    .DOCNUMBR = nDocNumber.Trim
                                    .PCS_Code = String.Empty
                                    .POSTEDDT = Now.Date
                                    .PSTGSTUS = False
                                    .State_Confirm_Number = String.Empty
                                    .Transmitted_Date = Now.Date
                                    .Transmitted_Status = False
                                    .VOIDDATE = #1900-01-01#
                                    .VOIDSTTS = False
                                End With
                                .TALROTO_Voucher_HDRs.InsertOnSubmit(talrotoHeader)
                                .SubmitChanges()
                            End If

                            ' Skips the insert when a detail with this sequence already exists, so
                            ' a repeated call for the same document does not duplicate it.
                            If Not .existsTALROTOVoucherDetails(nDocNumber.Trim, nDocType, talrotoRetSeqInt) Then
                                'Assign TALROTO Detail information
                                Dim talrotoDetail As New TALROTO_Voucher_DTL
                                With talrotoDetail
                                    .ACTINDX = nPMLAdewRecord.Account_Index_Array_1
                                    ' Rounded half away from zero to one decimal place fewer than
                                    ' DECPLCUR. For example, unit cost 0.125 × quantity 2 = 0.25,
                                    ' and with DECPLCUR 2 this gives 0.3. DECPLCUR must be at
                                    ' least 1, since Math.Round rejects a negative digit count.
                                    .AMNTOPST = Math.Round(nPMLAdewRecord.UNITCOST * nPMLAdewRecord.QUANTITY, nPMLAdewRecord.DECPLCUR - 1, MidpointRounding.AwayFromZero)
                                    .Billing_Code = nPMLAdewRecord.Billing_Code.Trim
                                    .Billing_Type = nPMLAdewRecord.Billing_Type
                                    .CALLEDBY = nCalledBy
                                    .Case_Number = nPMLAdewRecord.Case_Number
                                    .CB_ShowVendorToggle = 0
                                    .CNTRLTYP = nDocType
                                    .DECPLCUR = nPMLAdewRecord.DECPLCUR
                                    .DECPLQTY = nPMLAdewRecord.DECPLQTY
                                    .DEPRTMNT = String.Empty
                                    .DSCRIPTN = getIVItemDescription(nPMLAdewRecord.Billing_Code.Trim)
                                    .DSTSQNUM = 0
                                    .GLPOSTDT = nPMLAdewRecord.Transaction_Date
                                    .LNITMSEQ = talrotoRetSeqInt
                                    .NONINVEN = nPMLAdewRecord.NONINVEN
                                    .NOTEINDX = -1
                                    .Original_Line_Sequence = 0
                                    .PONUMBER = String.Empty
                                    .Project_Component = nPMLAdewRecord.Project_Component.Trim
                                    .QUANTITY = nPMLAdewRecord.QUANTITY
                                    .SEQNUMBR = nLineSequence 'increment is 16384
                                    .Task_Code = nPMLAdewRecord.Task_Code.Trim
                                    .VCHRNMBR = nDocNumber.Trim
                                    .VNDDOCNM = String.Empty
                                End With
                                .TALROTO_Voucher_DTLs.InsertOnSubmit(talrotoDetail)
                                .SubmitChanges()

                            End If


                        Else
                            Throw New ApplicationException(nPMLAdewRecord.LNITMSEQ.ToString & " record was not found in the ADEW work table.")
                        End If

                    End With

                    Return talrotoRetSeqInt
                Catch ex As Exception
                    With nMyErrCls
                        .ErrNumber = 1
                        .ErrMsg = ex.Message
                    End With
                    Throw ex
                End Try
            End With

        Catch ex As Exception
            With nMyErrCls
                .ErrNumber = 99
                .ErrMsg = ex.Message
            End With
            Throw ex
        End Try
    End Function

    Private Function getIVItemDescription(ByVal nItemNumber As String) As String
        Try
            Dim qItemDescription As String
            Dim qryRecords = From i As ItemMstr In CompanyDataContext.ItemMstrs Where i.ITEMNMBR = nItemNumber.Trim

            If qryRecords.Select(Function(i) i.ITEMNMBR).Count > 0 Then
                ' Reached only when a matching item exists. SingleOrDefault throws if more than
                ' one item matches. Unknown items fall back to the item number itself.
                qItemDescription = (From i As ItemMstr In Me.CompanyDataContext.ItemMstrs Where i.ITEMNMBR = nItemNumber.Trim).Select(Function(i) i.ITEMDESC).SingleOrDefault.Trim
            Else
                qItemDescription = nItemNumber.Trim
            End If

            Return qItemDescription

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
End Namespace
