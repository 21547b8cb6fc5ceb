' Provides helpers for building Dynamics GP eConnect work. One helper turns an existing SQL Server
' connection string into one for eConnect, and another creates an empty eConnect serialization
' object from a class name passed as text. A third copies matching public properties from one
' object to another by reflection, and a fourth moves a batch date forward according to a numeric
' frequency code. The Shared helpers keep no state, and only initGPObjType calls another of them,
' so callers can use them in any order without creating an instance. An instance only stores the
' eConnect values below for whatever code sets and reads them.
Imports System.Data.SqlClient
Imports Microsoft.Dynamics.GP.eConnect
Imports System.Xml.Serialization
Imports System.IO
Imports Microsoft.Dynamics.GP.eConnect.Serialization
Imports TWO.ErrHandler
Imports TWO.Shared


Namespace SharedCode
''' <summary>
''' Declared Friend, so only code in the same assembly can use it. It mixes two independent halves:
''' instance properties that hold eConnect values, and Shared functions that never touch those
''' values.
''' </summary>
Friend Class eConnCls
#Region "Variables - Connection and File Strings"

    ''' <summary>
    ''' Holds an XmlSerializer supplied from outside. Nothing in this class creates one, so the
    ''' field stays Nothing until the Serializer property is set.
    ''' </summary>
    Private _serializer As XmlSerializer
    ''' <summary>
    ''' Error handler object from TWO.ErrHandler. It is stored only; no method here reports errors
    ''' through it, and the Shared methods throw their exceptions directly to the caller instead.
    ''' </summary>
    Private _errclass As TWO.ErrHandler.ErrHandler
    ''' <summary>
    ''' The eConnect document held for this instance. It starts as Nothing, and nothing in this
    ''' class fills it or serializes it.
    ''' </summary>
    Private _econnect As eConnectType
    ''' <summary>
    ''' File path text kept as given. No method in this class opens, writes or deletes a file at
    ''' this path.
    ''' </summary>
    Private _xmltempfile As String
    ''' <summary>
    ''' The eConnectMethods object for this instance. It is stored as a reference, so every holder
    ''' of that reference works on the same object.
    ''' </summary>
    Private _econn As eConnectMethods
    ''' <summary>
    ''' Schema text or path kept as given; nothing here loads or checks it.
    ''' </summary>
    Private _xsdschema As String
    Private _docnumber As String
    ''' <summary>
    ''' Connection string held per instance. It is separate from the string that econnConnection
    ''' builds, which is returned to the caller and never saved here.
    ''' </summary>
    Private _connectionstring As String


    ''' <summary>
    ''' A plain get and set pair with no checks: Nothing, an empty string or a repeated value is
    ''' stored exactly as passed.
    ''' </summary>
    Public Property DocNumber() As String
        Get
            Return _docnumber
        End Get
        Set(ByVal Value As String)
            _docnumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever was last stored. econnConnection does not read this property, so a caller
    ''' that wants the eConnect form must pass this value to that function and store the result
    ''' itself.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _connectionstring
        End Get
        Set(ByVal Value As String)
            _connectionstring = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the serializer by reference, so a setter and a later reader share the same
    ''' XmlSerializer object rather than copies.
    ''' </summary>
    Public Property Serializer() As XmlSerializer
        Get
            Return _serializer
        End Get
        Set(value As XmlSerializer)
            _serializer = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the error handler field. It accepts Nothing, and the class never checks whether a
    ''' handler has been set.
    ''' </summary>
    Public Property myErrCls() As ErrHandler
        Get
            Return _errclass
        End Get
        Set(ByVal value As ErrHandler)
            _errclass = value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the eConnectType held for this instance. Changes a caller makes to the
    ''' returned object are seen by every other holder of the same reference.
    ''' </summary>
    Public Property Econnect() As eConnectType
        Get
            Return _econnect
        End Get
        Set(ByVal value As eConnectType)
            _econnect = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the temporary file path text only. Setting it neither creates nor checks a file.
    ''' </summary>
    Public Property XmlTempFile() As String
        Get
            Return _xmltempfile
        End Get
        Set(ByVal value As String)
            _xmltempfile = value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the eConnectMethods instance, with no checks on the value.
    ''' </summary>
    Public Property eConn() As eConnectMethods
        Get
            Return _econn
        End Get
        Set(ByVal value As eConnectMethods)
            _econn = value
        End Set
    End Property

    ''' <summary>
    ''' Stores schema text or a path exactly as given; the value is never parsed or validated.
    ''' </summary>
    Public Property XsdSchema() As String
        Get
            Return _xsdschema
        End Get
        Set(ByVal value As String)
            _xsdschema = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Builds a new connection string that keeps only the server and database of the input. It sets
    ''' the user to eConnect, sets Persist Security Info to False, and appends Windows integrated
    ''' security. Any password, user, timeout or pooling keys in the input are left out. It returns
    ''' the new string and changes nothing on the instance.
    ''' </summary>
    Public Shared Function econnConnection(ByVal nConnectionString As String) As String
        ' Parsing the input through the builder means "Server", "Data Source" or "Address" in the
        ' input all resolve to the same key. A badly formed string or an unknown keyword makes the
        ' constructor throw ArgumentException, which propagates because there is no handler here.
        Dim sharedString As SqlConnectionStringBuilder = New SqlConnectionStringBuilder(nConnectionString)
        ' Starts from an empty builder, so only the keys set below appear in the result.
        Dim econnString As SqlConnectionStringBuilder = New SqlConnectionStringBuilder()
        Dim connectionString As String
        ' "Server" and "Database" are builder aliases. The output is therefore written with the
        ' canonical names Data Source and Initial Catalog, whatever spelling the input used.
        econnString("Server") = sharedString("Server")
        econnString("Database") = sharedString("Database")
        ' "User" is an alias for User ID, so the result always names the fixed eConnect user,
        ' whatever user the input had.
        econnString("User") = "eConnect"
        ' Written into the builder's output as Persist Security Info=False.
        econnString.PersistSecurityInfo = False
        ' The integrated security setting is joined on as raw text after the builder's string, not
        ' through the builder, so the builder never sees or normalizes it. For example, an input
        ' naming server S1 and database TWO gives a string with Data Source=S1, Initial
        ' Catalog=TWO, User ID=eConnect and Persist Security Info=False, followed by ;Integrated
        ' Security=SSPI.
        connectionString = econnString.ConnectionString & ";" & "Integrated Security=SSPI"

        Return connectionString
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns Object, and callers must cast the result to the class they
    ''' expect. It only forwards the name to initGpObjType2 and returns that result unchanged,
    ''' including Nothing for an unknown name.
    ''' </summary>
    Friend Shared Function initGPObjType(ByVal nGPObjType As String)
        Return initGpObjType2(nGPObjType)
    End Function

    ''' <summary>
    ''' Maps a class name given as text to a new, default-initialized instance of that eConnect
    ''' serialization class. Each call returns one new object, never an array or a shared instance.
    ''' For example, "GLTransactionType" returns a new GLTransactionType, and a name ending in
    ''' _Items… returns a single object of that item class, not a collection of them.
    ''' </summary>
    Friend Shared Function initGpObjType2(ByVal nGPObjType As String)
        ' Declared without a type, so it is Object and starts as Nothing. It is never assigned,
        ' which is why every name with no matching Case gives Nothing.
        Dim gpObj
        ' The name must match a Case string exactly, with no trimming. The first matching Case
        ' returns at once, so Case order only matters if a name appears more than once.
        Select Case nGPObjType
            ' The cases mix top-level …Type document classes with the ta… classes that appear
            ' inside them. Each one is requested by its own name, and this function does not nest
            ' one object in another.
            Case "AATrxDimCodeMaintType" : Return New AATrxDimCodeMaintType
            Case "eConnectProcessInfo" : Return New eConnectProcessInfo
            Case "taCreateComputerCheckLineInsert_ItemsTaCreateComputerCheckLineInsert" : Return New taCreateComputerCheckLineInsert_ItemsTaCreateComputerCheckLineInsert
            Case "UPRComputerTrxType" : Return New UPRComputerTrxType
            Case "taRequesterTrxDisabler_ItemsTaRequesterTrxDisabler" : Return New taRequesterTrxDisabler_ItemsTaRequesterTrxDisabler

            ' The UPR…Type classes and their ta… pieces follow one pattern: each name creates only
            ' the class it spells.
            Case "taCreatePayrollBatchHeaderInsert" : Return New taCreatePayrollBatchHeaderInsert
            Case "taCreateManualCheckHeaderInsert" : Return New taCreateManualCheckHeaderInsert
            Case "taCreateManualCheckLineInsert_ItemsTaCreateManualCheckLineInsert" : Return New taCreateManualCheckLineInsert_ItemsTaCreateManualCheckLineInsert
            Case "UPRManualTrxType" : Return New UPRManualTrxType
            Case "taCreateEmployeeLocalTax" : Return New taCreateEmployeeLocalTax
            Case "UPRCreateEmployeeLocalTaxType" : Return New UPRCreateEmployeeLocalTaxType
            Case "taCreateLocalTaxDetail_ItemsTaCreateLocalTaxDetail" : Return New taCreateLocalTaxDetail_ItemsTaCreateLocalTaxDetail
            Case "taCreateLocalTax" : Return New taCreateLocalTax
            Case "UPRCreateLocalTaxType" : Return New UPRCreateLocalTaxType
            Case "taCreateEmployeeBenefitBasedOnPayDedCodes_ItemsTaCreateEmployeeBenefitBasedOnPayDedCodes" : Return New taCreateEmployeeBenefitBasedOnPayDedCodes_ItemsTaCreateEmployeeBenefitBasedOnPayDedCodes
            Case "taCreateEmployeeBenefit" : Return New taCreateEmployeeBenefit
            Case "UPRCreateEmployeeBenefitType" : Return New UPRCreateEmployeeBenefitType
            Case "taCreateEmployeeDeductionBasedOnPayCodes_ItemsTaCreateEmployeeDeductionBasedOnPayCodes" : Return New taCreateEmployeeDeductionBasedOnPayCodes_ItemsTaCreateEmployeeDeductionBasedOnPayCodes
            Case "taCreateEmployeeDeduction" : Return New taCreateEmployeeDeduction
            Case "UPRCreateEmployeeDeductionType" : Return New UPRCreateEmployeeDeductionType
            Case "taCreateEmployeePayCode" : Return New taCreateEmployeePayCode
            Case "UPRCreateEmployeePayCodeType" : Return New UPRCreateEmployeePayCodeType
            Case "taCreateEmployeeStateTax" : Return New taCreateEmployeeStateTax
            Case "UPRCreateEmployeeStateTaxType" : Return New UPRCreateEmployeeStateTaxType
            Case "taCreateEmployeeTax" : Return New taCreateEmployeeTax
            Case "UPRCreateEmployeeTaxType" : Return New UPRCreateEmployeeTaxType
            Case "taCreateEmployeeAddress" : Return New taCreateEmployeeAddress
            Case "UPRCreateEmployeeAddressType" : Return New UPRCreateEmployeeAddressType
            Case "taDeleteEmployee" : Return New taDeleteEmployee
            Case "UPRDeleteEmployeeType" : Return New UPRDeleteEmployeeType
            Case "taCreateEmployee" : Return New taCreateEmployee
            Case "UPRCreateEmployeeType" : Return New UPRCreateEmployeeType
            Case "taCreateEmployeeClass" : Return New taCreateEmployeeClass
            Case "UPRCreateEmployeeClassType" : Return New UPRCreateEmployeeClassType
            Case "taCreateBenefitBasedOnPayDedCodes_ItemsTaCreateBenefitBasedOnPayDedCodes" : Return New taCreateBenefitBasedOnPayDedCodes_ItemsTaCreateBenefitBasedOnPayDedCodes
            Case "taCreateBenefit" : Return New taCreateBenefit
            Case "UPRCreateBenefitType" : Return New UPRCreateBenefitType
            Case "taCreatePayCode" : Return New taCreatePayCode
            Case "UPRCreatePayCodeType" : Return New UPRCreatePayCodeType
            Case "taCreateShiftCode" : Return New taCreateShiftCode
            Case "UPRCreateShiftCodeType" : Return New UPRCreateShiftCodeType
            Case "taCreateWorkersCompensationCode" : Return New taCreateWorkersCompensationCode
            Case "UPRCreateWorker_CompensationCodeType" : Return New UPRCreateWorker_CompensationCodeType
            Case "taCreateSupervisor" : Return New taCreateSupervisor
            Case "UPRCreateSupervisorType" : Return New UPRCreateSupervisorType
            Case "taCreatePosition" : Return New taCreatePosition
            Case "UPRCreatePositionType" : Return New UPRCreatePositionType
            Case "taCreateLocation" : Return New taCreateLocation
            Case "UPRCreateLocationType" : Return New UPRCreateLocationType
            Case "taCreateDepartment" : Return New taCreateDepartment
            Case "UPRCreateDepartmentType" : Return New UPRCreateDepartmentType
            Case "taCreateDeductionBasedOnPayCodes_ItemsTaCreateDeductionBasedOnPayCodes" : Return New taCreateDeductionBasedOnPayCodes_ItemsTaCreateDeductionBasedOnPayCodes
            Case "taCreateDeduction" : Return New taCreateDeduction
            Case "UPRCreateDeductionType" : Return New UPRCreateDeductionType
            ' The FA…Type classes and their ta… classes follow the same one-name, one-object
            ' pattern.
            Case "taCreateAssetUserData" : Return New taCreateAssetUserData
            Case "FACreateAssetUserDataType" : Return New FACreateAssetUserDataType
            Case "taCreateAssetID" : Return New taCreateAssetID
            Case "FACreateAssetIDType" : Return New FACreateAssetIDType
            Case "taCreateAssetLease" : Return New taCreateAssetLease
            Case "FACreateAssetLeaseType" : Return New FACreateAssetLeaseType
            Case "taCreateAssetInsurance" : Return New taCreateAssetInsurance
            Case "FACreateAssetInsuranceType" : Return New FACreateAssetInsuranceType
            Case "taCreateBookClass" : Return New taCreateBookClass
            Case "FACreateBookClassType" : Return New FACreateBookClassType
            Case "taCreateStructure" : Return New taCreateStructure
            Case "FACreateStructureType" : Return New FACreateStructureType
            Case "taCreateRetirementCode" : Return New taCreateRetirementCode
            Case "FACreateRetirementCodeType" : Return New FACreateRetirementCodeType
            Case "taCreateLeaseCompany" : Return New taCreateLeaseCompany
            Case "FACreateLeaseCompanyType" : Return New FACreateLeaseCompanyType
            Case "taCreateAccountGroup" : Return New taCreateAccountGroup
            Case "FACreateAccountGroupType" : Return New FACreateAccountGroupType
            Case "taCreatePhysicalLocationID" : Return New taCreatePhysicalLocationID
            Case "FACreatePhysicalLocationIDType" : Return New FACreatePhysicalLocationIDType
            Case "taCreateBookID" : Return New taCreateBookID
            Case "FACreateBookIDType" : Return New FACreateBookIDType
            Case "taCreateLocationID" : Return New taCreateLocationID
            Case "FACreateLocationIDType" : Return New FACreateLocationIDType
            Case "taCreateAssetClassID" : Return New taCreateAssetClassID
            Case "FACreateAssetClassIDType" : Return New FACreateAssetClassIDType
            Case "taCreateInsuranceClassID" : Return New taCreateInsuranceClassID
            Case "FACreateInsuranceClassIDType" : Return New FACreateInsuranceClassIDType
            ' The FS documents have several child item classes each, such as master, line and
            ' line-serial. Each child item class must be requested separately.
            Case "taFSEquipmentMaster" : Return New taFSEquipmentMaster
            Case "taFSEquipmentReading_ItemsTaFSEquipmentReading" : Return New taFSEquipmentReading_ItemsTaFSEquipmentReading
            Case "FSEquipmentType" : Return New FSEquipmentType
            Case "taFSRMAMaster" : Return New taFSRMAMaster
            Case "taFSRMALine_ItemsTaFSRMALine" : Return New taFSRMALine_ItemsTaFSRMALine
            Case "taFSRMALineSerial_ItemsTaFSRMALineSerial" : Return New taFSRMALineSerial_ItemsTaFSRMALineSerial
            Case "FSRMAType" : Return New FSRMAType
            Case "taFSRTVMaster" : Return New taFSRTVMaster
            Case "taFSRTVLine_ItemsTaFSRTVLine" : Return New taFSRTVLine_ItemsTaFSRTVLine
            Case "taFSRTVLineSerial_ItemsTaFSRTVLineSerial" : Return New taFSRTVLineSerial_ItemsTaFSRTVLineSerial
            Case "FSRTVType" : Return New FSRTVType
            Case "taFSServiceCallMaster" : Return New taFSServiceCallMaster
            Case "taFSServiceCallCodesEquipment_ItemsTaFSServiceCallCodesEquipment" : Return New taFSServiceCallCodesEquipment_ItemsTaFSServiceCallCodesEquipment
            Case "taFSServiceCallLine_ItemsTaFSServiceCallLine" : Return New taFSServiceCallLine_ItemsTaFSServiceCallLine
            Case "taFSServiceCallLineSerial_ItemsTaFSServiceCallLineSerial" : Return New taFSServiceCallLineSerial_ItemsTaFSServiceCallLineSerial
            Case "FSServiceCallType" : Return New FSServiceCallType
            Case "PAProjectBudgetMasterType" : Return New PAProjectBudgetMasterType
            Case "taPAProjectBudgetMaster_ItemsTaPAProjectBudgetMaster" : Return New taPAProjectBudgetMaster_ItemsTaPAProjectBudgetMaster
            'Project Fee Types
            Case "PAProjectFeesType" : Return New PAProjectFeesType
            Case "taPAProjectFeeSchedule_ItemsTaPAProjectFeeSchedule" : Return New taPAProjectFeeSchedule_ItemsTaPAProjectFeeSchedule
            Case "taPAProjectFee_ItemsTaPAProjectFee" : Return New taPAProjectFee_ItemsTaPAProjectFee
            'Project Equipment types
            Case "PAProjectEquipmentListType" : Return New PAProjectEquipmentListType
            Case "taPAProjectEquip_ItemsTaPAProjectEquip" : Return New taPAProjectEquip_ItemsTaPAProjectEquip
            'Project Access types
            Case "PAProjectAccessListType" : Return New PAProjectAccessListType
            Case "taPAProjectAccess_ItemsTaPAProjectAccess" : Return New taPAProjectAccess_ItemsTaPAProjectAccess

            'Project billing cycles
            Case "PAProjectBillingCyclesType" : Return New PAProjectBillingCyclesType
            Case "taPAProjectBillingCycle_ItemsTaPAProjectBillingCycle" : Return New taPAProjectBillingCycle_ItemsTaPAProjectBillingCycle

            ' Projects
            Case "PAProjectsType" : Return New PAProjectsType
            Case "taPAProjects_ItemsTaPAProjects" : Return New taPAProjects_ItemsTaPAProjects

            'Accounts setup
            Case "taPAAccountsSetup_ItemsTaPAAccountsSetup" : Return New taPAAccountsSetup_ItemsTaPAAccountsSetup
            Case "PAAccountsSetupType" : Return New PAAccountsSetupType

            'Contract Billing cycle
            Case "PAContractBillingCycleType" : Return New PAContractBillingCycleType
            Case "taPAContractBillingCycle_ItemsTaPAContractBillingCycle" : Return New taPAContractBillingCycle_ItemsTaPAContractBillingCycle

            'Contracts
            Case "taPAContracts" : Return New taPAContracts
            Case "PAContractsType" : Return New PAContractsType

            ' Equipment Log
            Case "taPAEquipLogHdrInsert" : Return New taPAEquipLogHdrInsert
            Case "taPAEquipLogLineInsert_ItemsTaPAEquipLogLineInsert" : Return New taPAEquipLogLineInsert_ItemsTaPAEquipLogLineInsert
            Case "PAEquipmentLogTransactionType" : Return New PAEquipmentLogTransactionType

            'Change Orders
            Case "taPAChangeOrderEntryHdr" : Return New taPAChangeOrderEntryHdr
            Case "taPAChangeOrderEntryFeeHeader_ItemsTaPAChangeOrderEntryFeeHeader" : Return New taPAChangeOrderEntryFeeHeader_ItemsTaPAChangeOrderEntryFeeHeader
            Case "taPAChangeOrderEntryFeeDetail_ItemsTaPAChangeOrderEntryFeeDetail" : Return New taPAChangeOrderEntryFeeDetail_ItemsTaPAChangeOrderEntryFeeDetail
            Case "taPAChangeOrderEntryFeeSchedule_ItemsTaPAChangeOrderEntryFeeSchedule" : Return New taPAChangeOrderEntryFeeSchedule_ItemsTaPAChangeOrderEntryFeeSchedule
            Case "taPAChangeOrderEntryBudget_ItemsTaPAChangeOrderEntryBudget" : Return New taPAChangeOrderEntryBudget_ItemsTaPAChangeOrderEntryBudget
            Case "PAChangeOrderType" : Return New PAChangeOrderType

            ' Misc Log
            Case "taPAMiscLogHdrInsert" : Return New taPAMiscLogHdrInsert
            Case "taPAMiscLogLineInsert_ItemsTaPAMiscLogLineInsert" : Return New taPAMiscLogLineInsert_ItemsTaPAMiscLogLineInsert
            Case "PAMiscLogExpenseType" : Return New PAMiscLogExpenseType

            'Time Sheets
            Case "taPATimeSheetHdrInsert" : Return New taPATimeSheetHdrInsert
            Case "taPATimeSheetLineInsert_ItemsTaPATimeSheetLineInsert" : Return New taPATimeSheetLineInsert_ItemsTaPATimeSheetLineInsert
            Case "PATimeSheetsType" : Return New PATimeSheetsType

            'Employee Expenses
            Case "taPAEmpExpenseHdrInsert" : Return New taPAEmpExpenseHdrInsert
            Case "taPAEmpExpenseTaxInsert_ItemsTaPAEmpExpenseTaxInsert" : Return New taPAEmpExpenseTaxInsert_ItemsTaPAEmpExpenseTaxInsert
            Case "taPAEmpExpenseLineInsert_ItemsTaPAEmpExpenseLineInsert" : Return New taPAEmpExpenseLineInsert_ItemsTaPAEmpExpenseLineInsert
            Case "PAEmployeeExpenseType" : Return New PAEmployeeExpenseType

            ' Adding a class means writing its name both in the string and after New. A typo in
            ' the string alone makes that name return Nothing, and the compiler cannot catch it.
            Case "taUpdateCreateVendorRcd" : Return New taUpdateCreateVendorRcd
            Case "taCreateVendorAddress_ItemsTaCreateVendorAddress" : Return New taCreateVendorAddress_ItemsTaCreateVendorAddress
            Case "RQeConnectOutType" : Return New RQeConnectOutType

            Case "taCreateAccountCurrencies" : Return New taCreateAccountCurrencies
            Case "GLCreateAccountCurrenciesType" : Return New GLCreateAccountCurrenciesType

            Case "taCreateAccountCategory" : Return New taCreateAccountCategory
            Case "GLCreateAccountCategoryType" : Return New GLCreateAccountCategoryType
            Case "taCreateCheckbook" : Return New taCreateCheckbook
            Case "GLCheckbookMasterType" : Return New GLCheckbookMasterType
            Case "taGLTransactionHeaderInsert" : Return New taGLTransactionHeaderInsert
            Case "taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert" : Return New taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert
            Case "GLTransactionType" : Return New GLTransactionType


            ' These two are used by more than one type of Analytical Account transaction
            ' They can listed once because they are ONLY used for a set distribution
            ' They are used within the Analytical Accounts Of DI tables and inside of Analytical accounts
            Case "taAnalyticsDistribution_ItemsTaAnalyticsDistribution" : Return New taAnalyticsDistribution_ItemsTaAnalyticsDistribution
            Case "taMdaUpdate_ItemsTaMdaUpdate" : Return New taMdaUpdate_ItemsTaMdaUpdate
            Case "GLAccountType" : Return New GLAccountType

            Case "taUpdateCreateAccountRcd" : Return New taUpdateCreateAccountRcd
            Case "taCreateVariableAllocationAccountRcd_ItemsTaCreateVariableAllocationAccountRcd" : Return New taCreateVariableAllocationAccountRcd_ItemsTaCreateVariableAllocationAccountRcd
            Case "taCreateFixedAllocationAccountRcd_ItemsTaCreateFixedAllocationAccountRcd" : Return New taCreateFixedAllocationAccountRcd_ItemsTaCreateFixedAllocationAccountRcd
            Case "GLVariableAllocationAccountType" : Return New GLVariableAllocationAccountType
            Case "GLFixedAllocationAccountType" : Return New GLFixedAllocationAccountType

            ' The IV transfer and transaction groups each list a header class, multibin, line, lot
            ' and serial item classes, and the wrapper …Type. Each of these is created on its own.
            Case "taCreateIVItemClass" : Return New taCreateIVItemClass
            Case "IVCreateIVItemClassType" : Return New IVCreateIVItemClassType
            Case "IVInventoryItemSiteType" : Return New IVInventoryItemSiteType
            Case "taItemSite_ItemsTaItemSite" : Return New taItemSite_ItemsTaItemSite
            Case "taCreateSiteBin" : Return New taCreateSiteBin
            Case "IVCreateSiteBinType" : Return New IVCreateSiteBinType
            Case "taCreatePlanner" : Return New taCreatePlanner
            Case "IVCreatePlannerType" : Return New IVCreatePlannerType
            Case "taCreateLotCategory" : Return New taCreateLotCategory
            Case "IVLotCategoryType" : Return New IVLotCategoryType
            Case "IVVendorItemType" : Return New IVVendorItemType
            Case "taCreateItemVendors_ItemsTaCreateItemVendors" : Return New taCreateItemVendors_ItemsTaCreateItemVendors
            Case "taCreateInventorySite" : Return New taCreateInventorySite
            Case "IVInventorySiteType" : Return New IVInventorySiteType
            Case "IVCreateItemPriceListType" : Return New IVCreateItemPriceListType
            Case "taIVCreateItemPriceListLine_ItemsTaIVCreateItemPriceListLine" : Return New taIVCreateItemPriceListLine_ItemsTaIVCreateItemPriceListLine
            Case "taIVCreateItemPriceListHeader" : Return New taIVCreateItemPriceListHeader
            Case "taIVCreateUOFMScheduleHeader" : Return New taIVCreateUOFMScheduleHeader
            Case "taIVCreateUOFMScheduleLine_ItemsTaIVCreateUOFMScheduleLine" : Return New taIVCreateUOFMScheduleLine_ItemsTaIVCreateUOFMScheduleLine
            Case "IVCreateUOFMScheduleType" : Return New IVCreateUOFMScheduleType
            Case "taIVCreatePriceGroup" : Return New taIVCreatePriceGroup
            Case "IVCreatePriceGroupType" : Return New IVCreatePriceGroupType
            Case "taIVCreatePriceLevel" : Return New taIVCreatePriceLevel
            Case "IVCreatePriceLevelType" : Return New IVCreatePriceLevelType
            Case "taIVMultibinBinToBinTransfer" : Return New taIVMultibinBinToBinTransfer
            Case "IVMultibinBinToBinTransferType" : Return New IVMultibinBinToBinTransferType
            Case "IVCreateItemCurrencyType" : Return New IVCreateItemCurrencyType
            Case "taUpdateCreateItemCurrencyRcd_ItemsTaUpdateCreateItemCurrencyRcd" : Return New taUpdateCreateItemCurrencyRcd_ItemsTaUpdateCreateItemCurrencyRcd
            Case "taIVTransferHeaderInsert" : Return New taIVTransferHeaderInsert
            Case "taIVTransferMultiBinInsert_ItemsTaIVTransferMultiBinInsert" : Return New taIVTransferMultiBinInsert_ItemsTaIVTransferMultiBinInsert
            Case "taIVTransferLineInsert_ItemsTaIVTransferLineInsert" : Return New taIVTransferLineInsert_ItemsTaIVTransferLineInsert
            Case "taIVTransferLotInsert_ItemsTaIVTransferLotInsert" : Return New taIVTransferLotInsert_ItemsTaIVTransferLotInsert
            Case "taIVTransferSerialInsert_ItemsTaIVTransferSerialInsert" : Return New taIVTransferSerialInsert_ItemsTaIVTransferSerialInsert
            Case "IVInventoryTransferType" : Return New IVInventoryTransferType

            Case "taUpdateCreateItemRcd" : Return New taUpdateCreateItemRcd
            Case "taIVTransactionHeaderInsert" : Return New taIVTransactionHeaderInsert
            Case "taIVTransactionMultiBinInsert_ItemsTaIVTransactionMultiBinInsert" : Return New taIVTransactionMultiBinInsert_ItemsTaIVTransactionMultiBinInsert
            Case "taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert" : Return New taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert
            Case "taIVTransactionLotInsert_ItemsTaIVTransactionLotInsert" : Return New taIVTransactionLotInsert_ItemsTaIVTransactionLotInsert
            Case "taIVTransactionSerialInsert_ItemsTaIVTransactionSerialInsert" : Return New taIVTransactionSerialInsert_ItemsTaIVTransactionSerialInsert
            Case "IVInventoryTransactionType" : Return New IVInventoryTransactionType
            Case "taCreateKitItemRcd_ItemsTaCreateKitItemRcd" : Return New taCreateKitItemRcd_ItemsTaCreateKitItemRcd

            Case "IVItemMasterType" : Return New IVItemMasterType

            Case "taCreateBuyer" : Return New taCreateBuyer
            Case "PMCreateBuyerType" : Return New PMCreateBuyerType
            Case "taPMManualCheck" : Return New taPMManualCheck
            Case "PMManualCheckType" : Return New PMManualCheckType

            Case "taPMDistribution_ItemsTaPMDistribution" : Return New taPMDistribution_ItemsTaPMDistribution
            Case "taPMSchedPmnts" : Return New taPMSchedPmnts
            Case "PMScheduledPaymentsType" : Return New PMScheduledPaymentsType
            Case "taUpdateCreatePAVendorRcd" : Return New taUpdateCreatePAVendorRcd
            Case "PMVendorMasterType" : Return New PMVendorMasterType
            Case "PMVendorAddressType" : Return New PMVendorAddressType


            Case "taPMTransactionInsert" : Return New taPMTransactionInsert
            Case "taPMTransactionTaxInsert_ItemsTaPMTransactionTaxInsert" : Return New taPMTransactionTaxInsert_ItemsTaPMTransactionTaxInsert
            Case "PMTransactionType" : Return New PMTransactionType
            ' The POP names are matched the same way. For example, "taPoLine_ItemsTaPoLine"
            ' creates a single line item, not a purchase order with lines attached.
            Case "taPOPMapSites" : Return New taPOPMapSites
            Case "POPMapSitesType" : Return New POPMapSitesType
            Case "taPopRemoveSopLink" : Return New taPopRemoveSopLink
            Case "POPtoSOPLinkRemoveType" : Return New POPtoSOPLinkRemoveType
            Case "taPopPoDelete" : Return New taPopPoDelete
            Case "POPDocumentDeleteType" : Return New POPDocumentDeleteType
            Case "taPopPoVoid" : Return New taPopPoVoid
            Case "POPDocumentVoidType" : Return New POPDocumentVoidType
            Case "taPopRcptHdrInsert" : Return New taPopRcptHdrInsert
            Case "taPopRctUserDefined" : Return New taPopRctUserDefined
            Case "taPopRcptMultiBin_ItemsTaPopRcptMultiBin" : Return New taPopRcptMultiBin_ItemsTaPopRcptMultiBin
            Case "taPopRcptLineInsert_ItemsTaPopRcptLineInsert" : Return New taPopRcptLineInsert_ItemsTaPopRcptLineInsert
            Case "taPopRcptSerialInsert_ItemsTaPopRcptSerialInsert" : Return New taPopRcptSerialInsert_ItemsTaPopRcptSerialInsert
            Case "taPopRcptLotInsert_ItemsTaPopRcptLotInsert" : Return New taPopRcptLotInsert_ItemsTaPopRcptLotInsert
            Case "POPReceivingsType" : Return New POPReceivingsType
            Case "taPopRcptLineTaxInsert_ItemsTaPopRcptLineTaxInsert" : Return New taPopRcptLineTaxInsert_ItemsTaPopRcptLineTaxInsert
            Case "taPopDistribution_ItemsTaPopDistribution" : Return New taPopDistribution_ItemsTaPopDistribution
            Case "taPopEnterMatchInvHdr" : Return New taPopEnterMatchInvHdr
            Case "taPopEnterMatchInvToShpMultiLine_ItemsTaPopEnterMatchInvToShpMultiLine" : Return New taPopEnterMatchInvToShpMultiLine_ItemsTaPopEnterMatchInvToShpMultiLine
            Case "taPopEnterMatchInvLine_ItemsTaPopEnterMatchInvLine" : Return New taPopEnterMatchInvLine_ItemsTaPopEnterMatchInvLine
            Case "POPEnterMatchInvoiceType" : Return New POPEnterMatchInvoiceType
            Case "taPoHdr" : Return New taPoHdr
            Case "taPoLine_ItemsTaPoLine" : Return New taPoLine_ItemsTaPoLine
            Case "taPopIvcTaxInsert_ItemsTaPopIvcTaxInsert" : Return New taPopIvcTaxInsert_ItemsTaPopIvcTaxInsert
            Case "POPTransactionType" : Return New POPTransactionType

            ' The customer, SOP, SM, LB, CMP, RM and BR groups below all follow the same pattern,
            ' so an unknown or misspelled name in any of them gives Nothing.
            Case "taUpdateCreateCustomerRcd" : Return New taUpdateCreateCustomerRcd
            Case "taCreateCustomerAddress_ItemsTaCreateCustomerAddress" : Return New taCreateCustomerAddress_ItemsTaCreateCustomerAddress
            Case "taSopDeleteDocument" : Return New taSopDeleteDocument
            Case "SOPDeleteDocumentType" : Return New SOPDeleteDocumentType
            Case "SOPDistributionsType" : Return New SOPDistributionsType
            Case "taSopDistribution_ItemsTaSopDistribution" : Return New taSopDistribution_ItemsTaSopDistribution
            Case "taSopLineDelete" : Return New taSopLineDelete
            Case "SOPDeleteLineType" : Return New SOPDeleteLineType
            Case "SOPProcessHoldType" : Return New SOPProcessHoldType
            Case "taSopUpdateCreateProcessHold" : Return New taSopUpdateCreateProcessHold
            Case "taCreateProcessHold" : Return New taCreateProcessHold
            Case "SOPProcessHoldMasterType" : Return New SOPProcessHoldMasterType
            Case "taSopVoidDocument" : Return New taSopVoidDocument
            Case "SOPVoidDocumentType" : Return New SOPVoidDocumentType
            Case "SOPtoPOPTransactionType" : Return New SOPtoPOPTransactionType
            Case "taSopToPopLink" : Return New taSopToPopLink


            Case "SOPLineComponentType" : Return New SOPLineComponentType
            Case "taSopLineIvcInsertComponent_ItemsTaSopLineIvcInsertComponent" : Return New taSopLineIvcInsertComponent_ItemsTaSopLineIvcInsertComponent
            Case "SOPSerialType" : Return New SOPSerialType
            Case "taSopSerial_ItemsTaSopSerial" : Return New taSopSerial_ItemsTaSopSerial
            Case "taCreateSOPTrackingInfo" : Return New taCreateSOPTrackingInfo
            Case "taSopHdrIvcInsert" : Return New taSopHdrIvcInsert
            Case "taSopMultiBin_ItemsTaSopMultiBin" : Return New taSopMultiBin_ItemsTaSopMultiBin
            Case "taSopUserDefined" : Return New taSopUserDefined
            Case "taCreateSopPaymentInsertRecord_ItemsTaCreateSopPaymentInsertRecord" : Return New taCreateSopPaymentInsertRecord_ItemsTaCreateSopPaymentInsertRecord
            Case "taSopLineIvcTaxInsert_ItemsTaSopLineIvcTaxInsert" : Return New taSopLineIvcTaxInsert_ItemsTaSopLineIvcTaxInsert
            Case "taSopCommissions_ItemsTaSopCommissions" : Return New taSopCommissions_ItemsTaSopCommissions
            Case "taSopTrackingNum_ItemsTaSopTrackingNum" : Return New taSopTrackingNum_ItemsTaSopTrackingNum
            Case "taSopLineIvcInsert_ItemsTaSopLineIvcInsert" : Return New taSopLineIvcInsert_ItemsTaSopLineIvcInsert
            Case "taSopLotAuto_ItemsTaSopLotAuto" : Return New taSopLotAuto_ItemsTaSopLotAuto
            Case "SOPTransactionType" : Return New SOPTransactionType

            Case "SMMdaType" : Return New SMMdaType
            Case "taCreateUpdateBatchHeaderRcd" : Return New taCreateUpdateBatchHeaderRcd
            Case "SMTransactionBatchType" : Return New SMTransactionBatchType
            Case "taCreateLockboxBankDetails" : Return New taCreateLockboxBankDetails
            Case "LBCreateLockboxBankDetailsType" : Return New LBCreateLockboxBankDetailsType
            Case "taCreateLockbox" : Return New taCreateLockbox
            Case "LBCreateLockboxType" : Return New LBCreateLockboxType

            Case "CMPInternetAddressType" : Return New CMPInternetAddressType
            Case "taCreateShippingMethod" : Return New taCreateShippingMethod
            Case "CMPShippingMethodType" : Return New CMPShippingMethodType
            Case "taCreateCreditCard" : Return New taCreateCreditCard
            Case "CMPCreditCardType" : Return New CMPCreditCardType
            Case "taUpdateCreateCountryCode" : Return New taUpdateCreateCountryCode
            Case "CMPCreateCountryType" : Return New CMPCreateCountryType
            Case "taCreateBank" : Return New taCreateBank
            Case "CMPCreateBankType" : Return New CMPCreateBankType

            Case "taCreateTerritory" : Return New taCreateTerritory
            Case "RMTerritoryMasterType" : Return New RMTerritoryMasterType
            Case "taCreateSalesperson" : Return New taCreateSalesperson
            Case "RMSalespersonMasterType" : Return New RMSalespersonMasterType
            Case "taCreateProspect" : Return New taCreateProspect
            Case "RMProspectMasterType" : Return New RMProspectMasterType
            Case "taDeleteCustomerAddress" : Return New taDeleteCustomerAddress
            Case "RMDeleteCustomerAddressType" : Return New RMDeleteCustomerAddressType
            Case "RMCustomerAddressType" : Return New RMCustomerAddressType

            Case "RMParentIDChildType" : Return New RMParentIDChildType
            Case "taParentIDChild_ItemsTaParentIDChild" : Return New taParentIDChild_ItemsTaParentIDChild
            Case "RMCreateParentIDType" : Return New RMCreateParentIDType
            Case "taCreateParentID" : Return New taCreateParentID

            Case "RMCustomerMasterType" : Return New RMCustomerMasterType
            Case "taCreateCustomerClass" : Return New taCreateCustomerClass
            Case "RMCustomerClassType" : Return New RMCustomerClassType
            Case "taCreateCustomerItems_ItemsTaCreateCustomerItems" : Return New taCreateCustomerItems_ItemsTaCreateCustomerItems
            Case "RMCreateCustomerItemsType" : Return New RMCreateCustomerItemsType
            Case "taDeleteSalespersonRcd" : Return New taDeleteSalespersonRcd
            Case "RMDeleteSalespersonType" : Return New RMDeleteSalespersonType
            Case "taDeleteCustomerRcd" : Return New taDeleteCustomerRcd
            Case "RMDeleteCustomerType" : Return New RMDeleteCustomerType

            Case "taRMUnapplyTransaction" : Return New taRMUnapplyTransaction
            Case "RMUnapplyTransactionType" : Return New RMUnapplyTransactionType
            Case "taRMVoidTransaction" : Return New taRMVoidTransaction
            Case "RMVoidTransactionType" : Return New RMVoidTransactionType

            Case "taRMSchedPmnts" : Return New taRMSchedPmnts
            Case "RMScheduledPaymentsType" : Return New RMScheduledPaymentsType
            Case "taRMApply" : Return New taRMApply
            Case "RMApplyType" : Return New RMApplyType

            Case "taRMTransaction" : Return New taRMTransaction
            Case "taRMTransactionTaxInsert_ItemsTaRMTransactionTaxInsert" : Return New taRMTransactionTaxInsert_ItemsTaRMTransactionTaxInsert
            Case "taRMCommissions_ItemsTaRMCommissions" : Return New taRMCommissions_ItemsTaRMCommissions
            Case "RMTransactionType" : Return New RMTransactionType
            Case "taRMDistribution_ItemsTaRMDistribution" : Return New taRMDistribution_ItemsTaRMDistribution
            Case "taRMCashReceiptInsert" : Return New taRMCashReceiptInsert
            Case "RMCashReceiptsType" : Return New RMCashReceiptsType

            Case "taBRBankTransactionVoid" : Return New taBRBankTransactionVoid
            Case "BRBankTransactionVoidType" : Return New BRBankTransactionVoidType
            Case "taBRBankTransactionDist_ItemsTaBRBankTransactionDist" : Return New taBRBankTransactionDist_ItemsTaBRBankTransactionDist
            Case "taBRBankTransactionHeader" : Return New taBRBankTransactionHeader
            Case "BRBankTransactionType" : Return New BRBankTransactionType
            Case "BRPostBankDepositsType" : Return New BRPostBankDepositsType
            Case "taBRPostBankDeposits" : Return New taBRPostBankDeposits
            Case "taBRDeleteBankDeposits" : Return New taBRDeleteBankDeposits
            Case "BRDeleteBankDepositsType" : Return New BRDeleteBankDepositsType
            Case "taBRBankDepositsHeader" : Return New taBRBankDepositsHeader
            Case "taBRBankDepositsLine_ItemsTaBRBankDepositsLine" : Return New taBRBankDepositsLine_ItemsTaBRBankDepositsLine
            Case "BRBankDepositsType" : Return New BRBankDepositsType
            ' Placed last, away from AATrxDimCodeMaintType at the top. Its position makes no
            ' difference to lookup, since each call returns at its first match.
            Case "taAATrxDimCodeMaint" : Return New taAATrxDimCodeMaint
        End Select
        ' Reached only when no Case matched, and it returns Nothing. A caller that uses the result
        ' without checking will get a NullReferenceException on first member access.
        Return gpObj
    End Function
    ''' <summary>
    ''' Copies the value of each public property on srcObj to a property with the same name on
    ''' destObj, looked up by reflection. The two objects may be of different types. Properties
    ''' named ConnCls and CompanyDataContext are skipped, so destObj keeps its own values for those.
    ''' A null srcObj or destObj throws NullReferenceException.
    ''' </summary>
    Friend Shared Sub cloneProperties(ByVal srcObj As Object, ByVal destObj As Object)
        Dim pi As System.Reflection.PropertyInfo = Nothing
        ' GetProperties with no binding flags returns the public instance and static properties of
        ' srcObj's runtime type, not just those of its declared type, so a derived object copies
        ' its extra properties too.
        For Each pi In srcObj.GetType.GetProperties
            ' The two branches with no body are how those names are skipped. Any other property
            ' falls through to the copy below.
            If pi.Name.Trim = "ConnCls" Then
            ElseIf pi.Name.Trim = "CompanyDataContext" Then
            Else
                ' The destination property is found by name only, ignoring its type. If destObj
                ' has more than one public property with that name, for example overloaded
                ' indexers, GetProperty throws AmbiguousMatchException.
                Dim piDestObj As System.Reflection.PropertyInfo = destObj.GetType.GetProperty(pi.Name.Trim)
                ' A source property with no counterpart on destObj is passed over silently. For
                ' example, copying an object with properties A, B and C into one that has only A
                ' and C sets A and C and ignores B.
                If IsNothing(piDestObj) = False Then
                    ' Assigns the value itself, so reference-type values such as arrays and child
                    ' objects end up shared by both objects rather than duplicated. A destination
                    ' with no setter or of an incompatible type throws ArgumentException. An
                    ' indexed source property throws TargetParameterCountException, because no
                    ' index arguments are passed.
                    piDestObj.SetValue(destObj, pi.GetValue(srcObj, Nothing), Nothing)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the next date in a recurring series from the previous date and a frequency code.
    ''' Codes 1, 2, 3, 4, 5, 7 and 8 are handled, and nNumberOfDays is used only by code 8. The
    ''' input date is never changed; a new Date is returned.
    ''' </summary>
    Friend Shared Function setRecurringDate(ByVal nBatchFrequency As Short, ByVal nOldDate As Date, Optional ByVal nNumberOfDays As Short = 0) As Date
        Try
            ' 1 January 1900 is rejected up front as an invalid previous date. Any other date,
            ' including Date's default value, is accepted.
            If nOldDate = #1/1/1900# Then
                Throw New ApplicationException("Invalid old date passed into setRecurringDate")
            End If
            ' The frequency codes are checked as fixed numbers. Code 1 returns the same date, so a
            ' non-recurring batch keeps its date.
            Select Case nBatchFrequency
                Case 1 : Return nOldDate            ' None
                ' AddMonths keeps the day of the month when it can and otherwise clamps to the
                ' last day. For example, 15 March gives 15 April, and 31 January gives the last
                ' day of February.
                Case 5 : Return nOldDate.AddMonths(1)     ' Monthly
                Case 4          ' Semi-Monthly
                    ' Days 1 to 15 count as the first half of the month. For example, an old date
                    ' of the 10th returns the result of Common.EOM for that date, while the 20th
                    ' returns that same result plus 15 days.
                    If nOldDate.Day <= 15 Then
                        Return TWO.Shared.Common.EOM(nOldDate)
                    Else
                        Return TWO.Shared.Common.EOM(nOldDate).AddDays(15)
                    End If
                ' Weekly and bi-weekly are fixed steps of 7 and 14 days, so the weekday never
                ' changes. For example, a Monday always steps to a Monday.
                Case 2 : Return nOldDate.AddDays(7)       ' Weekly
                Case 3 : Return nOldDate.AddDays(14)      ' Bi-weekly
                ' Three calendar months, with the same day clamping as monthly. For example, 30
                ' November gives the last day of February.
                Case 7 : Return nOldDate.AddMonths(3)     'Quarterly
                Case 8
                    ' A custom interval. A zero count returns the date unchanged. A positive count
                    ' moves forward, for example 30 days from 1 June gives 1 July, and a negative
                    ' Short moves backward.
                    If nNumberOfDays <> 0 Then
                        Return nOldDate.AddDays(nNumberOfDays)
                    Else
                        Return nOldDate
                    End If
                ' Code 6, and any code not listed such as 0 or 9, leaves the Select with no
                ' Return. The function then ends and hands back Date's default value, midnight on
                ' 1 January 0001, with no exception.
                Case 6 'Annually
                    ' Not done
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class

End Namespace
