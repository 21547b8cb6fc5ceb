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
    Partial Friend Class TALROTO20000TableAdapter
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
            tableMapping.DataSetTable = "TALROTO20000"
            tableMapping.ColumnMappings.Add("VCHRNMBR", "VCHRNMBR")
            tableMapping.ColumnMappings.Add("CNTRLTYP", "CNTRLTYP")
            tableMapping.ColumnMappings.Add("CALLEDBY", "CALLEDBY")
            tableMapping.ColumnMappings.Add("Billing_Type", "Billing_Type")
            tableMapping.ColumnMappings.Add("SEQNUMBR", "SEQNUMBR")
            tableMapping.ColumnMappings.Add("DSTSQNUM", "DSTSQNUM")
            tableMapping.ColumnMappings.Add("LNITMSEQ", "LNITMSEQ")
            tableMapping.ColumnMappings.Add("VNDDOCNM", "VNDDOCNM")
            tableMapping.ColumnMappings.Add("Case_Number", "Case_Number")
            tableMapping.ColumnMappings.Add("Task_Code", "Task_Code")
            tableMapping.ColumnMappings.Add("Project_Component", "Project_Component")
            tableMapping.ColumnMappings.Add("PONUMBER", "PONUMBER")
            tableMapping.ColumnMappings.Add("DEPRTMNT", "DEPRTMNT")
            tableMapping.ColumnMappings.Add("NONINVEN", "NONINVEN")
            tableMapping.ColumnMappings.Add("Billing_Code", "Billing_Code")
            tableMapping.ColumnMappings.Add("DSCRIPTN", "DSCRIPTN")
            tableMapping.ColumnMappings.Add("AMNTOPST", "AMNTOPST")
            tableMapping.ColumnMappings.Add("QUANTITY", "QUANTITY")
            tableMapping.ColumnMappings.Add("ACTINDX", "ACTINDX")
            tableMapping.ColumnMappings.Add("Original_Line_Sequence", "Original_Line_Sequence")
            tableMapping.ColumnMappings.Add("CB_ShowVendorToggle", "CB_ShowVendorToggle")
            tableMapping.ColumnMappings.Add("DEX_ROW_ID", "DEX_ROW_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[TALROTO20000] WHERE (([VCHRNMBR] = @Original_VCHRNMBR) AND ([CNTRL"& _ 
                "TYP] = @Original_CNTRLTYP) AND ([CALLEDBY] = @Original_CALLEDBY) AND ([Billing_T"& _ 
                "ype] = @Original_Billing_Type) AND ([SEQNUMBR] = @Original_SEQNUMBR) AND ([DSTSQ"& _ 
                "NUM] = @Original_DSTSQNUM) AND ([LNITMSEQ] = @Original_LNITMSEQ) AND ([VNDDOCNM]"& _ 
                " = @Original_VNDDOCNM) AND ([Case_Number] = @Original_Case_Number) AND ([Task_Co"& _ 
                "de] = @Original_Task_Code) AND ([Project_Component] = @Original_Project_Componen"& _ 
                "t) AND ([PONUMBER] = @Original_PONUMBER) AND ([DEPRTMNT] = @Original_DEPRTMNT) A"& _ 
                "ND ([NONINVEN] = @Original_NONINVEN) AND ([Billing_Code] = @Original_Billing_Cod"& _ 
                "e) AND ([DSCRIPTN] = @Original_DSCRIPTN) AND ([AMNTOPST] = @Original_AMNTOPST) AN"& _ 
                "D ([QUANTITY] = @Original_QUANTITY) AND ([ACTINDX] = @Original_ACTINDX) AND ([Or"& _ 
                "iginal_Line_Sequence] = @p2) AND ([CB_ShowVendorToggle] = @Original_CB_ShowVendo"& _ 
                "rToggle) AND ([DEX_ROW_ID] = @Original_DEX_ROW_ID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Type", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SEQNUMBR", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEQNUMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LNITMSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LNITMSEQ", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VNDDOCNM", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VNDDOCNM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Case_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Case_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Task_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Task_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Project_Component", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Project_Component", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PONUMBER", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PONUMBER", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NONINVEN", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NONINVEN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSCRIPTN", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AMNTOPST", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "AMNTOPST", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QUANTITY", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "QUANTITY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ACTINDX", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ACTINDX", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@p2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Original_Line_Sequence", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CB_ShowVendorToggle", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CB_ShowVendorToggle", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEX_ROW_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEX_ROW_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[TALROTO20000] ([VCHRNMBR], [CNTRLTYP], [CALLEDBY], [Billing_Type]"& _ 
                ", [SEQNUMBR], [DSTSQNUM], [LNITMSEQ], [VNDDOCNM], [Case_Number], [Task_Code], [Pr"& _ 
                "oject_Component], [PONUMBER], [DEPRTMNT], [NONINVEN], [Billing_Code], [DSCRIPTN]"& _ 
                ", [AMNTOPST], [QUANTITY], [ACTINDX], [Original_Line_Sequence], [CB_ShowVendorTog"& _ 
                "gle]) VALUES (@VCHRNMBR, @CNTRLTYP, @CALLEDBY, @Billing_Type, @SEQNUMBR, @DSTSQNU"& _ 
                "M, @LNITMSEQ, @VNDDOCNM, @Case_Number, @Task_Code, @Project_Component, @PONUMBER"& _ 
                ", @DEPRTMNT, @NONINVEN, @Billing_Code, @DSCRIPTN, @AMNTOPST, @QUANTITY, @ACTINDX"& _ 
                ", @p1, @CB_ShowVendorToggle);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT VCHRNMBR, CNTRLTYP, CALLEDBY, Bi"& _ 
                "lling_Type, SEQNUMBR, DSTSQNUM, LNITMSEQ, VNDDOCNM, Case_Number, Task_Code, Proje"& _ 
                "ct_Component, PONUMBER, DEPRTMNT, NONINVEN, Billing_Code, DSCRIPTN, AMNTOPST, QUA"& _ 
                "NTITY, ACTINDX, Original_Line_Sequence, CB_ShowVendorToggle, DEX_ROW_ID FROM TALROTO20000 WHERE"& _ 
                " (CNTRLTYP = @CNTRLTYP) AND (DSTSQNUM = @DSTSQNUM) AND (LNITMSEQ = @LNITMSEQ) AN"& _ 
                "D (SEQNUMBR = @SEQNUMBR) AND (VCHRNMBR = @VCHRNMBR)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Type", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SEQNUMBR", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEQNUMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LNITMSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LNITMSEQ", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VNDDOCNM", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VNDDOCNM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Case_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Case_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Task_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Task_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Project_Component", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Project_Component", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PONUMBER", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PONUMBER", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NONINVEN", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NONINVEN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSCRIPTN", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AMNTOPST", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "AMNTOPST", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QUANTITY", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "QUANTITY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ACTINDX", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ACTINDX", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@p1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Original_Line_Sequence", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CB_ShowVendorToggle", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CB_ShowVendorToggle", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[TALROTO20000] SET [VCHRNMBR] = @VCHRNMBR, [CNTRLTYP] = @CNTRLTYP, [CALL"& _ 
                "EDBY] = @CALLEDBY, [Billing_Type] = @Billing_Type, [SEQNUMBR] = @SEQNUMBR, [DSTSQ"& _ 
                "NUM] = @DSTSQNUM, [LNITMSEQ] = @LNITMSEQ, [VNDDOCNM] = @VNDDOCNM, [Case_Number] ="& _ 
                " @Case_Number, [Task_Code] = @Task_Code, [Project_Component] = @Project_Componen"& _ 
                "t, [PONUMBER] = @PONUMBER, [DEPRTMNT] = @DEPRTMNT, [NONINVEN] = @NONINVEN, [Bill"& _ 
                "ing_Code] = @Billing_Code, [DSCRIPTN] = @DSCRIPTN, [AMNTOPST] = @AMNTOPST, [QUANT"& _ 
                "ITY] = @QUANTITY, [ACTINDX] = @ACTINDX, [Original_Line_Sequence] = @p1, [CB_ShowV"& _ 
                "endorToggle] = @CB_ShowVendorToggle WHERE (([VCHRNMBR] = @Original_VCHRNMBR) AND "& _ 
                "([CNTRLTYP] = @Original_CNTRLTYP) AND ([CALLEDBY] = @Original_CALLEDBY) AND ([Bil"& _ 
                "ling_Type] = @Original_Billing_Type) AND ([SEQNUMBR] = @Original_SEQNUMBR) AND (["& _ 
                "DSTSQNUM] = @Original_DSTSQNUM) AND ([LNITMSEQ] = @Original_LNITMSEQ) AND ([VNDDO"& _ 
                "CNM] = @Original_VNDDOCNM) AND ([Case_Number] = @Original_Case_Number) AND ([Tas"& _ 
                "k_Code] = @Original_Task_Code) AND ([Project_Component] = @Original_Project_Comp"& _ 
                "onent) AND ([PONUMBER] = @Original_PONUMBER) AND ([DEPRTMNT] = @Original_DEPRTMN"& _ 
                "T) AND ([NONINVEN] = @Original_NONINVEN) AND ([Billing_Code] = @Original_Billing_"& _ 
                "Code) AND ([DSCRIPTN] = @Original_DSCRIPTN) AND ([AMNTOPST] = @Original_AMNTOPST)"& _ 
                " AND ([QUANTITY] = @Original_QUANTITY) AND ([ACTINDX] = @Original_ACTINDX) AND (["& _ 
                "Original_Line_Sequence] = @p2) AND ([CB_ShowVendorToggle] = @Original_CB_ShowVend"& _ 
                "orToggle) AND ([DEX_ROW_ID] = @Original_DEX_ROW_ID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT VCHRNMBR, CNTRLTYP, CALLEDBY, Billing_Type,"& _ 
                " SEQNUMBR, DSTSQNUM, LNITMSEQ, VNDDOCNM, Case_Number, Task_Code, Project_Componen"& _ 
                "t, PONUMBER, DEPRTMNT, NONINVEN, Billing_Code, DSCRIPTN, AMNTOPST, QUANTITY, ACTI"& _ 
                "NDX, Original_Line_Sequence, CB_ShowVendorToggle, DEX_ROW_ID FROM TALROTO20000 WHERE (CNTRLTYP ="& _ 
                " @CNTRLTYP) AND (DSTSQNUM = @DSTSQNUM) AND (LNITMSEQ = @LNITMSEQ) AND (SEQNUMBR ="& _ 
                " @SEQNUMBR) AND (VCHRNMBR = @VCHRNMBR)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Type", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SEQNUMBR", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEQNUMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LNITMSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LNITMSEQ", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VNDDOCNM", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VNDDOCNM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Case_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Case_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Task_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Task_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Project_Component", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Project_Component", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PONUMBER", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PONUMBER", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NONINVEN", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NONINVEN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSCRIPTN", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AMNTOPST", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "AMNTOPST", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QUANTITY", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "QUANTITY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ACTINDX", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ACTINDX", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@p1", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Original_Line_Sequence", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CB_ShowVendorToggle", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CB_ShowVendorToggle", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALLEDBY", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALLEDBY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Type", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SEQNUMBR", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEQNUMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LNITMSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LNITMSEQ", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VNDDOCNM", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VNDDOCNM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Case_Number", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Case_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Task_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Task_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Project_Component", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Project_Component", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PONUMBER", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PONUMBER", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEPRTMNT", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEPRTMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NONINVEN", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NONINVEN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Billing_Code", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Billing_Code", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSCRIPTN", Global.System.Data.SqlDbType.[Char], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AMNTOPST", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "AMNTOPST", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QUANTITY", Global.System.Data.SqlDbType.[Decimal], 0, Global.System.Data.ParameterDirection.Input, 19, 5, "QUANTITY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ACTINDX", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ACTINDX", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@p2", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "Original_Line_Sequence", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CB_ShowVendorToggle", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CB_ShowVendorToggle", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEX_ROW_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEX_ROW_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.PMLite.My.MySettings.Default.TWOConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT VCHRNMBR, CNTRLTYP, CALLEDBY, Billing_Type, SEQNUMBR, DSTSQNUM, LNITMSEQ,"& _ 
                " VNDDOCNM, Case_Number, Task_Code, Project_Component, PONUMBER, DEPRTMNT, NONINVE"& _ 
                "N, Billing_Code, DSCRIPTN, AMNTOPST, QUANTITY, ACTINDX, Original_Line_Sequence, "& _ 
                "CB_ShowVendorToggle, DEX_ROW_ID FROM dbo.TALROTO20000"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetTempTables.TALROTO20000DataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DataSetTempTables.TALROTO20000DataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSetTempTables.TALROTO20000DataTable = New DataSetTempTables.TALROTO20000DataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DataSetTempTables.TALROTO20000DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DataSetTempTables) As Integer
            Return Me.Adapter.Update(dataSet, "TALROTO20000")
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
        Public Overloads Overridable Function Delete(ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_CALLEDBY As Short, ByVal Original_Billing_Type As Short, ByVal Original_SEQNUMBR As Integer, ByVal Original_DSTSQNUM As Integer, ByVal Original_LNITMSEQ As Integer, ByVal Original_VNDDOCNM As String, ByVal Original_Case_Number As String, ByVal Original_Task_Code As String, ByVal Original_Project_Component As String, ByVal Original_PONUMBER As String, ByVal Original_DEPRTMNT As String, ByVal Original_NONINVEN As Short, ByVal Original_Billing_Code As String, ByVal Original_DSCRIPTN As String, ByVal Original_AMNTOPST As Decimal, ByVal Original_QUANTITY As Decimal, ByVal Original_ACTINDX As Integer, ByVal p2 As Integer, ByVal Original_CB_ShowVendorToggle As Byte, ByVal Original_DEX_ROW_ID As Integer) As Integer
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_CALLEDBY,Short)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_Billing_Type,Short)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_SEQNUMBR,Integer)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_DSTSQNUM,Integer)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_LNITMSEQ,Integer)
            If (Original_VNDDOCNM Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VNDDOCNM")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_VNDDOCNM,String)
            End If
            If (Original_Case_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Case_Number")
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_Case_Number,String)
            End If
            If (Original_Task_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Task_Code")
            Else
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_Task_Code,String)
            End If
            If (Original_Project_Component Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Project_Component")
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_Project_Component,String)
            End If
            If (Original_PONUMBER Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PONUMBER")
            Else
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_PONUMBER,String)
            End If
            If (Original_DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DEPRTMNT")
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_DEPRTMNT,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_NONINVEN,Short)
            If (Original_Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Billing_Code")
            Else
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_Billing_Code,String)
            End If
            If (Original_DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DSCRIPTN")
            Else
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_DSCRIPTN,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_AMNTOPST,Decimal)
            Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_QUANTITY,Decimal)
            Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_ACTINDX,Integer)
            Me.Adapter.DeleteCommand.Parameters(19).Value = CType(p2,Integer)
            Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_CB_ShowVendorToggle,Byte)
            Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_DEX_ROW_ID,Integer)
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
        Public Overloads Overridable Function Insert(ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal CALLEDBY As Short, ByVal Billing_Type As Short, ByVal SEQNUMBR As Integer, ByVal DSTSQNUM As Integer, ByVal LNITMSEQ As Integer, ByVal VNDDOCNM As String, ByVal Case_Number As String, ByVal Task_Code As String, ByVal Project_Component As String, ByVal PONUMBER As String, ByVal DEPRTMNT As String, ByVal NONINVEN As Short, ByVal Billing_Code As String, ByVal DSCRIPTN As String, ByVal AMNTOPST As Decimal, ByVal QUANTITY As Decimal, ByVal ACTINDX As Integer, ByVal p1 As Integer, ByVal CB_ShowVendorToggle As Byte) As Integer
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(CNTRLTYP,Short)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(CALLEDBY,Short)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(Billing_Type,Short)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(SEQNUMBR,Integer)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(DSTSQNUM,Integer)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(LNITMSEQ,Integer)
            If (VNDDOCNM Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VNDDOCNM")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(VNDDOCNM,String)
            End If
            If (Case_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Case_Number")
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(Case_Number,String)
            End If
            If (Task_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Task_Code")
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(Task_Code,String)
            End If
            If (Project_Component Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Project_Component")
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(Project_Component,String)
            End If
            If (PONUMBER Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PONUMBER")
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(PONUMBER,String)
            End If
            If (DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DEPRTMNT")
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(DEPRTMNT,String)
            End If
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(NONINVEN,Short)
            If (Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Billing_Code")
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(Billing_Code,String)
            End If
            If (DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DSCRIPTN")
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(DSCRIPTN,String)
            End If
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(AMNTOPST,Decimal)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(QUANTITY,Decimal)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(ACTINDX,Integer)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(p1,Integer)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(CB_ShowVendorToggle,Byte)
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
        Public Overloads Overridable Function Update(ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal CALLEDBY As Short, ByVal Billing_Type As Short, ByVal SEQNUMBR As Integer, ByVal DSTSQNUM As Integer, ByVal LNITMSEQ As Integer, ByVal VNDDOCNM As String, ByVal Case_Number As String, ByVal Task_Code As String, ByVal Project_Component As String, ByVal PONUMBER As String, ByVal DEPRTMNT As String, ByVal NONINVEN As Short, ByVal Billing_Code As String, ByVal DSCRIPTN As String, ByVal AMNTOPST As Decimal, ByVal QUANTITY As Decimal, ByVal ACTINDX As Integer, ByVal p1 As Integer, ByVal CB_ShowVendorToggle As Byte, ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_CALLEDBY As Short, ByVal Original_Billing_Type As Short, ByVal Original_SEQNUMBR As Integer, ByVal Original_DSTSQNUM As Integer, ByVal Original_LNITMSEQ As Integer, ByVal Original_VNDDOCNM As String, ByVal Original_Case_Number As String, ByVal Original_Task_Code As String, ByVal Original_Project_Component As String, ByVal Original_PONUMBER As String, ByVal Original_DEPRTMNT As String, ByVal Original_NONINVEN As Short, ByVal Original_Billing_Code As String, ByVal Original_DSCRIPTN As String, ByVal Original_AMNTOPST As Decimal, ByVal Original_QUANTITY As Decimal, ByVal Original_ACTINDX As Integer, ByVal p2 As Integer, ByVal Original_CB_ShowVendorToggle As Byte, ByVal Original_DEX_ROW_ID As Integer) As Integer
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(CALLEDBY,Short)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Billing_Type,Short)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(SEQNUMBR,Integer)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(DSTSQNUM,Integer)
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(LNITMSEQ,Integer)
            If (VNDDOCNM Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VNDDOCNM")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(VNDDOCNM,String)
            End If
            If (Case_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Case_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Case_Number,String)
            End If
            If (Task_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Task_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Task_Code,String)
            End If
            If (Project_Component Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Project_Component")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Project_Component,String)
            End If
            If (PONUMBER Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PONUMBER")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(PONUMBER,String)
            End If
            If (DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DEPRTMNT")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(DEPRTMNT,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(NONINVEN,Short)
            If (Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Billing_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Billing_Code,String)
            End If
            If (DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DSCRIPTN")
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(DSCRIPTN,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(AMNTOPST,Decimal)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(QUANTITY,Decimal)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(ACTINDX,Integer)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(p1,Integer)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(CB_ShowVendorToggle,Byte)
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_CALLEDBY,Short)
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_Billing_Type,Short)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_SEQNUMBR,Integer)
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_DSTSQNUM,Integer)
            Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_LNITMSEQ,Integer)
            If (Original_VNDDOCNM Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VNDDOCNM")
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_VNDDOCNM,String)
            End If
            If (Original_Case_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Case_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_Case_Number,String)
            End If
            If (Original_Task_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Task_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(Original_Task_Code,String)
            End If
            If (Original_Project_Component Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Project_Component")
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Original_Project_Component,String)
            End If
            If (Original_PONUMBER Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PONUMBER")
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Original_PONUMBER,String)
            End If
            If (Original_DEPRTMNT Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DEPRTMNT")
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Original_DEPRTMNT,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Original_NONINVEN,Short)
            If (Original_Billing_Code Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_Billing_Code")
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_Billing_Code,String)
            End If
            If (Original_DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DSCRIPTN")
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_DSCRIPTN,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_AMNTOPST,Decimal)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(Original_QUANTITY,Decimal)
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_ACTINDX,Integer)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(p2,Integer)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_CB_ShowVendorToggle,Byte)
            Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_DEX_ROW_ID,Integer)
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
        Public Overloads Overridable Function Update(ByVal CALLEDBY As Short, ByVal Billing_Type As Short, ByVal VNDDOCNM As String, ByVal Case_Number As String, ByVal Task_Code As String, ByVal Project_Component As String, ByVal PONUMBER As String, ByVal DEPRTMNT As String, ByVal NONINVEN As Short, ByVal Billing_Code As String, ByVal DSCRIPTN As String, ByVal AMNTOPST As Decimal, ByVal QUANTITY As Decimal, ByVal ACTINDX As Integer, ByVal p1 As Integer, ByVal CB_ShowVendorToggle As Byte, ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_CALLEDBY As Short, ByVal Original_Billing_Type As Short, ByVal Original_SEQNUMBR As Integer, ByVal Original_DSTSQNUM As Integer, ByVal Original_LNITMSEQ As Integer, ByVal Original_VNDDOCNM As String, ByVal Original_Case_Number As String, ByVal Original_Task_Code As String, ByVal Original_Project_Component As String, ByVal Original_PONUMBER As String, ByVal Original_DEPRTMNT As String, ByVal Original_NONINVEN As Short, ByVal Original_Billing_Code As String, ByVal Original_DSCRIPTN As String, ByVal Original_AMNTOPST As Decimal, ByVal Original_QUANTITY As Decimal, ByVal Original_ACTINDX As Integer, ByVal p2 As Integer, ByVal Original_CB_ShowVendorToggle As Byte, ByVal Original_DEX_ROW_ID As Integer) As Integer
            Return Me.Update(Original_VCHRNMBR, Original_CNTRLTYP, CALLEDBY, Billing_Type, Original_SEQNUMBR, Original_DSTSQNUM, Original_LNITMSEQ, VNDDOCNM, Case_Number, Task_Code, Project_Component, PONUMBER, DEPRTMNT, NONINVEN, Billing_Code, DSCRIPTN, AMNTOPST, QUANTITY, ACTINDX, p1, CB_ShowVendorToggle, Original_VCHRNMBR, Original_CNTRLTYP, Original_CALLEDBY, Original_Billing_Type, Original_SEQNUMBR, Original_DSTSQNUM, Original_LNITMSEQ, Original_VNDDOCNM, Original_Case_Number, Original_Task_Code, Original_Project_Component, Original_PONUMBER, Original_DEPRTMNT, Original_NONINVEN, Original_Billing_Code, Original_DSCRIPTN, Original_AMNTOPST, Original_QUANTITY, Original_ACTINDX, p2, Original_CB_ShowVendorToggle, Original_DEX_ROW_ID)
        End Function
    End Class
    
End Namespace
