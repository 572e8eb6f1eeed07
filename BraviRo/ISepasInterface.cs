using System;
using System.Runtime.InteropServices;

namespace BraviRo
{
    /// <summary>
    /// This interface is exposed to COM as a dual interface with a fixed GUID. Clients bind to its
    /// member order and signatures, so add new members at the end and keep existing ones unchanged,
    /// or registered clients will call the wrong slot.
    /// </summary>
    [Guid("A0075021-07D2-4F26-AB0D-CCEC11593B4C")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [ComVisible(true)]
    public interface ISepasInterface
    {


#region PressMessageApi
        /// <summary>
        /// راه اندازي اوليه نسخه
        /// </summary>
        /// <param name="PharmacySystemID"></param>
        /// <param name="PharmacyName"></param>
        /// <param name="HealthCareFacilityID"></param>
        /// <param name="HealthCareFacilityName"></param>
        void InitializeService(string PharmacySystemID, string PharmacyName, string HealthCareFacilityID, string HealthCareFacilityName);
        /// <summary>
        /// نسخه جديد
        /// </summary>
        void NewPres();
        /// <summary>
        /// تعيين مشخصات فردي تجويز کننده
        /// </summary>
        string SetPresPerson(string FirstName, string LastName, string FatherName, int Gender, string BirthDate, string BirthTime, string NationalCode, string Nationality_Value, string Nationality_Code, string EducationLevel_Value, string EducationLevel_Code, string FullAddress, string HomeTel, string IDCardNumber, string MaritalStatus_Value, string MaritalStatus_Code, string MobileNumber, string PostalCode, string Religion_Value, string Religion_Code);
        /// <summary>
        /// تعيين مشخصات بيمه بيمار
        /// </summary>
        string SetPresInsurance(string Insurer_Coded_string, string Insurer_Value, string InsuranceBox_Coded_string, string InsuranceBox_Value, string InsuredNumber, string InsuranceBookletSerialNumber, string InsuranceExpirationDate);
        /// <summary>
        /// تعيين مشخصات بستري
        /// </summary>
        string SetPresAdmission(string AdmissionDate, string AdmissionTime, string MedicalRecordNumber, string AdmissionType_Code, string AdmissionType_Value, string AttendingDoctor_FirstName, string AttendingDoctor_LastName, string AttendingDoctor_ID);
        /// <summary>
        /// Call this before any SetPresDetail call. It allocates the drug row array with
        /// NumberOfDrugs slots, and later rows are addressed as 0 to NumberOfDrugs-1. Calling it
        /// again replaces the array and drops every row already set.
        /// </summary>
        string SetPresDispensed(int NumberOfDrugs, string DateDispense, string ePrescriptionID, double PharmacyTechnicalCost, string Technicians_FirstName, string Technicians_LastName, string Technicians_ID);
        /// <summary>
        /// تعيين مشخصات رديف هر دارو در صورت تجويز
        /// </summary>
        string SetPresDetail(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code);
        /// <summary>
        /// تعيين مشخصات رديف هر دارو در صورت جايگزيني
        /// </summary>
        string SetPresDetailReplaceMedication(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code);

        /// <summary>
        /// راستی آزمایشی برای بررسی فراخوانی نسخه
        /// </summary>
        /// <param name="eString"></param>
        /// <returns></returns>
        string EchoString(string eString);

        /// <summary>
        /// بررسي نسخه جاري به صورت JSON
        /// </summary>
        string ValidatePresJSON();
        /// <summary>
        /// بررسي نسخه جاري به صورت بازگشت يک رشته
        /// </summary>
        string ValidatePresInLine();
        /// <summary>
        /// بازگشت نسخه جاري به صورت يک رشته
        /// </summary>
        /// <returns></returns>
        string ValidatePres_ErrorMessage();
        /// <summary>
        /// / ارسال نسخه فعلي
        /// </summary>
        /// <returns></returns>
        string SendPres();
        /// <summary>
        /// Call this only after SendPres. It reads the result stored by the last send and returns
        /// "" when that result has no composition UID.
        /// </summary>
        string GetPresResultCompositionUID();
        /// <summary>
        /// Call this only after SendPres. It returns "" when the last send result holds no error
        /// message.
        /// </summary>
        string GetPresResultErrorMessage();
        /// <summary>
        /// Call this only after SendPres. It returns "" when the last send result has no message
        /// UID.
        /// </summary>
        string GetPresResultMessageUID();
        /// <summary>
        /// Call this only after SendPres. It returns "" when the last send result has no patient
        /// UID.
        /// </summary>
        string GetPresResultPatientUID();
        /// <summary>
        /// This passes straight through to the static SDK service. It needs no InitializeService
        /// call.
        /// </summary>
        string GetFullVersion();
        /// <summary>
        /// This is a static SDK call, so it works before InitializeService.
        /// </summary>
        string GetSDKType();
        /// <summary>
        /// This is a static SDK call, so it works before InitializeService.
        /// </summary>
        string VersionInfo();


        
#endregion


#region GeneralApi

        /// <summary>
        /// استعلام بيمه بيمار- با ارسال مشخصات کد ملي و درخواست دهنده به صورت رشته و ارائه خروجي در فرمت JSON
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="ProviderID"></param>
        /// <param name="ProviderIssuer"></param>
        /// <param name="ProviderAssigner"></param>
        /// <param name="ProviderType"></param>
        /// <returns></returns>
        string CallupInsuranceJSON(string NationalCode, string ProviderID, string ProviderIssuer, string ProviderAssigner, string ProviderType);

        /// <summary>
        /// استعلام بيمه بيمار- با ارسال مشخصات کد ملي و درخواست دهنده به صورت رشته و ارائه خروجي در قالب رشته
        /// </summary>
        string CallupInsuranceInLines(string NationalCode, string ProviderID, string ProviderIssuer, string ProviderAssigner, string ProviderType);
        /// <summary>
        /// استعلام اطلاعات فرد با کد ملي و سال تولد به صورت رشته و ارائه خروجي در فرمت JSON
        /// </summary>
        /// <returns></returns>
        string GetPersonByBirthJSON(string NationalCode, int BirthYear);
        /// <summary>
        /// استعلام اطلاعات فرد با کد ملي و سال تولد و ارائه خروجي در فرمت رشته
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="BirthYear"></param>
        /// <returns></returns>
        string GetPersonByBirthInLines(string NationalCode, int BirthYear);
        /// <summary>
        /// دريافت کد نسخ فعال با اشارت در فرمت رشته
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <returns></returns>
        string GetActivePrescriptionIDByNationalCodeJSON(string NationalCode);
        /// <summary>
        /// دريافت کد نسخ فعال با کد هيات صدور- مسوول تهيه- نوع کد و کد ملي بيمار در فرمت رشته
        /// </summary>
        /// <returns></returns>
        string GetActivePrescriptionIDByPersonIdentifierJSON(string PersonIdentifierJSON);
        /// <summary>
        /// دريافت اطلاعات دارو با استفاده از کد جستجو- در فرمت JSON
        /// </summary>
        /// <param name="DrugIRC"></param>
        /// <returns></returns>
        string GetDrugInfoByIRCJSON(string DrugIRC);
        /// <summary>
        /// دريافت اطلاعات دارو با استفاده از کد جستجو- در فرمت رشته
        /// </summary>
        string GetDrugInfoByIRCInLines(string DrugIRC);
        /// <summary>
        /// دريافت اطلاعات تجهيز پزشکي با استفاده از کد جستجو- در فرمت JSON
        /// </summary>
        string GetEquipmentInfoByIRCJSON(string EquipmentIRC);

        /// <summary>
        /// دريافت اطلاعات تجهيز پزشکي با استفاده از کد جستجو- در فرمت رشته
        /// </summary>
        string GetEquipmentInfoByIRCInLine(string EquipmentIRC);
        /// <summary>
        /// دريافت اطلاعات متخصص با استفاده از کد جستجو- در فرمت JSON
        /// </summary>
        string GetHealthCarePorviderInfoJSON(string ProviderID);
        /// <summary>
        /// دريافت اطلاعات متخصص با استفاده از کد جستجو- در فرمت رشته
        /// </summary>
        string GetHealthCarePorviderInfoInLine(string ProviderID);
        /// <summary>
        /// دريافت اطلاعات تحليل ادعا خسارت بيمه سلامت- در فرمت JSON
        /// </summary>
        string GetHealthInsuranceClaimAnalysisJSON(string ID);
        /// <summary>
        /// ثبت نسخه دارويي با استفاده از اطلاعات نسخه و اطلاعات نسخه اصلي و فاکتور در فرمت JSON
        /// </summary>
        string SaveDispensedPrescriptionJSON(string DispensedPrescriptionsMessageJSON);
        /// <summary>
        /// ارسال بسته خسارت بيمه سلامت در فرمت JSON
        /// </summary>
        string SendHealthInsuranceClaimJSON(string PatientBillJSON);
        /// <summary>
        /// ارزيابي نسخه ثبت شده با استفاده از مشخصات و در فرمت JSON
        /// </summary>
        string SepasValidatorJSON(string ObjJSON, string ValidationTypeJSON);
        /// <summary>
        /// This opens a modal form and blocks the calling COM thread until the user closes it.
        /// </summary>
        string DisplayPersonInfoInForm(string Parameters);
        /// <summary>
        /// This currently does nothing and always returns "0".
        /// </summary>
        string DisplayPrescriptionInForm(string Parameters);



#endregion

        //------------ متدهاي معمولي

        int Add(int i1,int i2);

#region مدیریت نسخ
        /// <summary>
        /// تعداد کالاهای تجویز شده
        /// </summary>
        /// <returns></returns>
        int GetPresDetailCount();
        /// <summary>
        /// This reads the rows cached by the last GetPresHeaderByHIDInLine call. It returns "" when
        /// Row or InGr is past the end or nothing is cached.
        /// </summary>
        string GetPresDetailInGredientInLine(int Row, int InGr);
        /// <summary>
        /// تعداد مواد تشکیل دهنده در ردیف تجویز کالاهای تجویزی
        /// </summary>
        /// <param name="Row"></param>
        /// <returns></returns>
        int GetPresDetailInGredientCount(int Row);

        /// <summary>
        /// دریافت نسخه با کد شناسه اصلی در فرمت رشته
        /// </summary>
        /// <param name="Issuer"></param>
        /// <param name="Assigner"></param>
        /// <param name="Type"></param>
        /// <param name="sEPrescriptionID"></param>
        /// <returns></returns>
        string GetPrescriptionMessageByHIDJSON(string Issuer, string Assigner, string Type, string sEPrescriptionID);

        /// <summary>
        /// دریافت جزئیات هر ردیف در نسخه در قالب رشته
        /// </summary>
        /// <param name="Row"></param>
        /// <returns></returns>
        string GetPresDetailByHIDInLine(int Row);
        /// <summary>
        /// دریافت مشخصات کلي نسخه در قالب رشته و بازنشتی در قالب عدد برابر با تعداد تجویز شده
        /// </summary>
        string GetPresHeaderByHIDInLine(string Issuer, string Assigner, string Type, string sEPrescriptionID);

#endregion

        /// <summary>
        /// استعلام بيمه بيمار با شناسه فرد و درخواست دهنده، هر دو به صورت JSON يک DO_IDENTIFIER، و ارائه خروجي در فرمت JSON
        /// </summary>
        string CallupInsuranceByPersonIDJSON(string PersonIDJSON, string ProviderIDJSON);
    }
}
