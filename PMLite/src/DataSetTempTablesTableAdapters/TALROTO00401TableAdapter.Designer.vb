Option Strict Off
Option Explicit On

Namespace DataSetTempTablesTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Friend Class TALROTO00401TableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "TALROTO00401"
            tableMapping.ColumnMappings.Add("VCHRNMBR", "VCHRNMBR")
            tableMapping.ColumnMappings.Add("CNTRLTYP", "CNTRLTYP")
            tableMapping.ColumnMappings.Add("CALLEDBY", "CALLEDBY")
            tableMapping.ColumnMappings.Add("POSTEDDT", "POSTEDDT")
            tableMapping.ColumnMappings.Add("PSTGSTUS", "PSTGSTUS")
            tableMapping.ColumnMappings.Add("VOIDDATE", "VOIDDATE")
            tableMapping.ColumnMappings.Add("VOIDSTTS", "VOIDSTTS")
            tableMapping.ColumnMappings.Add("Transmitted_Date", "Transmitted_Date")
            tableMapping.ColumnMappings.Add("Transmitted_Status", "Transmitted_Status")
            tableMapping.ColumnMappings.Add("DOCNUMBR", "DOCNUMBR")
            tableMapping.ColumnMappings.Add("State_Confirm_Number", "State_Confirm_Number")
            tableMapping.ColumnMappings.Add("Billing_Code", "Billing_Code")
            tableMapping.ColumnMappings.Add("PCS_Code", "PCS_Code")
            tableMapping.ColumnMappings.Add("DEPRTMNT", "DEPRTMNT")
            tableMapping.ColumnMappings.Add("DEX_ROW_ID", "DEX_ROW_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[TALROTO00401] WHERE (([VCHRNMBR] = @Original_VCHRNMBR) AND ([CNT"& _ 
                "RLTYP] = @Original_CNTRLTYP) AND ([CALLEDBY] = @Original_CALLEDBY) AND ([POSTEDD"& _ 
                "T] = @Original_POSTEDDT) AND ([PSTGSTUS] = @Original_PSTGSTUS) AND ([VOIDDATE] ="& _ 
                " @Original_VOIDDATE) AND ([VOIDSTTS] = @Original_VOIDSTTS) AND ([Transmitted_Dat"& _ 
                "e] = @Original_Transmitted_Date) AND ([Transmitted_Status] = @Original_Transmitt"& _ 
                "ed_Status) AND ([DOCNUMBR] = @Original_DOCNUMBR) AND ([State_Confirm_Number] = @"& _ 
                "Original_State_Confirm_Number) AND ([Billing_Code] = @Original_Billing_Code) AND"& _ 
                " ([PCS_Code] = @Original_PCS_Code) AND ([DEPRTMNT] = @Original_DEPRTMNT) AND ([DE"& _ 
                "X_ROW_ID] = @Original_DEX_ROW_ID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_POSTEDDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "POSTEDDT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PSTGSTUS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PSTGSTUS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VOIDDATE", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDDATE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VOIDSTTS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDSTTS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Transmitted_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Transmitted_Status", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Status", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DOCNUMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DOCNUMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_State_Confirm_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State_Confirm_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PCS_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCS_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEX_ROW_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEX_ROW_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[TALROTO00401] ([VCHRNMBR], [CNTRLTYP], [CALLEDBY], [POSTEDDT], [P"& _ 
                "STGSTUS], [VOIDDATE], [VOIDSTTS], [Transmitted_Date], [Transmitted_Status], [DOC"& _ 
                "NUMBR], [State_Confirm_Number], [Billing_Code], [PCS_Code], [DEPRTMNT]) VALUES (@"& _ 
                "VCHRNMBR, @CNTRLTYP, @CALLEDBY, @POSTEDDT, @PSTGSTUS, @VOIDDATE, @VOIDSTTS, @Tra"& _ 
                "nsmitted_Date, @Transmitted_Status, @DOCNUMBR, @State_Confirm_Number, @Billing_C"& _ 
                "ode, @PCS_Code, @DEPRTMNT);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT VCHRNMBR, CNTRLTYP, CAL"& _ 
                "LEDBY, POSTEDDT, PSTGSTUS, VOIDDATE, VOIDSTTS, Transmitted_Date, Transmitted_Stat"& _ 
                "us, DOCNUMBR, State_Confirm_Number, Billing_Code, PCS_Code, DEPRTMNT, DEX_ROW_ID"& _ 
                " FROM TALROTO00401 WHERE (CNTRLTYP = @CNTRLTYP) AND (VCHRNMBR = @VCHRNMBR)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@POSTEDDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "POSTEDDT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PSTGSTUS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PSTGSTUS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VOIDDATE", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDDATE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VOIDSTTS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDSTTS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Transmitted_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Transmitted_Status", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Status", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DOCNUMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DOCNUMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State_Confirm_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State_Confirm_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PCS_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCS_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[TALROTO00401] SET [VCHRNMBR] = @VCHRNMBR, [CNTRLTYP] = @CNTRLTYP, [CAL"& _ 
                "LEDBY] = @CALLEDBY, [POSTEDDT] = @POSTEDDT, [PSTGSTUS] = @PSTGSTUS, [VOIDDATE] = "& _ 
                "@VOIDDATE, [VOIDSTTS] = @VOIDSTTS, [Transmitted_Date] = @Transmitted_Date, [Trans"& _ 
                "mitted_Status] = @Transmitted_Status, [DOCNUMBR] = @DOCNUMBR, [State_Confirm_Numb"& _ 
                "er] = @State_Confirm_Number, [Billing_Code] = @Billing_Code, [PCS_Code] = @PCS_Co"& _ 
                "de, [DEPRTMNT] = @DEPRTMNT WHERE (([VCHRNMBR] = @Original_VCHRNMBR) AND ([CNTRLTY"& _ 
                "P] = @Original_CNTRLTYP) AND ([CALLEDBY] = @Original_CALLEDBY) AND ([POSTEDDT] = "& _ 
                "@Original_POSTEDDT) AND ([PSTGSTUS] = @Original_PSTGSTUS) AND ([VOIDDATE] = @Orig"& _ 
                "inal_VOIDDATE) AND ([VOIDSTTS] = @Original_VOIDSTTS) AND ([Transmitted_Date] = @O"& _ 
                "riginal_Transmitted_Date) AND ([Transmitted_Status] = @Original_Transmitted_Statu"& _ 
                "s) AND ([DOCNUMBR] = @Original_DOCNUMBR) AND ([State_Confirm_Number] = @Original_"& _ 
                "State_Confirm_Number) AND ([Billing_Code] = @Original_Billing_Code) AND ([PCS_Cod"& _ 
                "e] = @Original_PCS_Code) AND ([DEPRTMNT] = @Original_DEPRTMNT) AND ([DEX_ROW_ID]"& _ 
                " = @Original_DEX_ROW_ID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT VCHRNMBR, CNTRLTYP, CALLEDBY, PO"& _ 
                "STEDDT, PSTGSTUS, VOIDDATE, VOIDSTTS, Transmitted_Date, Transmitted_Status, DOCNU"& _ 
                "MBR, State_Confirm_Number, Billing_Code, PCS_Code, DEPRTMNT, DEX_ROW_ID FROM TALROTO"& _ 
                "00401 WHERE (CNTRLTYP = @CNTRLTYP) AND (VCHRNMBR = @VCHRNMBR)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@POSTEDDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "POSTEDDT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PSTGSTUS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PSTGSTUS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VOIDDATE", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDDATE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VOIDSTTS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDSTTS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Transmitted_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Date", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Transmitted_Status", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Status", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DOCNUMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DOCNUMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@State_Confirm_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State_Confirm_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PCS_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCS_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_POSTEDDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "POSTEDDT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PSTGSTUS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PSTGSTUS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VOIDDATE", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDDATE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VOIDSTTS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VOIDSTTS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Transmitted_Date", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Date", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Transmitted_Status", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Transmitted_Status", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DOCNUMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DOCNUMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_State_Confirm_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "State_Confirm_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PCS_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCS_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEX_ROW_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEX_ROW_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.TWOConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT VCHRNMBR, CNTRLTYP, CALLEDBY, POSTEDDT, PSTGSTUS, VOIDDATE, VOIDSTTS, Trans"& _ 
                "mitted_Date, Transmitted_Status, DOCNUMBR, State_Confirm_Number, Billing_Code, PC"& _ 
                "S_Code, DEPRTMNT, DEX_ROW_ID FROM dbo.TALROTO00401"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetTempTables.TALROTO00401DataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As DataSetTempTables.TALROTO00401DataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSetTempTables.TALROTO00401DataTable = New DataSetTempTables.TALROTO00401DataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DataSetTempTables.TALROTO00401DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DataSetTempTables) As Integer
            Return Me.Adapter.Update(dataSet, "TALROTO00401")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_CALLEDBY As Short, ByVal Original_POSTEDDT As Date, ByVal Original_PSTGSTUS As Short, ByVal Original_VOIDDATE As Date, ByVal Original_VOIDSTTS As Short, ByVal Original_Transmitted_Date As Date, ByVal Original_Transmitted_Status As Short, ByVal Original_DOCNUMBR As String, ByVal Original_State_Confirm_Number As String, ByVal Original_Billing_Code As String, ByVal Original_PCS_Code As String, ByVal Original_DEPRTMNT As String, ByVal Original_DEX_ROW_ID As Integer) As Integer
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_CALLEDBY,Short)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_POSTEDDT,Date)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_PSTGSTUS,Short)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_VOIDDATE,Date)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_VOIDSTTS,Short)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_Transmitted_Date,Date)
            Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_Transmitted_Status,Short)
            If (Original_DOCNUMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DOCNUMBR")
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_DOCNUMBR,String)
            End If
            If (Original_State_Confirm_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_State_Confirm_Number")
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_State_Confirm_Number,String)
            End If
            If (Original_Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Billing_Code")
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_Billing_Code,String)
            End If
            If (Original_PCS_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PCS_Code")
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_PCS_Code,String)
            End If
            If (Original_DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DEPRTMNT")
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_DEPRTMNT,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_DEX_ROW_ID,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal CALLEDBY As Short, ByVal POSTEDDT As Date, ByVal PSTGSTUS As Short, ByVal VOIDDATE As Date, ByVal VOIDSTTS As Short, ByVal Transmitted_Date As Date, ByVal Transmitted_Status As Short, ByVal DOCNUMBR As String, ByVal State_Confirm_Number As String, ByVal Billing_Code As String, ByVal PCS_Code As String, ByVal DEPRTMNT As String) As Integer
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(CNTRLTYP,Short)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(CALLEDBY,Short)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(POSTEDDT,Date)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(PSTGSTUS,Short)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(VOIDDATE,Date)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(VOIDSTTS,Short)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(Transmitted_Date,Date)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(Transmitted_Status,Short)
            If (DOCNUMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DOCNUMBR")
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(DOCNUMBR,String)
            End If
            If (State_Confirm_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("State_Confirm_Number")
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(State_Confirm_Number,String)
            End If
            If (Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Billing_Code")
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(Billing_Code,String)
            End If
            If (PCS_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PCS_Code")
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(PCS_Code,String)
            End If
            If (DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DEPRTMNT")
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(DEPRTMNT,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
                    ByVal VCHRNMBR As String,  _
                    ByVal CNTRLTYP As Short,  _
                    ByVal CALLEDBY As Short,  _
                    ByVal POSTEDDT As Date,  _
                    ByVal PSTGSTUS As Short,  _
                    ByVal VOIDDATE As Date,  _
                    ByVal VOIDSTTS As Short,  _
                    ByVal Transmitted_Date As Date,  _
                    ByVal Transmitted_Status As Short,  _
                    ByVal DOCNUMBR As String,  _
                    ByVal State_Confirm_Number As String,  _
                    ByVal Billing_Code As String,  _
                    ByVal PCS_Code As String,  _
                    ByVal DEPRTMNT As String,  _
                    ByVal Original_VCHRNMBR As String,  _
                    ByVal Original_CNTRLTYP As Short,  _
                    ByVal Original_CALLEDBY As Short,  _
                    ByVal Original_POSTEDDT As Date,  _
                    ByVal Original_PSTGSTUS As Short,  _
                    ByVal Original_VOIDDATE As Date,  _
                    ByVal Original_VOIDSTTS As Short,  _
                    ByVal Original_Transmitted_Date As Date,  _
                    ByVal Original_Transmitted_Status As Short,  _
                    ByVal Original_DOCNUMBR As String,  _
                    ByVal Original_State_Confirm_Number As String,  _
                    ByVal Original_Billing_Code As String,  _
                    ByVal Original_PCS_Code As String,  _
                    ByVal Original_DEPRTMNT As String,  _
                    ByVal Original_DEX_ROW_ID As Integer) As Integer
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(CALLEDBY,Short)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(POSTEDDT,Date)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(PSTGSTUS,Short)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(VOIDDATE,Date)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(VOIDSTTS,Short)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Transmitted_Date,Date)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Transmitted_Status,Short)
            If (DOCNUMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DOCNUMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(DOCNUMBR,String)
            End If
            If (State_Confirm_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("State_Confirm_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(State_Confirm_Number,String)
            End If
            If (Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Billing_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Billing_Code,String)
            End If
            If (PCS_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PCS_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(PCS_Code,String)
            End If
            If (DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DEPRTMNT")
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(DEPRTMNT,String)
            End If
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_CALLEDBY,Short)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_POSTEDDT,Date)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Original_PSTGSTUS,Short)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_VOIDDATE,Date)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Original_VOIDSTTS,Short)
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_Transmitted_Date,Date)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_Transmitted_Status,Short)
            If (Original_DOCNUMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DOCNUMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_DOCNUMBR,String)
            End If
            If (Original_State_Confirm_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_State_Confirm_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_State_Confirm_Number,String)
            End If
            If (Original_Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Billing_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_Billing_Code,String)
            End If
            If (Original_PCS_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PCS_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_PCS_Code,String)
            End If
            If (Original_DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DEPRTMNT")
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_DEPRTMNT,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_DEX_ROW_ID,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
                    ByVal CALLEDBY As Short,  _
                    ByVal POSTEDDT As Date,  _
                    ByVal PSTGSTUS As Short,  _
                    ByVal VOIDDATE As Date,  _
                    ByVal VOIDSTTS As Short,  _
                    ByVal Transmitted_Date As Date,  _
                    ByVal Transmitted_Status As Short,  _
                    ByVal DOCNUMBR As String,  _
                    ByVal State_Confirm_Number As String,  _
                    ByVal Billing_Code As String,  _
                    ByVal PCS_Code As String,  _
                    ByVal DEPRTMNT As String,  _
                    ByVal Original_VCHRNMBR As String,  _
                    ByVal Original_CNTRLTYP As Short,  _
                    ByVal Original_CALLEDBY As Short,  _
                    ByVal Original_POSTEDDT As Date,  _
                    ByVal Original_PSTGSTUS As Short,  _
                    ByVal Original_VOIDDATE As Date,  _
                    ByVal Original_VOIDSTTS As Short,  _
                    ByVal Original_Transmitted_Date As Date,  _
                    ByVal Original_Transmitted_Status As Short,  _
                    ByVal Original_DOCNUMBR As String,  _
                    ByVal Original_State_Confirm_Number As String,  _
                    ByVal Original_Billing_Code As String,  _
                    ByVal Original_PCS_Code As String,  _
                    ByVal Original_DEPRTMNT As String,  _
                    ByVal Original_DEX_ROW_ID As Integer) As Integer
            Return Me.Update(Original_VCHRNMBR, Original_CNTRLTYP, CALLEDBY, POSTEDDT, PSTGSTUS, VOIDDATE, VOIDSTTS, Transmitted_Date, Transmitted_Status, DOCNUMBR, State_Confirm_Number, Billing_Code, PCS_Code, DEPRTMNT, Original_VCHRNMBR, Original_CNTRLTYP, Original_CALLEDBY, Original_POSTEDDT, Original_PSTGSTUS, Original_VOIDDATE, Original_VOIDSTTS, Original_Transmitted_Date, Original_Transmitted_Status, Original_DOCNUMBR, Original_State_Confirm_Number, Original_Billing_Code, Original_PCS_Code, Original_DEPRTMNT, Original_DEX_ROW_ID)
        End Function
    End Class
    
End Namespace
