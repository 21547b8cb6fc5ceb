''' <summary>
''' Data set of the distribution tables PP000101, TALROTO00401 and TALROTO20000, each with the
''' columns, in the order and of the types, that its table adapter selects. Rows are added by
''' position (Deferrals.getCurrentTALROTODistributions), so the order matters. DEX_ROW_ID is the
''' identity: negative numbers until the server gives the real ones.
''' </summary>
Friend Class DataSetTempTables
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSetTempTables"
        Me.Tables.Add(New PP000101DataTable)
        Me.Tables.Add(New TALROTO00401DataTable)
        Me.Tables.Add(New TALROTO20000DataTable)
    End Sub

    ''' <summary>Adds "NAME:Type" columns (System types) and the DEX_ROW_ID identity.</summary>
    Private Shared Sub AddColumns(ByVal nTable As DataTable, ByVal nColumns As String)
        For Each col In nColumns.Split(","c)
            Dim parts = col.Split(":"c)
            nTable.Columns.Add(parts(0), Type.GetType("System." & parts(1)))
        Next
        With nTable.Columns.Add("DEX_ROW_ID", GetType(Integer))
            .AutoIncrement = True
            .AutoIncrementSeed = -1
            .AutoIncrementStep = -1
            .ReadOnly = True
        End With
        nTable.PrimaryKey = New DataColumn() {nTable.Columns("DEX_ROW_ID")}
    End Sub

    Friend Class PP000101DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("PP000101")
            AddColumns(Me, "PP_Module:Int16,PP_Record_Type:Int16,PP_Document_Number:String,PP_Sequencer:Int32,PPOFFSEQ:Int32," &
                       "VCHRNMBR:String,CNTRLTYP:Int16,DSTSQNUM:Int32,DSCRIPTN:String,GLPOSTDT:DateTime,TRXAMNT:Decimal,JRNENTRY:Int32")
        End Sub
    End Class

    Friend Class TALROTO00401DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("TALROTO00401")
            AddColumns(Me, "VCHRNMBR:String,CNTRLTYP:Int16,CALLEDBY:Int16,POSTEDDT:DateTime,PSTGSTUS:Int16,VOIDDATE:DateTime,VOIDSTTS:Int16," &
                       "Transmitted_Date:DateTime,Transmitted_Status:Int16,DOCNUMBR:String,State_Confirm_Number:String,Billing_Code:String,PCS_Code:String,DEPRTMNT:String")
        End Sub
    End Class

    Friend Class TALROTO20000DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("TALROTO20000")
            AddColumns(Me, "VCHRNMBR:String,CNTRLTYP:Int16,CALLEDBY:Int16,Billing_Type:Int16,SEQNUMBR:Int32,DSTSQNUM:Int32,LNITMSEQ:Int32," &
                       "VNDDOCNM:String,Case_Number:String,Task_Code:String,Project_Component:String,PONUMBER:String,DEPRTMNT:String,NONINVEN:Int16," &
                       "Billing_Code:String,DSCRIPTN:String,AMNTOPST:Decimal,QUANTITY:Decimal,ACTINDX:Int32,Original_Line_Sequence:Int32,CB_ShowVendorToggle:Byte")
        End Sub
    End Class
End Class
