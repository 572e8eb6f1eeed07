/*
 * Declares the contract for a web-service client that handles tokens, JSON requests, Presc heads
 * and details, drug lists, and building, posting, referring and removing Presc records. Most
 * members return strings. The Count and Idx members take no URL, so they read results the
 * implementation keeps from an earlier call, and callers must make that call first.
 */
namespace QuateNor
{
    public interface ITaminInterface
    {
        string TokenURL { get; set; }
        string ServiceURL { get; set; }
        /// <summary>
        /// Token has only a getter, so callers cannot assign it through this interface.
        /// </summary>
        string Token { get; }
        string SendJSON(string sURL, string sContentType, string sMethod, string sJSON);
        string GetToken(string sURL, string sUsername, string sPassword, string sSoftwareClientID, string sSoftwareClientSecret);
        string GetHeadPrescs(string sURL, string sNationalCode);
        /// <summary>
        /// Unlike GetDrugAmountCount, this count takes no URL and relies on state kept by the
        /// implementation.
        /// </summary>
        int GetHeadPrescsCount();
        string GetHeadPrescsDetailJSON(int Idx);
        CEprescHead GetHeadPrescsDetail(int Idx);
        string GetDetailsOfPrescJSON(string sURL, string HeadPrescId);
        int GetDetailsOfCurPrescCount();
        string GetDetailsOfCurPrescJSON(int Idx);
        /// <summary>
        /// These WebClient members take no client object, so the prepared content type, headers and
        /// query values persist inside the implementation between calls.
        /// </summary>
        string PrepareWebClient(string Content_Type);
        string AddWebClientHeader(string sHeader, string sValue);
        string AddWebClientQueryString(string sName, string sValue);
        string WebClientDownloadString(string sURL);
        string WebClientUploadString(string sURL, string sData);
        string GetDeserveInfo_PatientInfo(string sURL, string sNationalCode);
        string GetDrugAmountJSON(string sURL);
        /// <summary>
        /// This count takes a URL, so it may issue its own request rather than reading earlier
        /// results.
        /// </summary>
        int GetDrugAmountCount(string sURL);
        string GetDrugAmountItemCode(int Idx);
        string GetDrugAmountItemDesc(int Idx);
        string GetDrugInstructionJSON(string sURL);
        int GetDrugInstructionCount(string sURL);
        string GetDrugInstructionItemCode(int Idx);
        string GetDrugInstructionItemDesc(int Idx);
        string GetDrugList(string sURL);
        string GetDrugListItem(int Idx);
        int GetDrugListCount();
        /// <summary>
        /// The DetailCount given here sets how many detail slots SetDetail4EPresc4Send can fill by
        /// Idx, and every detail field is passed as a string.
        /// </summary>
        string PrepareEPresc4Send(string ElectronicPrescHead, string BarcodesList, string HashedString, int DetailCount);
        string SetDetail4EPresc4Send(int Idx, string DrugCode, string DrugName, string DrugForm, string RequestedCount, string MaxDrugPrice, string PhaDrugPrice, string InsuranceStatus, string IsInDoctorSpecialty, string RequiresBarcodeInquiry, string NeededToHaveFile, string HospitalDrug, string MaxAge, string MaxCount);
        string PostEPresc(string sURL);
        string GetAllErrorsOfPostEPrescResponse();
        string GetPostEPrescResponseJSON();
        /// <summary>
        /// TemporarySubmittingCode is a long, unlike the string identifiers used elsewhere.
        /// </summary>
        string PostPrescWithWarnings(string sURL, long TemporarySubmittingCode);
        string GetAllErrorsOfPostPrescWithWarningsResponse();
        string GetPrescWithWarningsResponseJSON();
        string PostReferedPresc(string sURL, string HeadId, string ReferReason);
        string PrepareNonElectronicPresc(string PatientId, string DocId, string PatientMobile, string BletSerial, int DetailCount);
        string SetDetail4NonElectronicPresc(int Idx, string DrugCode, string SrvQty, string TimesAday, string Dose, string Repeat, string DrugInstId);
        string PostNonElectronicPresc(string sURL);
        int GetDetailsOfNonElectronicResponseCount();
        string GetDetailsOfNonElectronicResponseJSON(int Idx);
        int GetErrorOfNonElectronicResponseCount();
        string GetErrorOfNonElectronicResponseJSON(int Idx);
        int GetWarningOfNonElectronicResponseCount();
        string GetWarningOfNonElectronicResponseJSON(int Idx);
        string GetAllErrorsOfNonElectronicResponse();
        string GetStatusOfNonElectronicResponse();
        string GetHeadIDOfNonElectronicResponse();
        string BarcodeInquiry(string sURL, string DrugCode, string Count, string Identifier, string HeadId);
        string Barcode_Reactivation(string sURL, string prescriptionId);
        string RemovePresc(string sURL, string RequestId);
    }
}
