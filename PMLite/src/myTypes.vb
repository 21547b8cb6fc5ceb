''' <summary>
''' The enumerations the PM Lite classes share. Values are the GP column values the code compares
''' them with: SOP and IV document types, distribution types, posting status bit numbers and the
''' TALROTO line sequence numbers of the header amounts (9001 to 9005).
''' </summary>
Namespace myTypes

    ''' <summary>SOP10100/SOP30200 SOPTYPE.</summary>
    Public Enum GPSOPTypes
        Quote = 1
        Order = 2
        Invoice = 3
        [Return] = 4
        BackOrder = 5
        FulfillmentOrder = 6
    End Enum

    ''' <summary>IV10000/IV10001 IVDOCTYP.</summary>
    Public Enum GPIVTypes
        Adjustment = 1
        Variance = 2
        Transfer = 3
    End Enum

    ''' <summary>SOP10102 DISTTYPE.</summary>
    Public Enum GPSopDistributionsTypes
        Sales = 1
        Trade = 6
        Freight = 7
        Misc = 8
        Taxes = 9
    End Enum

    ''' <summary>PM10100 DISTTYPE, as Deferrals.getPayableTALROTOSequenceFromGPDistributionType maps it.</summary>
    Public Enum GPPayablesDistribtutionTypes
        Tax = 4
        Purch = 6
        Trade = 7
        Misc = 8
        Freight = 9
    End Enum

    ''' <summary>GL transaction type (TRXTYPE).</summary>
    Public Enum GPGLTrxType
        Regular = 0
    End Enum

    ''' <summary>The tables a key line sequence number is probed in; the names select them by text.</summary>
    Public Enum TableTypes
        KEYS
        WORK
        OPEN
        HIST
    End Enum

    ''' <summary>PP000100/PP000101 PP_Module.</summary>
    Public Enum DeferralModule
        Payables = 1
        SalesOrderProcessing = 2
    End Enum

    ''' <summary>PP_Record_Type: SOP documents use their SOPTYPE, payables none.</summary>
    Public Enum DeferralRecordType
        None = 0
        SalesInvoice = 3
    End Enum

    ''' <summary>Batch sources of billing history: some are matched by name, some by number.</summary>
    Public Enum SourceTypes
        SOP_TrxInquiry = 1
        PM_TrxInquiry = 2
        TM_Entry = 3
        PayablesInquiry = 4
        NonLegalBilling = 5
    End Enum

    ''' <summary>TALROTO00401/TALROTO20000 CALLEDBY.</summary>
    Public Enum CalledByTypes
        InventoryTransactions = 1
        SalesOrderProcessing = 3
        SopInquiry = 4
        PayablesInquiry = 5
        GeneralLedger = 6
    End Enum

    ''' <summary>Key record RCRDTYPE of a sales line.</summary>
    Public Enum ReversalRecordTypes
        FullReversal = 1
        NoReversal = 2
    End Enum

    ''' <summary>TALROTO20000 SEQNUMBR of the lines made from header amounts.</summary>
    Public Enum TalrotoSequenceTypes
        None = 0
        PMTradeDiscount = 9001
        PMTax = 9002
        PMFreight = 9003
        PMMisc = 9004
        PMPurchase = 9005
    End Enum

    ''' <summary>Billing_Type of a job line.</summary>
    Public Enum BillingTypes
        Materials = 2
    End Enum

    ''' <summary>
    ''' PSTGSTUS and Account_Index_Array_14 bit numbers per module (Receivables to
    ''' Client_Trust_Funded), and the values of a new TALROTO00401 header.
    ''' </summary>
    Public Enum PostingStatus
        NoSend = 0
        NoVoid = 0
        PMLite_Trsnaction_Not_Ready = 0
        Receivables = 1
        TALROTOPosted = 1
        Payables = 2
        PayRoll = 3
        Client_Trust_Funded = 4
    End Enum

    ''' <summary>SOLRONOR Billing_Type values with their own posting rules.</summary>
    Public Enum SOLRONORBillingType
        Client_Trust_Funded = 3
        Dep_Lst_Cli_Pay = 5
    End Enum

End Namespace
