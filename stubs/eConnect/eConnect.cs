// Stand-in for the host's document service libraries, Microsoft.Dynamics.GP.eConnect (the service
// client, next-number service and faults) and Microsoft.Dynamics.GP.eConnect.Serialization (the
// document classes serialized into the request XML), which can't be had here. Only the types and
// members PMLite uses, so that its posting classes compile; no job reaches them. The document
// classes are plain property bags (cloneGPObj copies them by reflection; XmlSerializer writes
// them). The host's document service itself is not rebuilt: every call to it throws
// NotSupportedException.
using System;

namespace Microsoft.Dynamics.GP.eConnect
{
    public enum IncrementDecrement { Increment, Decrement }

    public enum IVDocType { Adjustment = 1, Variance = 2, Transfer = 3 }

    internal static class Service
    {
        internal static NotSupportedException NotAvailable(string member)
        {
            return new NotSupportedException("The host's document service (eConnect) is not available here: " + member + " cannot run.");
        }
    }

    /// <summary>Sends documents to the host's document service.</summary>
    public class eConnectMethods : IDisposable
    {
        /// <summary>
        /// The real eConnectMethods send the XML to the host's document service. In this stub each
        /// of these six methods throws NotSupportedException without using its arguments, so no
        /// document is created, updated or deleted.
        /// </summary>
        public bool CreateEntity(string connectionString, string xml) { throw Service.NotAvailable("CreateEntity"); }
        public bool UpdateEntity(string connectionString, string xml) { throw Service.NotAvailable("UpdateEntity"); }
        public bool DeleteEntity(string connectionString, string xml) { throw Service.NotAvailable("DeleteEntity"); }
        public string CreateTransactionEntity(string connectionString, string xml) { throw Service.NotAvailable("CreateTransactionEntity"); }
        public bool UpdateTransactionEntity(string connectionString, string xml) { throw Service.NotAvailable("UpdateTransactionEntity"); }
        public bool DeleteTransactionEntity(string connectionString, string xml) { throw Service.NotAvailable("DeleteTransactionEntity"); }
        /// <summary>
        /// Dispose releases nothing here.
        /// </summary>
        public void Dispose() { }
    }

    /// <summary>Reserves the host's next document numbers.</summary>
    public class GetNextDocNumbers
    {
        /// <summary>
        /// Each of these three methods throws NotSupportedException instead of reserving a number,
        /// so no document number is taken or returned.
        /// </summary>
        public string GetPMNextVoucherNumber(IncrementDecrement incDec, string connectionString) { throw Service.NotAvailable("GetPMNextVoucherNumber"); }
        public string GetNextIVNumber(IncrementDecrement incDec, IVDocType docType, string connectionString) { throw Service.NotAvailable("GetNextIVNumber"); }
        public string GetNextGLJournalEntryNumber(IncrementDecrement incDec, string connectionString) { throw Service.NotAvailable("GetNextGLJournalEntryNumber"); }
    }

    /// <summary>Detail of a service fault (FaultException(Of eConnectFault)).</summary>
    public class eConnectFault { }

    /// <summary>Detail of a SQL fault in the service (FaultException(Of eConnectSqlFault)).</summary>
    public class eConnectSqlFault { }

    public class eConnectException : Exception
    {
        public eConnectException() { }
        public eConnectException(string message) : base(message) { }
        public eConnectException(string message, Exception inner) : base(message, inner) { }
    }
}

namespace Microsoft.Dynamics.GP.eConnect.Serialization
{
    /// <summary>The root of a request document.</summary>
    public class eConnectType
    {
        /// <summary>
        /// The real eConnectType has an array property for each document kind. This one has only
        /// the PM, IV and GL transaction arrays, so XmlSerializer can write no other document kind
        /// into a request.
        /// </summary>
        public PMTransactionType[] PMTransactionType { get; set; }
        public IVInventoryTransactionType[] IVInventoryTransactionType { get; set; }
        public GLTransactionType[] GLTransactionType { get; set; }
    }

    public class PMTransactionType
    {
        public taPMTransactionInsert taPMTransactionInsert { get; set; }
        public taPMDistribution_ItemsTaPMDistribution[] taPMDistribution_Items { get; set; }
    }

    /// <summary>
    /// The real taPMTransactionInsert has many more fields than the twelve here. Fields it lacks
    /// are never written to the request XML.
    /// </summary>
    public class taPMTransactionInsert
    {
        public string BACHNUMB { get; set; }
        public string VCHNUMWK { get; set; }
        public string VENDORID { get; set; }
        public string DOCNUMBR { get; set; }
        public short DOCTYPE { get; set; }
        public decimal DOCAMNT { get; set; }
        public string DOCDATE { get; set; }
        public decimal PRCHAMNT { get; set; }
        public decimal CHRGAMNT { get; set; }
        public string TRXDSCRN { get; set; }
        public string PORDNMBR { get; set; }
        public short CREATEDIST { get; set; }
    }

    public class taPMDistribution_ItemsTaPMDistribution
    {
        public int ACTINDX { get; set; }
        public short DISTTYPE { get; set; }
        public decimal DEBITAMT { get; set; }
        public decimal CRDTAMNT { get; set; }
        public string VCHRNMBR { get; set; }
        public string VENDORID { get; set; }
        public short DOCTYPE { get; set; }
    }

    public class IVInventoryTransactionType
    {
        public taIVTransactionHeaderInsert taIVTransactionHeaderInsert { get; set; }
        public taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert[] taIVTransactionLineInsert_Items { get; set; }
    }

    /// <summary>
    /// Only four header fields are kept here. The real header class has more, and those never
    /// appear in the serialized document.
    /// </summary>
    public class taIVTransactionHeaderInsert
    {
        public string BACHNUMB { get; set; }
        public string IVDOCNBR { get; set; }
        public string DOCDATE { get; set; }
        public short IVDOCTYP { get; set; }
    }

    /// <summary>
    /// This line class keeps just ten of the real class's fields. Lot, serial and bin data have no
    /// place here.
    /// </summary>
    public class taIVTransactionLineInsert_ItemsTaIVTransactionLineInsert
    {
        public string IVDOCNBR { get; set; }
        public short IVDOCTYP { get; set; }
        public string ITEMNMBR { get; set; }
        public int LNSEQNBR { get; set; }
        public decimal TRXQTY { get; set; }
        public decimal UNITCOST { get; set; }
        public string TRXLOCTN { get; set; }
        public int IVIVINDX { get; set; }
        public int IVIVOFIX { get; set; }
        public short OverrideQty { get; set; }
    }

    public class GLTransactionType
    {
        public taGLTransactionHeaderInsert taGLTransactionHeaderInsert { get; set; }
        public taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert[] taGLTransactionLineInsert_Items { get; set; }
    }

    /// <summary>
    /// Seven header fields are kept here, fewer than the real class has.
    /// </summary>
    public class taGLTransactionHeaderInsert
    {
        public string BACHNUMB { get; set; }
        public string REFRENCE { get; set; }
        public short SERIES { get; set; }
        public string TRXDATE { get; set; }
        public short TRXTYPE { get; set; }
        public string USERID { get; set; }
        public int JRNENTRY { get; set; }
    }

    /// <summary>
    /// This journal line keeps seven fields, where the real class has many more.
    /// </summary>
    public class taGLTransactionLineInsert_ItemsTaGLTransactionLineInsert
    {
        public string ACTNUMST { get; set; }
        public string BACHNUMB { get; set; }
        public decimal CRDTAMNT { get; set; }
        public decimal DEBITAMT { get; set; }
        public string DSCRIPTN { get; set; }
        public int JRNENTRY { get; set; }
        public int SQNCLINE { get; set; }
    }

    public class SOPTransactionType
    {
        public taSopHdrIvcInsert taSopHdrIvcInsert { get; set; }
    }

    /// <summary>
    /// taSopHdrIvcInsert has no members, unlike the real class, which holds the sales document
    /// header fields. SOPTransactionType here also lacks the line item array.
    /// </summary>
    public class taSopHdrIvcInsert { }

    // The other document classes eConnCls.initGpObjType2 creates by name (New only).
    public class AATrxDimCodeMaintType { }
    /// <summary>
    /// The classes from here to the end are empty. Each can be created with New, but none has the
    /// real class's properties, so code that sets any of them would not compile against this stub.
    /// </summary>
    public class BRBankDepositsType { }
    public class BRBankTransactionType { }
    public class BRBankTransactionVoidType { }
    public class BRDeleteBankDepositsType { }
    public class BRPostBankDepositsType { }
    public class CMPCreateBankType { }
    public class CMPCreateCountryType { }
    public class CMPCreditCardType { }
    public class CMPInternetAddressType { }
    public class CMPShippingMethodType { }
    public class FACreateAccountGroupType { }
    public class FACreateAssetClassIDType { }
    public class FACreateAssetIDType { }
    public class FACreateAssetInsuranceType { }
    public class FACreateAssetLeaseType { }
    public class FACreateAssetUserDataType { }
    public class FACreateBookClassType { }
    public class FACreateBookIDType { }
    public class FACreateInsuranceClassIDType { }
    public class FACreateLeaseCompanyType { }
    public class FACreateLocationIDType { }
    public class FACreatePhysicalLocationIDType { }
    public class FACreateRetirementCodeType { }
    public class FACreateStructureType { }
    public class FSEquipmentType { }
    public class FSRMAType { }
    public class FSRTVType { }
    public class FSServiceCallType { }
    public class GLAccountType { }
    public class GLCheckbookMasterType { }
    public class GLCreateAccountCategoryType { }
    public class GLCreateAccountCurrenciesType { }
    public class GLFixedAllocationAccountType { }
    public class GLVariableAllocationAccountType { }
    public class IVCreateIVItemClassType { }
    public class IVCreateItemCurrencyType { }
    public class IVCreateItemPriceListType { }
    public class IVCreatePlannerType { }
    public class IVCreatePriceGroupType { }
    public class IVCreatePriceLevelType { }
    public class IVCreateSiteBinType { }
    public class IVCreateUOFMScheduleType { }
    public class IVInventoryItemSiteType { }
    public class IVInventorySiteType { }
    public class IVInventoryTransferType { }
    public class IVItemMasterType { }
    public class IVLotCategoryType { }
    public class IVMultibinBinToBinTransferType { }
    public class IVVendorItemType { }
    public class LBCreateLockboxBankDetailsType { }
    public class LBCreateLockboxType { }
    public class PAAccountsSetupType { }
    public class PAChangeOrderType { }
    public class PAContractBillingCycleType { }
    public class PAContractsType { }
    public class PAEmployeeExpenseType { }
    public class PAEquipmentLogTransactionType { }
    public class PAMiscLogExpenseType { }
    public class PAProjectAccessListType { }
    public class PAProjectBillingCyclesType { }
    public class PAProjectBudgetMasterType { }
    public class PAProjectEquipmentListType { }
    public class PAProjectFeesType { }
    public class PAProjectsType { }
    public class PATimeSheetsType { }
    public class PMCreateBuyerType { }
    public class PMManualCheckType { }
    public class PMScheduledPaymentsType { }
    public class PMVendorAddressType { }
    public class PMVendorMasterType { }
    public class POPDocumentDeleteType { }
    public class POPDocumentVoidType { }
    public class POPEnterMatchInvoiceType { }
    public class POPMapSitesType { }
    public class POPReceivingsType { }
    public class POPTransactionType { }
    public class POPtoSOPLinkRemoveType { }
    public class RMApplyType { }
    public class RMCashReceiptsType { }
    public class RMCreateCustomerItemsType { }
    public class RMCreateParentIDType { }
    public class RMCustomerAddressType { }
    public class RMCustomerClassType { }
    public class RMCustomerMasterType { }
    public class RMDeleteCustomerAddressType { }
    public class RMDeleteCustomerType { }
    public class RMDeleteSalespersonType { }
    public class RMParentIDChildType { }
    public class RMProspectMasterType { }
    public class RMSalespersonMasterType { }
    public class RMScheduledPaymentsType { }
    public class RMTerritoryMasterType { }
    public class RMTransactionType { }
    public class RMUnapplyTransactionType { }
    public class RMVoidTransactionType { }
    public class RQeConnectOutType { }
    public class SMMdaType { }
    public class SMTransactionBatchType { }
    public class SOPDeleteDocumentType { }
    public class SOPDeleteLineType { }
    public class SOPDistributionsType { }
    public class SOPLineComponentType { }
    public class SOPProcessHoldMasterType { }
    public class SOPProcessHoldType { }
    public class SOPSerialType { }
    public class SOPVoidDocumentType { }
    public class SOPtoPOPTransactionType { }
    public class UPRComputerTrxType { }
    public class UPRCreateBenefitType { }
    public class UPRCreateDeductionType { }
    public class UPRCreateDepartmentType { }
    public class UPRCreateEmployeeAddressType { }
    public class UPRCreateEmployeeBenefitType { }
    public class UPRCreateEmployeeClassType { }
    public class UPRCreateEmployeeDeductionType { }
    public class UPRCreateEmployeeLocalTaxType { }
    public class UPRCreateEmployeePayCodeType { }
    public class UPRCreateEmployeeStateTaxType { }
    public class UPRCreateEmployeeTaxType { }
    public class UPRCreateEmployeeType { }
    public class UPRCreateLocalTaxType { }
    public class UPRCreateLocationType { }
    public class UPRCreatePayCodeType { }
    public class UPRCreatePositionType { }
    public class UPRCreateShiftCodeType { }
    public class UPRCreateSupervisorType { }
    public class UPRCreateWorker_CompensationCodeType { }
    public class UPRDeleteEmployeeType { }
    public class UPRManualTrxType { }
    public class eConnectProcessInfo { }
    public class taAATrxDimCodeMaint { }
    public class taAnalyticsDistribution_ItemsTaAnalyticsDistribution { }
    public class taBRBankDepositsHeader { }
    public class taBRBankDepositsLine_ItemsTaBRBankDepositsLine { }
    public class taBRBankTransactionDist_ItemsTaBRBankTransactionDist { }
    public class taBRBankTransactionHeader { }
    public class taBRBankTransactionVoid { }
    public class taBRDeleteBankDeposits { }
    public class taBRPostBankDeposits { }
    public class taCreateAccountCategory { }
    public class taCreateAccountCurrencies { }
    public class taCreateAccountGroup { }
    public class taCreateAssetClassID { }
    public class taCreateAssetID { }
    public class taCreateAssetInsurance { }
    public class taCreateAssetLease { }
    public class taCreateAssetUserData { }
    public class taCreateBank { }
    public class taCreateBenefit { }
    public class taCreateBenefitBasedOnPayDedCodes_ItemsTaCreateBenefitBasedOnPayDedCodes { }
    public class taCreateBookClass { }
    public class taCreateBookID { }
    public class taCreateBuyer { }
    public class taCreateCheckbook { }
    public class taCreateComputerCheckLineInsert_ItemsTaCreateComputerCheckLineInsert { }
    public class taCreateCreditCard { }
    public class taCreateCustomerAddress_ItemsTaCreateCustomerAddress { }
    public class taCreateCustomerClass { }
    public class taCreateCustomerItems_ItemsTaCreateCustomerItems { }
    public class taCreateDeduction { }
    public class taCreateDeductionBasedOnPayCodes_ItemsTaCreateDeductionBasedOnPayCodes { }
    public class taCreateDepartment { }
    public class taCreateEmployee { }
    public class taCreateEmployeeAddress { }
    public class taCreateEmployeeBenefit { }
    public class taCreateEmployeeBenefitBasedOnPayDedCodes_ItemsTaCreateEmployeeBenefitBasedOnPayDedCodes { }
    public class taCreateEmployeeClass { }
    public class taCreateEmployeeDeduction { }
    public class taCreateEmployeeDeductionBasedOnPayCodes_ItemsTaCreateEmployeeDeductionBasedOnPayCodes { }
    public class taCreateEmployeeLocalTax { }
    public class taCreateEmployeePayCode { }
    public class taCreateEmployeeStateTax { }
    public class taCreateEmployeeTax { }
    public class taCreateFixedAllocationAccountRcd_ItemsTaCreateFixedAllocationAccountRcd { }
    public class taCreateIVItemClass { }
    public class taCreateInsuranceClassID { }
    public class taCreateInventorySite { }
    public class taCreateItemVendors_ItemsTaCreateItemVendors { }
    public class taCreateKitItemRcd_ItemsTaCreateKitItemRcd { }
    public class taCreateLeaseCompany { }
    public class taCreateLocalTax { }
    public class taCreateLocalTaxDetail_ItemsTaCreateLocalTaxDetail { }
    public class taCreateLocation { }
    public class taCreateLocationID { }
    public class taCreateLockbox { }
    public class taCreateLockboxBankDetails { }
    public class taCreateLotCategory { }
    public class taCreateManualCheckHeaderInsert { }
    public class taCreateManualCheckLineInsert_ItemsTaCreateManualCheckLineInsert { }
    public class taCreateParentID { }
    public class taCreatePayCode { }
    public class taCreatePayrollBatchHeaderInsert { }
    public class taCreatePhysicalLocationID { }
    public class taCreatePlanner { }
    public class taCreatePosition { }
    public class taCreateProcessHold { }
    public class taCreateProspect { }
    public class taCreateRetirementCode { }
    public class taCreateSOPTrackingInfo { }
    public class taCreateSalesperson { }
    public class taCreateShiftCode { }
    public class taCreateShippingMethod { }
    public class taCreateSiteBin { }
    public class taCreateSopPaymentInsertRecord_ItemsTaCreateSopPaymentInsertRecord { }
    public class taCreateStructure { }
    public class taCreateSupervisor { }
    public class taCreateTerritory { }
    public class taCreateUpdateBatchHeaderRcd { }
    public class taCreateVariableAllocationAccountRcd_ItemsTaCreateVariableAllocationAccountRcd { }
    public class taCreateVendorAddress_ItemsTaCreateVendorAddress { }
    public class taCreateWorkersCompensationCode { }
    public class taDeleteCustomerAddress { }
    public class taDeleteCustomerRcd { }
    public class taDeleteEmployee { }
    public class taDeleteSalespersonRcd { }
    public class taFSEquipmentMaster { }
    public class taFSEquipmentReading_ItemsTaFSEquipmentReading { }
    public class taFSRMALineSerial_ItemsTaFSRMALineSerial { }
    public class taFSRMALine_ItemsTaFSRMALine { }
    public class taFSRMAMaster { }
    public class taFSRTVLineSerial_ItemsTaFSRTVLineSerial { }
    public class taFSRTVLine_ItemsTaFSRTVLine { }
    public class taFSRTVMaster { }
    public class taFSServiceCallCodesEquipment_ItemsTaFSServiceCallCodesEquipment { }
    public class taFSServiceCallLineSerial_ItemsTaFSServiceCallLineSerial { }
    public class taFSServiceCallLine_ItemsTaFSServiceCallLine { }
    public class taFSServiceCallMaster { }
    public class taIVCreateItemPriceListHeader { }
    public class taIVCreateItemPriceListLine_ItemsTaIVCreateItemPriceListLine { }
    public class taIVCreatePriceGroup { }
    public class taIVCreatePriceLevel { }
    public class taIVCreateUOFMScheduleHeader { }
    public class taIVCreateUOFMScheduleLine_ItemsTaIVCreateUOFMScheduleLine { }
    public class taIVMultibinBinToBinTransfer { }
    public class taIVTransactionLotInsert_ItemsTaIVTransactionLotInsert { }
    public class taIVTransactionMultiBinInsert_ItemsTaIVTransactionMultiBinInsert { }
    public class taIVTransactionSerialInsert_ItemsTaIVTransactionSerialInsert { }
    public class taIVTransferHeaderInsert { }
    public class taIVTransferLineInsert_ItemsTaIVTransferLineInsert { }
    public class taIVTransferLotInsert_ItemsTaIVTransferLotInsert { }
    public class taIVTransferMultiBinInsert_ItemsTaIVTransferMultiBinInsert { }
    public class taIVTransferSerialInsert_ItemsTaIVTransferSerialInsert { }
    public class taItemSite_ItemsTaItemSite { }
    public class taMdaUpdate_ItemsTaMdaUpdate { }
    public class taPAAccountsSetup_ItemsTaPAAccountsSetup { }
    public class taPAChangeOrderEntryBudget_ItemsTaPAChangeOrderEntryBudget { }
    public class taPAChangeOrderEntryFeeDetail_ItemsTaPAChangeOrderEntryFeeDetail { }
    public class taPAChangeOrderEntryFeeHeader_ItemsTaPAChangeOrderEntryFeeHeader { }
    public class taPAChangeOrderEntryFeeSchedule_ItemsTaPAChangeOrderEntryFeeSchedule { }
    public class taPAChangeOrderEntryHdr { }
    public class taPAContractBillingCycle_ItemsTaPAContractBillingCycle { }
    public class taPAContracts { }
    public class taPAEmpExpenseHdrInsert { }
    public class taPAEmpExpenseLineInsert_ItemsTaPAEmpExpenseLineInsert { }
    public class taPAEmpExpenseTaxInsert_ItemsTaPAEmpExpenseTaxInsert { }
    public class taPAEquipLogHdrInsert { }
    public class taPAEquipLogLineInsert_ItemsTaPAEquipLogLineInsert { }
    public class taPAMiscLogHdrInsert { }
    public class taPAMiscLogLineInsert_ItemsTaPAMiscLogLineInsert { }
    public class taPAProjectAccess_ItemsTaPAProjectAccess { }
    public class taPAProjectBillingCycle_ItemsTaPAProjectBillingCycle { }
    public class taPAProjectBudgetMaster_ItemsTaPAProjectBudgetMaster { }
    public class taPAProjectEquip_ItemsTaPAProjectEquip { }
    public class taPAProjectFeeSchedule_ItemsTaPAProjectFeeSchedule { }
    public class taPAProjectFee_ItemsTaPAProjectFee { }
    public class taPAProjects_ItemsTaPAProjects { }
    public class taPATimeSheetHdrInsert { }
    public class taPATimeSheetLineInsert_ItemsTaPATimeSheetLineInsert { }
    public class taPMManualCheck { }
    public class taPMSchedPmnts { }
    public class taPMTransactionTaxInsert_ItemsTaPMTransactionTaxInsert { }
    public class taPOPMapSites { }
    public class taParentIDChild_ItemsTaParentIDChild { }
    public class taPoHdr { }
    public class taPoLine_ItemsTaPoLine { }
    public class taPopDistribution_ItemsTaPopDistribution { }
    public class taPopEnterMatchInvHdr { }
    public class taPopEnterMatchInvLine_ItemsTaPopEnterMatchInvLine { }
    public class taPopEnterMatchInvToShpMultiLine_ItemsTaPopEnterMatchInvToShpMultiLine { }
    public class taPopIvcTaxInsert_ItemsTaPopIvcTaxInsert { }
    public class taPopPoDelete { }
    public class taPopPoVoid { }
    public class taPopRcptHdrInsert { }
    public class taPopRcptLineInsert_ItemsTaPopRcptLineInsert { }
    public class taPopRcptLineTaxInsert_ItemsTaPopRcptLineTaxInsert { }
    public class taPopRcptLotInsert_ItemsTaPopRcptLotInsert { }
    public class taPopRcptMultiBin_ItemsTaPopRcptMultiBin { }
    public class taPopRcptSerialInsert_ItemsTaPopRcptSerialInsert { }
    public class taPopRctUserDefined { }
    public class taPopRemoveSopLink { }
    public class taRMApply { }
    public class taRMCashReceiptInsert { }
    public class taRMCommissions_ItemsTaRMCommissions { }
    public class taRMDistribution_ItemsTaRMDistribution { }
    public class taRMSchedPmnts { }
    public class taRMTransaction { }
    public class taRMTransactionTaxInsert_ItemsTaRMTransactionTaxInsert { }
    public class taRMUnapplyTransaction { }
    public class taRMVoidTransaction { }
    public class taRequesterTrxDisabler_ItemsTaRequesterTrxDisabler { }
    public class taSopCommissions_ItemsTaSopCommissions { }
    public class taSopDeleteDocument { }
    public class taSopDistribution_ItemsTaSopDistribution { }
    public class taSopLineDelete { }
    public class taSopLineIvcInsertComponent_ItemsTaSopLineIvcInsertComponent { }
    public class taSopLineIvcInsert_ItemsTaSopLineIvcInsert { }
    public class taSopLineIvcTaxInsert_ItemsTaSopLineIvcTaxInsert { }
    public class taSopLotAuto_ItemsTaSopLotAuto { }
    public class taSopMultiBin_ItemsTaSopMultiBin { }
    public class taSopSerial_ItemsTaSopSerial { }
    public class taSopToPopLink { }
    public class taSopTrackingNum_ItemsTaSopTrackingNum { }
    public class taSopUpdateCreateProcessHold { }
    public class taSopUserDefined { }
    public class taSopVoidDocument { }
    public class taUpdateCreateAccountRcd { }
    public class taUpdateCreateCountryCode { }
    public class taUpdateCreateCustomerRcd { }
    public class taUpdateCreateItemCurrencyRcd_ItemsTaUpdateCreateItemCurrencyRcd { }
    public class taUpdateCreateItemRcd { }
    public class taUpdateCreatePAVendorRcd { }
    public class taUpdateCreateVendorRcd { }
}
