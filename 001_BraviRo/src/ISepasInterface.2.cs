using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;




using System.Threading;  // برای مدیریت نخ های برنامه
using System.Globalization; // برای تبدیل تاریخ و زمان شمسی به میلادی

using PIS_OperationalMode_2_KeyA3; // لایسنس LisenceInfo نرم افزار داروخانه
using Newtonsoft.Json;      //  برای تبدیل اشیا به جیسون
using Newtonsoft.Json.Converters;  //   برای تبدیل تاریخ شمسی از جیسون به آبجکت
using Newtonsoft.Json.Linq;

using BraviRo.MessageStructures;
using BraviRo.FormDisplay;           // ایجاد قالب ورودی نسخه
using BraviRo.Sepas;

namespace BraviRo
{
    /// <summary>
    /// COM contract; the Guid and member order fix the dual-interface layout that COM clients bind
    /// to, so adding, removing or reordering members breaks callers compiled against it.
    /// </summary>
    [ComVisible(true)]
    [Guid("3F2A6C1E-8B4D-4E7A-9C15-2D6B8E0F4A71")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISepasInterface
    {
        int Add(int i1, int i2);

        //*********** Communication tools    *****************************
        string EchoString(string eString);
        /// <summary>
        /// Sets the pharmacy and healthcare facility identity; call this before any service
        /// request.
        /// </summary>
        void InitializeService(string PharmacySystemID, string PharmacyName, string HealthCareFacilityID, string HealthCareFacilityName);

        //********** SDK Informatio ******************
        string GetFullVersion();

        //***********   Person Information **************

        string GetPersonByBirthJSON(string NationalCode, int BirthYear);
        /// <summary>
        /// The InLines/InLine variants return the same data as the JSON variants, flattened into
        /// text lines for clients that cannot parse JSON.
        /// </summary>
        string GetPersonByBirthInLines(string NationalCode, int BirthYear);

        string GetSDKType();
        string VersionInfo();

        /// <summary>
        /// Takes the person and provider identifiers as JSON strings rather than separate fields.
        /// </summary>
        string CallupInsuranceByPersonIDJSON(string PersonIDJSON, string ProviderIDJSON);
        string CallupInsuranceJSON(string NationalCode, string ProviderID, string ProviderIssuer,
                                           string ProviderAssigner, string ProviderType);

        string CallupInsuranceInLines(string NationalCode, string ProviderID, string ProviderIssuer, string ProviderAssigner, string ProviderType);

        /// <summary>
        /// Returns the active prescription identifier for a national code; the PersonIdentifier
        /// overload takes the identifier as JSON.
        /// </summary>
        string GetActivePrescriptionIDByNationalCodeJSON(string NationalCode);
        string GetActivePrescriptionIDByPersonIdentifierJSON(string PersonIdentifierJSON);

        //******************* Item Information ****************************
        string GetDrugInfoByIRCJSON(string DrugIRC);

        string GetDrugInfoByIRCInLines(string DrugIRC);

        string GetEquipmentInfoByIRCJSON(string EquipmentIRC);

        string GetEquipmentInfoByIRCInLine(string EquipmentIRC);

        //******************* HealthCare Provider Information ****************************
        string GetHealthCarePorviderInfoJSON(string ProviderID);
        string GetHealthCarePorviderInfoInLine(string ProviderID);

        //******************* Presctiption Information ****************************

        // دریافت اطلاعات وضعیت از بیمه
        string GetHealthInsuranceClaimAnalysisJSON(string ID);

        // دریافت اطلاعات نسخه با شناسه منحصر به فرد نسخه 
        //  Get Prescription Message By PreIdentifier
        string GetPrescriptionMessageByHIDJSON(string Issuer, string Assigner, string Type, string sEPrescriptionID);
        string GetPresHeaderByHIDInLine(string Issuer, string Assigner, string Type, string sEPrescriptionID);
        /// <summary>
        /// Row is 1-based and reads from the prescription loaded by GetPresHeaderByHIDInLine, so
        /// call that first and keep Row within 1..GetPresDetailCount().
        /// </summary>
        string GetPresDetailByHIDInLine(int Row); // Row=1,2,3,...
        /// <summary>
        /// Counts the ingredients of detail row Row; the same 1-based row numbering applies.
        /// </summary>
        int GetPresDetailInGredientCount(int Row);
        int GetPresDetailCount();
        /// <summary>
        /// InGr picks an ingredient of detail row Row; keep it within
        /// GetPresDetailInGredientCount(Row).
        /// </summary>
        string GetPresDetailInGredientInLine(int Row, int InGr);
                

        
        // ثبت نتایج اجرای نسخه 
        string SaveDispensedPrescriptionJSON(string DispensedPrescriptionsMessageJSON);


        // ثبت اطلاعات مالی دارو و تجهیزات داروخانه در SEPAS
        string SendHealthInsuranceClaimJSON(string PatientBillJSON);


        //*********************** Pharmacy Validator **********************
        string SepasValidatorJSON(string ObjJSON, string ValidationTypeJSON);

        //******************  نمایشگر اطلاعات فردی و نسخه ******************
        string DisplayPersonInfoInForm(string Parameters);
        string DisplayPrescriptionInForm(string Parameters);

        // Psych
        void NewPres();
        /// <summary>
        /// Psychiatric prescription building is stateful: call NewPres, fill it with the SetPres*
        /// methods, validate, then SendPres.
        /// </summary>
        string SendPres();
        string ValidatePresJSON();
        string ValidatePresInLine();
        /// <summary>
        /// Gives the error text from the last ValidatePres call.
        /// </summary>
        string ValidatePres_ErrorMessage();
        string SetPresPerson(string FirstName, string LastName, string FatherName, int Gender, string BirthDate, string BirthTime, string NationalCode, string Nationality_Value, string Nationality_Code, string EducationLevel_Value, string EducationLevel_Code, string FullAddress, string HomeTel, string IDCardNumber, string MaritalStatus_Value, string MaritalStatus_Code, string MobileNumber, string PostalCode, string Religion_Value, string Religion_Code);
        string SetPresInsurance(string Insurer_Coded_string, string Insurer_Value, string InsuranceBox_Coded_string, string InsuranceBox_Value, string InsuredNumber, string InsuranceBookletSerialNumber, string InsuranceExpirationDate);
        string SetPresAdmission(string AdmissionDate, string AdmissionTime, string MedicalRecordNumber, string AdmissionType_Code, string AdmissionType_Value, string AttendingDoctor_FirstName, string AttendingDoctor_LastName, string AttendingDoctor_ID);
        /// <summary>
        /// NumberOfDrugs is the count of detail rows filled by SetPresDetail.
        /// </summary>
        string SetPresDispensed(int NumberOfDrugs, string DateDispense, string ePrescriptionID, double PharmacyTechnicalCost, string Technicians_FirstName, string Technicians_LastName, string Technicians_ID);
        /// <summary>
        /// Sets the same fields as SetPresDetail, for a row whose medication was replaced.
        /// </summary>
        string SetPresDetailReplaceMedication(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code);
        string SetPresDetail(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code);

        /// <summary>
        /// These getters read the result of the last SendPres, so they are only meaningful after
        /// it.
        /// </summary>
        string GetPresResultCompositionUID();
        string GetPresResultErrorMessage();
        string GetPresResultMessageUID();
        string GetPresResultPatientUID();
    }
}
