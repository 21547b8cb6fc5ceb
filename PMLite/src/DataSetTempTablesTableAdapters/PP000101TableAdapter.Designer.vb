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
    Friend Class PP000101TableAdapter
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
            tableMapping.DataSetTable = "PP000101"
            tableMapping.ColumnMappings.Add("PP_Module", "PP_Module")
            tableMapping.ColumnMappings.Add("PP_Record_Type", "PP_Record_Type")
            tableMapping.ColumnMappings.Add("PP_Document_Number", "PP_Document_Number")
            tableMapping.ColumnMappings.Add("PP_Sequencer", "PP_Sequencer")
            tableMapping.ColumnMappings.Add("PPOFFSEQ", "PPOFFSEQ")
            tableMapping.ColumnMappings.Add("VCHRNMBR", "VCHRNMBR")
            tableMapping.ColumnMappings.Add("CNTRLTYP", "CNTRLTYP")
            tableMapping.ColumnMappings.Add("DSTSQNUM", "DSTSQNUM")
            tableMapping.ColumnMappings.Add("DSCRIPTN", "DSCRIPTN")
            tableMapping.ColumnMappings.Add("GLPOSTDT", "GLPOSTDT")
            tableMapping.ColumnMappings.Add("TRXAMNT", "TRXAMNT")
            tableMapping.ColumnMappings.Add("JRNENTRY", "JRNENTRY")
            tableMapping.ColumnMappings.Add("DEX_ROW_ID", "DEX_ROW_ID")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[PP000101] WHERE (([PP_Module] = @Original_PP_Module) AND ([PP"& _ 
                "_Record_Type] = @Original_PP_Record_Type) AND ([PP_Document_Number] = @Original_"& _ 
                "PP_Document_Number) AND ([PP_Sequencer] = @Original_PP_Sequencer) AND ([PPOFFSEQ"& _ 
                "] = @Original_PPOFFSEQ) AND ([VCHRNMBR] = @Original_VCHRNMBR) AND ([CNTRLTYP] = "& _ 
                "@Original_CNTRLTYP) AND ([DSTSQNUM] = @Original_DSTSQNUM) AND ([DSCRIPTN] = @Ori"& _ 
                "ginal_DSCRIPTN) AND ([GLPOSTDT] = @Original_GLPOSTDT) AND ([TRXAMNT] = @Original"& _ 
                "_TRXAMNT) AND ([JRNENTRY] = @Original_JRNENTRY) AND ([DEX_ROW_ID] = @Original_DE"& _ 
                "X_ROW_ID))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Module", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Module", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Record_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Record_Type", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Document_Number", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Document_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Sequencer", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Sequencer", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PPOFFSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PPOFFSEQ", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSCRIPTN", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GLPOSTDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GLPOSTDT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TRXAMNT", Global.System.Data.SqlDbType.Decimal, 0, Global.System.Data.ParameterDirection.Input, 19, 5, "TRXAMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_JRNENTRY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "JRNENTRY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEX_ROW_ID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEX_ROW_ID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[PP000101] ([PP_Module], [PP_Record_Type], [PP_Document_Number]"& _ 
                ", [PP_Sequencer], [PPOFFSEQ], [VCHRNMBR], [CNTRLTYP], [DSTSQNUM], [DSCRIPTN], [GL"& _ 
                "POSTDT], [TRXAMNT], [JRNENTRY]) VALUES (@PP_Module, @PP_Record_Type, @PP_Documen"& _ 
                "t_Number, @PP_Sequencer, @PPOFFSEQ, @VCHRNMBR, @CNTRLTYP, @DSTSQNUM, @DSCRIPTN,"& _ 
                " @GLPOSTDT, @TRXAMNT, @JRNENTRY);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT PP_Module,"& _ 
                " PP_Record_Type, PP_Document_Number, PP_Sequencer, PPOFFSEQ, VCHRNMBR, CNTRLTYP,"& _ 
                " DSTSQNUM, DSCRIPTN, GLPOSTDT, TRXAMNT, JRNENTRY, DEX_ROW_ID FROM PP000101 WHERE"& _ 
                " (GLPOSTDT = @GLPOSTDT) AND (PPOFFSEQ = @PPOFFSEQ) AND (PP_Document_Number = @PP"& _ 
                "_Document_Number) AND (PP_Module = @PP_Module) AND (PP_Record_Type = @PP_Record_"& _ 
                "Type) AND (PP_Sequencer = @PP_Sequencer)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Module", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Module", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Record_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Record_Type", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Document_Number", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Document_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Sequencer", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Sequencer", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PPOFFSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PPOFFSEQ", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSCRIPTN", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GLPOSTDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GLPOSTDT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TRXAMNT", Global.System.Data.SqlDbType.Decimal, 0, Global.System.Data.ParameterDirection.Input, 19, 5, "TRXAMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@JRNENTRY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "JRNENTRY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[PP000101] SET [PP_Module] = @PP_Module, [PP_Record_Type] = @PP_Reco"& _ 
                "rd_Type, [PP_Document_Number] = @PP_Document_Number, [PP_Sequencer] = @PP_Sequen"& _ 
                "cer, [PPOFFSEQ] = @PPOFFSEQ, [VCHRNMBR] = @VCHRNMBR, [CNTRLTYP] = @CNTRLTYP, [DST"& _ 
                "SQNUM] = @DSTSQNUM, [DSCRIPTN] = @DSCRIPTN, [GLPOSTDT] = @GLPOSTDT, [TRXAMNT] = @"& _ 
                "TRXAMNT, [JRNENTRY] = @JRNENTRY WHERE (([PP_Module] = @Original_PP_Module) AND (["& _ 
                "PP_Record_Type] = @Original_PP_Record_Type) AND ([PP_Document_Number] = @Origina"& _ 
                "l_PP_Document_Number) AND ([PP_Sequencer] = @Original_PP_Sequencer) AND ([PPOFFS"& _ 
                "EQ] = @Original_PPOFFSEQ) AND ([VCHRNMBR] = @Original_VCHRNMBR) AND ([CNTRLTYP] "& _ 
                "= @Original_CNTRLTYP) AND ([DSTSQNUM] = @Original_DSTSQNUM) AND ([DSCRIPTN] = @O"& _ 
                "riginal_DSCRIPTN) AND ([GLPOSTDT] = @Original_GLPOSTDT) AND ([TRXAMNT] = @Origin"& _ 
                "al_TRXAMNT) AND ([JRNENTRY] = @Original_JRNENTRY) AND ([DEX_ROW_ID] = @Original_"& _ 
                "DEX_ROW_ID));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT PP_Module, PP_Record_Type, PP_Document_Number, PP_Sequen"& _ 
                "cer, PPOFFSEQ, VCHRNMBR, CNTRLTYP, DSTSQNUM, DSCRIPTN, GLPOSTDT, TRXAMNT, JRNENT"& _ 
                "RY, DEX_ROW_ID FROM PP000101 WHERE (GLPOSTDT = @GLPOSTDT) AND (PPOFFSEQ = @PPOFF"& _ 
                "SEQ) AND (PP_Document_Number = @PP_Document_Number) AND (PP_Module = @PP_Module)"& _ 
                " AND (PP_Record_Type = @PP_Record_Type) AND (PP_Sequencer = @PP_Sequencer)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Module", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Module", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Record_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Record_Type", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Document_Number", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Document_Number", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PP_Sequencer", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Sequencer", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PPOFFSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PPOFFSEQ", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@VCHRNMBR", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DSCRIPTN", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@GLPOSTDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GLPOSTDT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TRXAMNT", Global.System.Data.SqlDbType.Decimal, 0, Global.System.Data.ParameterDirection.Input, 19, 5, "TRXAMNT", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@JRNENTRY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "JRNENTRY", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Module", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Module", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Record_Type", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Record_Type", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Document_Number", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Document_Number", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PP_Sequencer", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PP_Sequencer", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PPOFFSEQ", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PPOFFSEQ", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_VCHRNMBR", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "VCHRNMBR", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CNTRLTYP", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CNTRLTYP", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSTSQNUM", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSTSQNUM", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DSCRIPTN", Global.System.Data.SqlDbType.Char, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DSCRIPTN", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_GLPOSTDT", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "GLPOSTDT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TRXAMNT", Global.System.Data.SqlDbType.Decimal, 0, Global.System.Data.ParameterDirection.Input, 19, 5, "TRXAMNT", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_JRNENTRY", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "JRNENTRY", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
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
            Me._commandCollection(0).CommandText = "SELECT PP_Module, PP_Record_Type, PP_Document_Number, PP_Sequencer, PPOFFSEQ, VC"& _ 
                "HRNMBR, CNTRLTYP, DSTSQNUM, DSCRIPTN, GLPOSTDT, TRXAMNT, JRNENTRY, DEX_ROW_ID FR"& _ 
                "OM dbo.PP000101"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetTempTables.PP000101DataTable) As Integer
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
        Public Overloads Overridable Function GetData() As DataSetTempTables.PP000101DataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSetTempTables.PP000101DataTable = New DataSetTempTables.PP000101DataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As DataSetTempTables.PP000101DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As DataSetTempTables) As Integer
            Return Me.Adapter.Update(dataSet, "PP000101")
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
        Public Overloads Overridable Function Delete(ByVal Original_PP_Module As Short, ByVal Original_PP_Record_Type As Short, ByVal Original_PP_Document_Number As String, ByVal Original_PP_Sequencer As Integer, ByVal Original_PPOFFSEQ As Integer, ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_DSTSQNUM As Integer, ByVal Original_DSCRIPTN As String, ByVal Original_GLPOSTDT As Date, ByVal Original_TRXAMNT As Decimal, ByVal Original_JRNENTRY As Integer, ByVal Original_DEX_ROW_ID As Integer) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_PP_Module,Short)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_PP_Record_Type,Short)
            If (Original_PP_Document_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PP_Document_Number")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_PP_Document_Number,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_PP_Sequencer,Integer)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_PPOFFSEQ,Integer)
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_DSTSQNUM,Integer)
            If (Original_DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DSCRIPTN")
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_DSCRIPTN,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_GLPOSTDT,Date)
            Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_TRXAMNT,Decimal)
            Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_JRNENTRY,Integer)
            Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_DEX_ROW_ID,Integer)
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
        Public Overloads Overridable Function Insert(ByVal PP_Module As Short, ByVal PP_Record_Type As Short, ByVal PP_Document_Number As String, ByVal PP_Sequencer As Integer, ByVal PPOFFSEQ As Integer, ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal DSTSQNUM As Integer, ByVal DSCRIPTN As String, ByVal GLPOSTDT As Date, ByVal TRXAMNT As Decimal, ByVal JRNENTRY As Integer) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(PP_Module,Short)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(PP_Record_Type,Short)
            If (PP_Document_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PP_Document_Number")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(PP_Document_Number,String)
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(PP_Sequencer,Integer)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(PPOFFSEQ,Integer)
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(CNTRLTYP,Short)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(DSTSQNUM,Integer)
            If (DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DSCRIPTN")
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(DSCRIPTN,String)
            End If
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(GLPOSTDT,Date)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(TRXAMNT,Decimal)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(JRNENTRY,Integer)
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
        Public Overloads Overridable Function Update(ByVal PP_Module As Short, ByVal PP_Record_Type As Short, ByVal PP_Document_Number As String, ByVal PP_Sequencer As Integer, ByVal PPOFFSEQ As Integer, ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal DSTSQNUM As Integer, ByVal DSCRIPTN As String, ByVal GLPOSTDT As Date, ByVal TRXAMNT As Decimal, ByVal JRNENTRY As Integer, ByVal Original_PP_Module As Short, ByVal Original_PP_Record_Type As Short, ByVal Original_PP_Document_Number As String, ByVal Original_PP_Sequencer As Integer, ByVal Original_PPOFFSEQ As Integer, ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_DSTSQNUM As Integer, ByVal Original_DSCRIPTN As String, ByVal Original_GLPOSTDT As Date, ByVal Original_TRXAMNT As Decimal, ByVal Original_JRNENTRY As Integer, ByVal Original_DEX_ROW_ID As Integer) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(PP_Module,Short)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(PP_Record_Type,Short)
            If (PP_Document_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PP_Document_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(PP_Document_Number,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(PP_Sequencer,Integer)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(PPOFFSEQ,Integer)
            If (VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(DSTSQNUM,Integer)
            If (DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DSCRIPTN")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(DSCRIPTN,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(GLPOSTDT,Date)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(TRXAMNT,Decimal)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(JRNENTRY,Integer)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_PP_Module,Short)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_PP_Record_Type,Short)
            If (Original_PP_Document_Number Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PP_Document_Number")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_PP_Document_Number,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(Original_PP_Sequencer,Integer)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Original_PPOFFSEQ,Integer)
            If (Original_VCHRNMBR Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_VCHRNMBR")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(Original_VCHRNMBR,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Original_CNTRLTYP,Short)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(Original_DSTSQNUM,Integer)
            If (Original_DSCRIPTN Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DSCRIPTN")
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Original_DSCRIPTN,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_GLPOSTDT,Date)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_TRXAMNT,Decimal)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_JRNENTRY,Integer)
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_DEX_ROW_ID,Integer)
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
        Public Overloads Overridable Function Update(ByVal VCHRNMBR As String, ByVal CNTRLTYP As Short, ByVal DSTSQNUM As Integer, ByVal DSCRIPTN As String, ByVal TRXAMNT As Decimal, ByVal JRNENTRY As Integer, ByVal Original_PP_Module As Short, ByVal Original_PP_Record_Type As Short, ByVal Original_PP_Document_Number As String, ByVal Original_PP_Sequencer As Integer, ByVal Original_PPOFFSEQ As Integer, ByVal Original_VCHRNMBR As String, ByVal Original_CNTRLTYP As Short, ByVal Original_DSTSQNUM As Integer, ByVal Original_DSCRIPTN As String, ByVal Original_GLPOSTDT As Date, ByVal Original_TRXAMNT As Decimal, ByVal Original_JRNENTRY As Integer, ByVal Original_DEX_ROW_ID As Integer) As Integer
            Return Me.Update(Original_PP_Module, Original_PP_Record_Type, Original_PP_Document_Number, Original_PP_Sequencer, Original_PPOFFSEQ, VCHRNMBR, CNTRLTYP, DSTSQNUM, DSCRIPTN, Original_GLPOSTDT, TRXAMNT, JRNENTRY, Original_PP_Module, Original_PP_Record_Type, Original_PP_Document_Number, Original_PP_Sequencer, Original_PPOFFSEQ, Original_VCHRNMBR, Original_CNTRLTYP, Original_DSTSQNUM, Original_DSCRIPTN, Original_GLPOSTDT, Original_TRXAMNT, Original_JRNENTRY, Original_DEX_ROW_ID)
        End Function
    End Class
    
End Namespace
