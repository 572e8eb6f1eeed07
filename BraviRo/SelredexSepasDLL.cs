/*
 * Wraps an SDK.Service instance in a COM-visible class whose methods take and return only strings
 * and numbers, so an outside client can build, validate and send a dispensed prescription and run
 * lookups. InitializeService must run first: it creates the service and stores the pharmacy and
 * facility identity. NewPres stamps that identity on a fresh message, the SetPres methods fill it,
 * and ValidatePres or SendPres submit it, keeping results for later getters.
 * GetPresHeaderByHIDInLine fetches a stored prescription and caches its order rows for the row and
 * ingredient getters. Other methods convert single SDK results to JSON or to newline-led
 * label:value text.
 */
using System;
using System.Text;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace BraviRo
{
    /// <summary>
    /// DLL ارتباط با اپراتور
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class SelredexSepasDLL : MarshalByRefObject, ISepasInterface
    {

        /// <summary>
        /// Created only by InitializeService, and every SDK call in the class goes through it, so
        /// any such call made before InitializeService finds it null.
        /// </summary>
        private SDK.Service mService;
        /// <summary>
        /// Pharmacy and facility identity captured by InitializeService. NewPres copies the two IDs
        /// into each new message header, and SetPresAdmission reuses the pharmacy ID and name for
        /// the admission institute.
        /// </summary>
        private string mPharmacySystemID;
        private string mPharmacyName;
        private string mHealthCareFacilityID;
        private string mHealthCareFacilityName;
        /// <summary>
        /// The prescription being built. The field initializer gives a bare message whose Person
        /// and Composition parts are not created, so the SetPres methods depend on NewPres having
        /// replaced it with a fully allocated one.
        /// </summary>
        SDK.DataModel.DispensedPrescriptionsMessageVO m_CurPress = new SDK.DataModel.DispensedPrescriptionsMessageVO();
        /// <summary>
        /// Last result of SendPres, read by the GetPresResult getters. NewPres and
        /// SaveDispensedPrescriptionJSON leave it unchanged, so the getters keep reporting the most
        /// recent SendPres.
        /// </summary>
        private SDK.DataModel.ResultVO mSendPresResult;
        /// <summary>
        /// Last result of ValidatePresJSON or ValidatePresInLine, which ValidatePres_ErrorMessage
        /// reads back without validating again.
        /// </summary>
        private SDK.DataModel.ValidationResultVO mValidationResult;

        /// <summary>
        /// Order rows of the prescription most recently loaded by GetPresHeaderByHIDInLine. It is
        /// null until then, or when that load found no prescription rows, and all row and
        /// ingredient getters index into it with zero-based row numbers.
        /// </summary>
        private SDK.DataModel.MedicationPrescriptionRowVO[] mMedicationPrescriptionRowVO;


        /// <summary>
        /// ایجاد سازنده پیش فرض
        /// </summary>
        public SelredexSepasDLL()
        {
        }



        /// <summary>
        /// Plain integer sum with no SDK involvement. In the default unchecked context a result
        /// past int.MaxValue wraps to a negative number; for example int.MaxValue plus 1 gives
        /// int.MinValue.
        /// </summary>
        public int Add(int i1, int i2)
        {
            return i1 + i2;
        }

        /// <summary>
        /// ایجاد سازنده مقدار دهی به نام و شناسه داروخانه و مرکز درمانی
        /// </summary>
        /// <param name="PharmacySystemID"></param>
        /// <param name="PharmacyName"></param>
        /// <param name="HealthCareFacilityID"></param>
        /// <param name="HealthCareFacilityName"></param>
        public void InitializeService(string PharmacySystemID, string PharmacyName, string HealthCareFacilityID, string HealthCareFacilityName)
        {
            //----ایجاد تابع مقدار دهی
            mService = new SDK.Service();

            // Each call builds a new service and overwrites the four identity fields. A
            // prescription already built keeps the IDs it was stamped with, since only NewPres and
            // SetPresAdmission read these fields, and only at the moment they run.
            mPharmacySystemID = PharmacySystemID;
            mHealthCareFacilityID = HealthCareFacilityID;
            mPharmacyName = PharmacyName;
            mHealthCareFacilityName = HealthCareFacilityName;
        }

        /// <summary>
        /// منبع تخصیص داده شده مجدد و مقدار دهی را مجدد
        /// </summary>
        public void NewPres()
        {
            //------تخصیص داده شده مدید
            GC.Collect();

            // A full garbage collection is forced just above, and then the whole message is
            // replaced. Anything set on the previous prescription, including drug rows, is
            // dropped, while results from earlier validation or sending remain in their own
            // fields.
            m_CurPress = new SDK.DataModel.DispensedPrescriptionsMessageVO();


            // Every part the setters write into is allocated here: Person, MsgID, Composition and
            // its Insurance, Admission and DispensedPrescriptions. The MedicationDispensed array
            // is not, so SetPresDispensed must size it before any SetPresDetail call.
            m_CurPress.Person = new SDK.DataModel.PersonInfoVO();
            m_CurPress.MsgID = new SDK.DataModel.MessageIdentifierVO();
            m_CurPress.Composition = new SDK.DataModel.DispensedPrescriptionsCompositionVO();
            m_CurPress.Composition.Insurance = new SDK.DataModel.InsuranceVO();
            m_CurPress.Composition.Admission = new SDK.DataModel.AdmissionVO();

            m_CurPress.Composition.DispensedPrescriptions = new SDK.DataModel.DispensedPrescriptionsVO();

            // The sender identity copies mPharmacySystemID, so InitializeService has to run before
            // NewPres or the ID is null. Issuer, Type and Assigner are fixed strings that match
            // the identifier later built for the admission institute.
            m_CurPress.MsgID.SystemID = new SDK.DataModel.DO_IDENTIFIER();
            m_CurPress.MsgID.SystemID.ID = mPharmacySystemID;
            m_CurPress.MsgID.SystemID.Issuer = "MOHME_IT";
            m_CurPress.MsgID.SystemID.Type = "Org_ID";
            m_CurPress.MsgID.SystemID.Assigner = "MOHME_IT";

            // The facility identifier follows the same fixed Issuer, Type and Assigner pattern,
            // with the ID taken from mHealthCareFacilityID.
            m_CurPress.MsgID.HealthCareFacilityID = new SDK.DataModel.DO_IDENTIFIER();
            m_CurPress.MsgID.HealthCareFacilityID.ID = mHealthCareFacilityID;
            m_CurPress.MsgID.HealthCareFacilityID.Issuer = "MOHME_IT";
            m_CurPress.MsgID.HealthCareFacilityID.Type = "Org_ID";
            m_CurPress.MsgID.HealthCareFacilityID.Assigner = "MOHME_IT";

        }

        /// <summary>
        /// بررسي نسخه جاري به صورت JSON
        /// </summary>
        /// <returns></returns>
        public string ValidatePresJSON()
        {
            // Validates the current message with a null second argument, stores the result for
            // ValidatePres_ErrorMessage, and returns it serialized as JSON. The prescription
            // itself is not changed.
            mValidationResult = new SDK.DataModel.ValidationResultVO();
            mValidationResult = mService.SepasValidator(m_CurPress, null);
            return Newtonsoft.Json.JsonConvert.SerializeObject(mValidationResult);
        }

        /// <summary>
        /// بازگشت فقط خطای بررسی فعلی
        /// </summary>
        /// <returns></returns>
        public string ValidatePres_ErrorMessage()
        {
            // Returns the message kept from the last ValidatePresJSON or ValidatePresInLine call,
            // so one of those must have run first. A later edit to the prescription is not
            // reflected until validation runs again.
            return mValidationResult.ErrorMessage;
        }
        /// <summary>
        /// بررسي نسخه جاري به عنوان بازگشت يک رشته
        /// </summary>
        /// <returns></returns>
        public string ValidatePresInLine()
        {
            // Performs the same validation as ValidatePresJSON and stores the result the same way,
            // but flattens eight of its fields into text instead of JSON.
            mValidationResult = new SDK.DataModel.ValidationResultVO();
            //---بررسی نسخه
            mValidationResult = mService.SepasValidator(m_CurPress, null);
            //---تبدیل خروجی به متن (تما موارد)
            string sResult = "";

            // Each field becomes a newline followed by label:value, and null or empty fields are
            // skipped. The output therefore starts with a newline, and a result with no text
            // fields yields an empty string. For example, only ErrorMessage set to abc gives a
            // newline then ErrorMessage:abc.
            sResult += String2LineStr(mValidationResult.ErrorMessage, "ErrorMessage");
            sResult += String2LineStr(mValidationResult.ErrorSolution, "ErrorSolution");
            sResult += String2LineStr(mValidationResult.ErrorDescription, "ErrorDescription");
            sResult += String2LineStr(mValidationResult.ErrorCategoryCritical, "ErrorCategoryCritical");
            sResult += String2LineStr(mValidationResult.ErrorCategorySource, "ErrorCategorySource");
            sResult += String2LineStr(mValidationResult.ErrorCategoryType, "ErrorCategoryType");
            sResult += String2LineStr(mValidationResult.MessageID, "MessageID");
            sResult += String2LineStr(mValidationResult.NormalizedErrorMessage, "NormalizedErrorMessage");

            return sResult;
        }


        /// <summary>
        /// ارسال نسخه فعلي در فرمت JSON
        /// </summary>
        /// <returns></returns>
        public string SendPres()
        {
            // Submits the message built by the SetPres calls through SaveDispensedPrescription.
            // The result is kept so GetPresResultCompositionUID and the other result getters can
            // read single fields without parsing the returned JSON.
            mSendPresResult = new SDK.DataModel.ResultVO();
            //----ارسال نسخه تجویزی
            mSendPresResult = mService.SaveDispensedPrescription(m_CurPress);

            return Newtonsoft.Json.JsonConvert.SerializeObject(mSendPresResult);
        }

        /// <summary>
        /// بازگشت بسته استعلام شماره پیگیری
        /// </summary>
        /// <returns></returns>
        public string GetPresResultCompositionUID()
        {
            // SendPres must have run before any of these four getters, since each reads
            // mSendPresResult. A null field comes back as an empty string, so the caller never
            // receives a null.
            if (mSendPresResult.CompositionUID != null)
            {
                return mSendPresResult.CompositionUID;
            }
            else
            {
                return "";
            }
        }
        /// <summary>
        /// بازگشت بسته استعلام خطا
        /// </summary>
        /// <returns></returns>
        public string GetPresResultErrorMessage()
        {
            if (mSendPresResult.ErrorMessage != null)
            {
                return mSendPresResult.ErrorMessage;
            }
            else
            {
                return "";
            }
        }
        /// <summary>
        /// بازگشت بستري استعلام شناسه نسخه
        /// </summary>
        /// <returns></returns>
        public string GetPresResultMessageUID()
        {
            if (mSendPresResult.MessageUID != null)
            {
                return mSendPresResult.MessageUID;
            }
            else
            {
                return "";
            }
        }
        /// <summary>
        /// بازگشت بستري استعلام شناسه فرد 
        /// </summary>
        /// <returns></returns>
        public string GetPresResultPatientUID()
        {
            // The SDK property is spelled patientUID with a lower-case p, and this getter exposes
            // it under the PatientUID name with the same null-to-empty rule.
            if (mSendPresResult.patientUID != null)
            {
                return mSendPresResult.patientUID;
            }
            else
            {
                return "";
            }
        }
        #region تنظيم نسخه بصورت پيمدارن
        /// <summary>
        /// تنظيم مشخصات فردي
        /// </summary>
        /// <param name="FirstName"></param>
        /// <param name="LastName"></param>
        /// <param name="FatherName"></param>
        /// <param name="Gender"></param>
        /// <param name="BirthDate"></param>
        /// <param name="BirthTime"></param>
        /// <param name="NationalCode"></param>
        /// <param name="Nationality_Value"></param>
        /// <param name="Nationality_Code"></param>
        /// <param name="EducationLevel_Value"></param>
        /// <param name="EducationLevel_Code"></param>
        /// <param name="FullAddress"></param>
        /// <param name="HomeTel"></param>
        /// <param name="IDCardNumber"></param>
        /// <param name="MaritalStatus_Value"></param>
        /// <param name="MaritalStatus_Code"></param>
        /// <param name="MobileNumber"></param>
        /// <param name="PostalCode"></param>
        /// <param name="Religion_Value"></param>
        /// <param name="Religion_Code"></param>
        /// <returns></returns>
        public string SetPresPerson(string FirstName, string LastName, string FatherName, int Gender, string BirthDate, string BirthTime, string NationalCode, string Nationality_Value, string Nationality_Code, string EducationLevel_Value, string EducationLevel_Code, string FullAddress, string HomeTel, string IDCardNumber, string MaritalStatus_Value, string MaritalStatus_Code, string MobileNumber, string PostalCode, string Religion_Value, string Religion_Code)
        {
            //-------------------مشخصات فردي
            if (FirstName != "")
            {
                // With a first name, both names are stored and FullName joins them with one space.
                // Trailing spaces in the inputs are kept, so a first name ending in a space gives
                // two spaces in FullName.
                m_CurPress.Person.FirstName = FirstName;
                m_CurPress.Person.LastName = LastName;
                m_CurPress.Person.FullName = FirstName + " " + LastName;
            }
            else
            {
                // With an empty first name, both name fields are set empty and the last name is
                // kept only inside FullName. A null FirstName is not equal to the empty string and
                // so takes the first branch instead.
                m_CurPress.Person.FirstName = "";
                m_CurPress.Person.LastName = "";
                m_CurPress.Person.FullName = LastName;
            }
            m_CurPress.Person.Father_FirstName = FatherName;

            // Dates are yyyyMMdd strings and times HH:mm or HH:mm:ss. An empty or null input
            // leaves the field null rather than failing, while a shorter or non-numeric string
            // throws in the parser.
            m_CurPress.Person.BirthDate = InitDO_DATE(BirthDate);
            m_CurPress.Person.BirthTime = InitDO_TIME(BirthTime);
            // National codes of at most ten characters go into NationalCode. Longer ones, say
            // twelve characters, go into a single-entry OtherIdentifier with the fixed MOI_BAFIA
            // issuer and assigner and BAFIA_ID type, and NationalCode stays unset. NationalCode
            // must not be null because its Length is read.
            if (NationalCode.Length <= 10)
            {
                m_CurPress.Person.NationalCode = NationalCode;
            }
            else
            {
                m_CurPress.Person.OtherIdentifier = new SDK.DataModel.DO_IDENTIFIER[1];
                m_CurPress.Person.OtherIdentifier[0] = new SDK.DataModel.DO_IDENTIFIER();
                m_CurPress.Person.OtherIdentifier[0].ID = NationalCode;
                m_CurPress.Person.OtherIdentifier[0].Issuer = "MOI_BAFIA";
                m_CurPress.Person.OtherIdentifier[0].Assigner =  "MOI_BAFIA";  
                m_CurPress.Person.OtherIdentifier[0].Type = "BAFIA_ID";
            }
            // A coded field becomes null when its code is empty, even if a display value was
            // given, because InitDO_CODED_TEXT requires a non-empty code. An empty value paired
            // with a code is still stored.
            m_CurPress.Person.EducationLevel = InitDO_CODED_TEXT("thritaEHR.educationLevel", EducationLevel_Value, EducationLevel_Code);
            m_CurPress.Person.Nationality = InitDO_CODED_TEXT("ISO_3166-1", Nationality_Value, Nationality_Code);
            m_CurPress.Person.FullAddress = FullAddress;
            m_CurPress.Person.HomeTel = HomeTel;
            m_CurPress.Person.IDCardNumber = IDCardNumber;
            m_CurPress.Person.MaritalStatus = InitDO_CODED_TEXT("thritaEHR.maritalStatus", MaritalStatus_Value, MaritalStatus_Code);
            m_CurPress.Person.MobileNumber = MobileNumber;
            m_CurPress.Person.PostalCode = PostalCode;
            m_CurPress.Person.Religion = InitDO_CODED_TEXT("thritaEHR.Religion", Religion_Value, Religion_Code);

            // Gender starts as the code 9 entry, and the switch below overwrites it only for 1, 2
            // or 3.
            m_CurPress.Person.Gender = new SDK.DataModel.DO_CODED_TEXT();
            m_CurPress.Person.Gender.Terminology_id = "thritaEHR.gender";
            m_CurPress.Person.Gender.Value = "تعیین نشده";
            m_CurPress.Person.Gender.Coded_string = "9";

            // For the three known values the incoming integer is used directly as the coded
            // string; for example 2 yields Coded_string 2 with its matching label.
            switch (Gender)
            {
                case 1:
                    {
                        m_CurPress.Person.Gender.Value = "مرد";
                        m_CurPress.Person.Gender.Coded_string = "1";
                        break;
                    }
                case 2:
                    {
                        m_CurPress.Person.Gender.Value = "زن";
                        m_CurPress.Person.Gender.Coded_string = "2";
                        break;
                    }
                case 3:
                    {
                        m_CurPress.Person.Gender.Value = "دوجنسی/ نامشخص";
                        m_CurPress.Person.Gender.Coded_string = "3";
                        break;
                    }
                // Any other number, such as 0 or 4, keeps the code 9 default set above rather than
                // failing.
                default:
                    {
                        break;
                    }
            }
            // Returns only the Person part as JSON, so the caller can check what was stored,
            // including fields that became null.
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Person);
        }
        /// <summary>
        /// مشخصات بيمه
        /// </summary>
        /// <param name="Insurer_Coded_string"></param>
        /// <param name="Insurer_Value"></param>
        /// <param name="InsuranceBox_Coded_string"></param>
        /// <param name="InsuranceBox_Value"></param>
        /// <param name="InsuredNumber"></param>
        /// <param name="InsuranceBookletSerialNumber"></param>
        /// <param name="InsuranceExpirationDate"></param>
        /// <returns></returns>
        public string SetPresInsurance(string Insurer_Coded_string, string Insurer_Value, string InsuranceBox_Coded_string, string InsuranceBox_Value, string InsuredNumber, string InsuranceBookletSerialNumber, string InsuranceExpirationDate)
        {
            //-------------------بيمه
            m_CurPress.Composition.Insurance.Insurer = new SDK.DataModel.DO_CODED_TEXT();
            // Unlike the Person coded fields, insurer and insurance box are built directly. They
            // are therefore always non-null objects, even when the code arguments are empty or
            // null.
            m_CurPress.Composition.Insurance.Insurer.Coded_string = Insurer_Coded_string;
            m_CurPress.Composition.Insurance.Insurer.Terminology_id = "thritaEHR.Insurer";
            m_CurPress.Composition.Insurance.Insurer.Value = Insurer_Value;
            m_CurPress.Composition.Insurance.InsuranceBox = new SDK.DataModel.DO_CODED_TEXT();
            m_CurPress.Composition.Insurance.InsuranceBox.Coded_string = InsuranceBox_Coded_string;
            m_CurPress.Composition.Insurance.InsuranceBox.Terminology_id = "thritaEHR.insuranceBox";
            m_CurPress.Composition.Insurance.InsuranceBox.Value = InsuranceBox_Value;
            m_CurPress.Composition.Insurance.InsuredNumber = InsuredNumber;
            m_CurPress.Composition.Insurance.InsuranceBookletSerialNumber = InsuranceBookletSerialNumber;
            // Only the expiration date goes through the date parser. An empty string leaves it
            // null, and any other value must have at least eight digits.
            m_CurPress.Composition.Insurance.InsuranceExpirationDate = InitDO_DATE(InsuranceExpirationDate);

            // Returns the Insurance part as JSON; other parts of the message are untouched.
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Composition.Insurance);
        }
        /// <summary>
        /// تنظيم مشخصات بستري
        /// </summary>
        /// <param name="AdmissionDate"></param>
        /// <param name="AdmissionTime"></param>
        /// <param name="MedicalRecordNumber"></param>
        /// <param name="AdmissionType_Code"></param>
        /// <param name="AdmissionType_Value"></param>
        /// <param name="AttendingDoctor_FirstName"></param>
        /// <param name="AttendingDoctor_LastName"></param>
        /// <param name="AttendingDoctor_ID"></param>
        /// <returns></returns>
        public string SetPresAdmission(string AdmissionDate, string AdmissionTime, string MedicalRecordNumber, string AdmissionType_Code, string AdmissionType_Value, string AttendingDoctor_FirstName, string AttendingDoctor_LastName, string AttendingDoctor_ID)
        {
            // Fills the Admission part allocated by NewPres. Calling it twice simply overwrites
            // every field, including a new AttendingDoctor object.
            m_CurPress.Composition.Admission.AdmissionDate = InitDO_DATE(AdmissionDate);
            m_CurPress.Composition.Admission.AdmissionTime = InitDO_TIME(AdmissionTime);
            m_CurPress.Composition.Admission.MedicalRecordNumber = MedicalRecordNumber;

            m_CurPress.Composition.Admission.AdmissionType = InitDO_CODED_TEXT("thritaEHR.admissionType", AdmissionType_Value, AdmissionType_Code);
            m_CurPress.Composition.Admission.AttendingDoctor = new SDK.DataModel.HealthcareProviderVO();
            // Name handling mirrors SetPresPerson, except that with an empty first name, FirstName
            // and LastName are left unset instead of being set to empty strings.
            if (AttendingDoctor_FirstName != "")
            {
                m_CurPress.Composition.Admission.AttendingDoctor.FirstName = AttendingDoctor_FirstName;
                m_CurPress.Composition.Admission.AttendingDoctor.LastName = AttendingDoctor_LastName;
                m_CurPress.Composition.Admission.AttendingDoctor.FullName = AttendingDoctor_FirstName + " " + AttendingDoctor_LastName;
            }
            else
            {
                m_CurPress.Composition.Admission.AttendingDoctor.FullName = AttendingDoctor_LastName;
            }
            // InitDO_IDENTIFIER takes Assigner, ID, Issuer and Type in that order, and returns
            // null for an empty or null ID. The doctor therefore has no identifier at all when
            // AttendingDoctor_ID is blank.
            m_CurPress.Composition.Admission.AttendingDoctor.Identifier = InitDO_IDENTIFIER("Med_Council", AttendingDoctor_ID, "Med_Council", "Med_ID");  

            //---تغيير مرتبط به ويژگي بستري
            m_CurPress.Composition.Admission.Institute = new SDK.DataModel.OrganizationVO();
            // The institute is always the pharmacy itself. Its ID and name come from the identity
            // stored by InitializeService, not from any argument, and its type is the fixed code
            // 10 in the thritaEHR.OrganizationType terminology.
            m_CurPress.Composition.Admission.Institute.ID = InitDO_IDENTIFIER("MOHME_IT", mPharmacySystemID, "MOHME_IT", "Org_ID");
            m_CurPress.Composition.Admission.Institute.Name = mPharmacyName;
            m_CurPress.Composition.Admission.Institute.Type = new SDK.DataModel.DO_CODED_TEXT();
            m_CurPress.Composition.Admission.Institute.Type.Value = "داروخانه";
            m_CurPress.Composition.Admission.Institute.Type.Coded_string = "10";
            m_CurPress.Composition.Admission.Institute.Type.Terminology_id = "thritaEHR.OrganizationType";
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Composition.Admission);
        }


        /// <summary>
        /// تنظيم مشخصات مشخصات تحويل نسخه
        /// </summary>
        /// <param name="DateDispense"></param>
        /// <param name="ePrescriptionID"></param>
        /// <param name="PharmacyTechnicalCost"></param>
        /// <param name="Technicians_FirstName"></param>
        /// <param name="Technicians_LastName"></param>
        /// <param name="Technicians_ID"></param>
        /// <returns></returns>
        public string SetPresDispensed(int NumberOfDrugs, string DateDispense, string ePrescriptionID, double PharmacyTechnicalCost, string Technicians_FirstName, string Technicians_LastName, string Technicians_ID)
        {
            // Sets the dispensing date, prescription ID and technical cost, then resets the drug
            // rows. The cost is stored as a quantity whose unit is always the string Rial.
            m_CurPress.Composition.DispensedPrescriptions.DateDispense = InitDO_DATE(DateDispense);
            m_CurPress.Composition.DispensedPrescriptions.ePrescriptionID = ePrescriptionID;


            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicalCost = new SDK.DataModel.DO_QUANTITY();
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicalCost.Magnitude = PharmacyTechnicalCost;
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicalCost.Unit = "Rial";

            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians = new SDK.DataModel.ProviderInfoVO();
            // Same first-name rule as the attending doctor: a blank first name leaves FirstName
            // and LastName unset and puts the last name alone into FullName.
            if (Technicians_FirstName != "")
            {
                m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.FirstName = Technicians_FirstName;
                m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.LastName = Technicians_LastName;
                m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.FullName = Technicians_FirstName + " " + Technicians_LastName;
            }
            else
            {
                m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.FullName = Technicians_LastName;
            }
            // Unlike the attending doctor, the technician identifier is built directly. It exists
            // with the fixed Med_Council issuer and assigner even when Technicians_ID is empty.
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier = new SDK.DataModel.DO_IDENTIFIER();
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Assigner = "Med_Council";
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Issuer = "Med_Council";
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.ID = Technicians_ID;
            m_CurPress.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Type = "Med_ID";

            // Allocates NumberOfDrugs empty slots, and each SetPresDetail call fills one by index.
            // Valid indexes run from 0 to NumberOfDrugs minus 1, so 3 gives rows 0, 1 and 2.
            // Calling this again discards rows already filled, a count of zero leaves no rows, and
            // a negative count throws OverflowException.
            m_CurPress.Composition.DispensedPrescriptions.MedicationDispensed = new SDK.DataModel.MedicationDispensedVO[NumberOfDrugs];

            // Serializes the DispensedPrescriptions part; slots not yet filled appear as null
            // entries in the array.
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Composition.DispensedPrescriptions);
        }

        /// <summary>
        /// تنظيم مشخصات رديف هر دارو در صورت جايگزيني
        /// </summary>
        /// <param name="BatchNumber"></param>
        /// <param name="Drug_FDO_Code"></param>
        /// <param name="Drug_IRC"></param>
        /// <param name="DrugName"></param>
        /// <param name="DeliveredNumber"></param>
        /// <param name="PatientCost"></param>
        /// <param name="InsuranceCost"></param>
        /// <param name="TotalCost"></param>
        /// <param name="Description"></param>
        /// <param name="Frequency_Value"></param>
        /// <param name="Frequency_Code"></param>
        /// <param name="Route_Value"></param>
        /// <param name="Route_Code"></param>
        /// <param name="Shape_Value"></param>
        /// <param name="Shape_Code"></param>
        /// <returns></returns>
        public string SetPresDetailReplaceMedication(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code)
        {
            // Attaches the replacement drug to an existing row, so SetPresDetail must already have
            // filled MedicationDispensed[Row]. An empty slot is null and the assignment throws
            // NullReferenceException, and a Row outside the array throws IndexOutOfRangeException.
            m_CurPress.Composition.DispensedPrescriptions.MedicationDispensed[Row].ReplaceMedication = SetMedicationDispensedVO(BatchNumber, Drug_FDO_Code, Drug_IRC, DrugName, DeliveredNumber, PatientCost, InsuranceCost, TotalCost, Description, Frequency_Value, Frequency_Code, Route_Value, Route_Code, Shape_Value, Shape_Code);
            // Returns the whole DispensedPrescriptions part, not only the changed row.
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Composition.DispensedPrescriptions);
        }

        /// <summary>
        /// تنظيم مشخصات رديف هر دارو در صورت تجويز
        /// </summary>
        /// <param name="BatchNumber"></param>
        /// <param name="Drug_FDO_Code"></param>
        /// <param name="Drug_IRC"></param>
        /// <param name="DrugName"></param>
        /// <param name="DeliveredNumber"></param>
        /// <param name="PatientCost"></param>
        /// <param name="InsuranceCost"></param>
        /// <param name="TotalCost"></param>
        /// <param name="Description"></param>
        /// <param name="Frequency_Value"></param>
        /// <param name="Frequency_Code"></param>
        /// <param name="Route_Value"></param>
        /// <param name="Route_Code"></param>
        /// <param name="Shape_Value"></param>
        /// <param name="Shape_Code"></param>
        /// <returns></returns>
        public string SetPresDetail(int Row, string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code)
        {
            // Overwrites the slot at Row with a freshly built entry, which also drops any
            // replacement medication attached earlier to that row. Row must lie within the array
            // sized by SetPresDispensed.
            m_CurPress.Composition.DispensedPrescriptions.MedicationDispensed[Row] = SetMedicationDispensedVO(BatchNumber, Drug_FDO_Code, Drug_IRC, DrugName, DeliveredNumber, PatientCost, InsuranceCost, TotalCost, Description, Frequency_Value, Frequency_Code, Route_Value, Route_Code, Shape_Value, Shape_Code);
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPress.Composition.DispensedPrescriptions);
        }

        /// <summary>
        /// تنظيم مشخصات رديف هر دارو در صورت تجويز بصورت داخلي
        /// </summary>
        /// <param name="BatchNumber"></param>
        /// <param name="Drug_FDO_Code"></param>
        /// <param name="Drug_IRC"></param>
        /// <param name="DrugName"></param>
        /// <param name="DeliveredNumber"></param>
        /// <param name="PatientCost"></param>
        /// <param name="InsuranceCost"></param>
        /// <param name="TotalCost"></param>
        /// <param name="Description"></param>
        /// <param name="Frequency_Value"></param>
        /// <param name="Frequency_Code"></param>
        /// <param name="Route_Value"></param>
        /// <param name="Route_Code"></param>
        /// <param name="Shape_Value"></param>
        /// <param name="Shape_Code"></param>
        /// <returns></returns>
        public SDK.DataModel.MedicationDispensedVO SetMedicationDispensedVO(string BatchNumber, string Drug_FDO_Code, string Drug_IRC, string DrugName, double DeliveredNumber, double PatientCost, double InsuranceCost, double TotalCost, string Description, string Frequency_Value, string Frequency_Code, string Route_Value, string Route_Code, string Shape_Value, string Shape_Code)
        {
            // Builds one drug entry from flat arguments without touching the current prescription,
            // so SetPresDetail and SetPresDetailReplaceMedication decide where it goes.
            SDK.DataModel.MedicationDispensedVO ires = new SDK.DataModel.MedicationDispensedVO();

            ires.BatchNumber = BatchNumber;
            // A null or empty IRC means the drug is identified by its FDO code, under the FDO-ir
            // terminology, in DrugName. DrugName then becomes null if Drug_FDO_Code is empty.
            if (Drug_IRC == null)
            {
                ires.DrugName = InitDO_CODED_TEXT("FDO-ir", DrugName, Drug_FDO_Code);
            }
            else if (Drug_IRC == "")
            {
                ires.DrugName = InitDO_CODED_TEXT("FDO-ir", DrugName, Drug_FDO_Code);
            }
            else
            {
                // A non-empty IRC takes precedence: the entry carries ProductCode in the IRC
                // terminology and DrugName stays unset. This method therefore sets only one of the
                // two identifiers.
                ires.ProductCode = InitDO_CODED_TEXT("IRC", DrugName, Drug_IRC);
            }
            // A single cost record is created, and its price is TotalCost, the same number stored
            // in the TotalCost field below.
            ires.Costs = new SDK.DataModel.CostDetailsVO[1];
            ires.Costs[0] = new SDK.DataModel.CostDetailsVO();
            ires.Costs[0].Price = new SDK.DataModel.DO_QUANTITY();
            ires.Costs[0].Price.Magnitude = TotalCost;
            ires.Costs[0].Price.Unit = "Rial";

            // DeliveredNumber is a double counted in the unit Each, while the three money amounts
            // are in Rial. None of the figures are checked against one another.
            ires.TotalNumber = new SDK.DataModel.DO_QUANTITY();
            ires.TotalNumber.Magnitude = DeliveredNumber;
            ires.TotalNumber.Unit = "Each";

            ires.PatientCost = new SDK.DataModel.DO_QUANTITY();
            ires.PatientCost.Magnitude = PatientCost;
            ires.PatientCost.Unit = "Rial";

            ires.InsuranceCost = new SDK.DataModel.DO_QUANTITY();
            ires.InsuranceCost.Magnitude = InsuranceCost;
            ires.InsuranceCost.Unit = "Rial";

            ires.TotalCost = new SDK.DataModel.DO_QUANTITY();
            ires.TotalCost.Magnitude = TotalCost;
            ires.TotalCost.Unit = "Rial";

            ires.Description = Description;

            // Frequency and route use the SNOMEDCT terminology and shape uses NCPDP. Each is null
            // when its code argument is empty.
            ires.Frequency = InitDO_CODED_TEXT("SNOMEDCT", Frequency_Value, Frequency_Code);
            ires.Route = InitDO_CODED_TEXT("SNOMEDCT", Route_Value, Route_Code);
            ires.Shape = InitDO_CODED_TEXT("NCPDP", Shape_Value, Shape_Code);

            return ires;
        }

        /// <summary>
        /// تهيه داده هاي تستي نسخه
        /// </summary>
        /// <returns></returns>
        public SDK.DataModel.DispensedPrescriptionsMessageVO PrepareTestPressBase()
        {
            //--------------------اطلاعات نسخه
            SDK.DataModel.DispensedPrescriptionsMessageVO TestPres = new SDK.DataModel.DispensedPrescriptionsMessageVO();

            //--------------- مشخصات فردي تجويز کننده توليد نسخه
            TestPres.Person = new SDK.DataModel.PersonInfoVO();

            // Builds a complete sample message by direct assignment, without touching the service,
            // the stored identity or m_CurPress, and returns a new object on each call.
            TestPres.Person.FirstName = "سینا ";
            TestPres.Person.LastName = "آزمون‌پور ";

            TestPres.Person.Gender = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Person.Gender.Value = "مرد";
            TestPres.Person.Gender.Coded_string = "1";
            TestPres.Person.Gender.Terminology_id = "thritaEHR.gender";

            // Uses the integer date overload, which returns null only when year, month and day are
            // all zero.
            TestPres.Person.BirthDate = InitDO_DATE(1360, 06, 20);

            TestPres.Person.NationalCode = "0012345678";


            TestPres.Person.FullName = TestPres.Person.FirstName + " " + TestPres.Person.LastName;
            TestPres.Person.Nationality = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Person.Nationality.Value = "Iran, Islamic Republic of";
            TestPres.Person.Nationality.Coded_string = "IR";
            TestPres.Person.Nationality.Terminology_id = "ISO_3166-1";


            //------------- شناسه نسخه توليد شده
            TestPres.MsgID = new SDK.DataModel.MessageIdentifierVO();


            //----------------اصل نسخه توليد شده
            TestPres.Composition = new SDK.DataModel.DispensedPrescriptionsCompositionVO();


            //---اطلاعات بیمه نسخه
            TestPres.Composition.Insurance = new SDK.DataModel.InsuranceVO();
            TestPres.Composition.Insurance.Insurer = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Composition.Insurance.Insurer.Coded_string = "1";
            TestPres.Composition.Insurance.Insurer.Terminology_id = "thritaEHR.Insurer";
            TestPres.Composition.Insurance.Insurer.Value = "تامین اجتماعی ";

            TestPres.Composition.Insurance.InsuranceBox = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Composition.Insurance.InsuranceBox.Coded_string = "1";
            TestPres.Composition.Insurance.InsuranceBox.Terminology_id = "thritaEHR.insuranceBox";
            TestPres.Composition.Insurance.InsuranceBox.Value = "بیمه اجباري ";
            TestPres.Composition.Insurance.InsuredNumber = "0087654321";
            TestPres.Composition.Insurance.InsuranceBookletSerialNumber = "0012345678001060";
            TestPres.Composition.Insurance.InsuranceExpirationDate = new SDK.DataModel.DO_DATE();
            TestPres.Composition.Insurance.InsuranceExpirationDate.Year = 1399;
            TestPres.Composition.Insurance.InsuranceExpirationDate.Month = 12;
            TestPres.Composition.Insurance.InsuranceExpirationDate.Day = 29;


            TestPres.Composition.Admission = new SDK.DataModel.AdmissionVO();
            TestPres.Composition.Admission.AdmissionDate = InitDO_DATE(1398, 10, 9);

            TestPres.Composition.Admission.MedicalRecordNumber = "0087654321";
            TestPres.Composition.Admission.AdmissionType = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Composition.Admission.AdmissionType.Coded_string = "1";
            TestPres.Composition.Admission.AdmissionType.Terminology_id = "thritaEHR.admissionType";
            TestPres.Composition.Admission.AdmissionType.Value = "سرپایی ";
            TestPres.Composition.Admission.AttendingDoctor = new SDK.DataModel.HealthcareProviderVO();
            TestPres.Composition.Admission.AttendingDoctor.FirstName = "پرویز";
            TestPres.Composition.Admission.AttendingDoctor.LastName = "نمونه‌فر";
            TestPres.Composition.Admission.AttendingDoctor.Identifier = new SDK.DataModel.DO_IDENTIFIER();
            TestPres.Composition.Admission.AttendingDoctor.Identifier.ID = "10171";
            TestPres.Composition.Admission.AttendingDoctor.Identifier.Issuer = "Med_Council";
            TestPres.Composition.Admission.AttendingDoctor.Identifier.Type = "Med_ID";
            TestPres.Composition.Admission.AttendingDoctor.Identifier.Assigner = "Med_Council";

            // These three assignments replace the doctor names and identifier ID set just above,
            // so only the later values end up in the message.
            TestPres.Composition.Admission.AttendingDoctor.FirstName = "حسن ";
            TestPres.Composition.Admission.AttendingDoctor.LastName = "حسینی ";
            TestPres.Composition.Admission.AttendingDoctor.Identifier.ID = "222";

            TestPres.Composition.Admission.Institute = new SDK.DataModel.OrganizationVO();
            TestPres.Composition.Admission.Institute.ID = new SDK.DataModel.DO_IDENTIFIER();
            TestPres.Composition.Admission.Institute.ID.ID = "PHARMACY-SYSTEM-ID-PLACEHOLDER";
            TestPres.Composition.Admission.Institute.ID.Issuer = "MOHME_IT";
            TestPres.Composition.Admission.Institute.ID.Type = "Org_ID";
            TestPres.Composition.Admission.Institute.ID.Assigner = "MOHME_IT";

            TestPres.Composition.Admission.Institute.Name = "مرکز ارائه دهنده خدمت مجازی جهت تبادل اطلاعات تستی";
            // The second assignment replaces the first, so the institute name is the longer
            // string.
            TestPres.Composition.Admission.Institute.Name = "مرکز ارائه دهنده خدمت مجازی جهت تبادل اطلاعات تستی-نمونه";

            TestPres.Composition.Admission.Institute.Type = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Composition.Admission.Institute.Type.Value = "داروخانه";
            TestPres.Composition.Admission.Institute.Type.Coded_string = "10";
            TestPres.Composition.Admission.Institute.Type.Terminology_id = "thritaEHR.OrganizationType";


            TestPres.Composition.DispensedPrescriptions = new SDK.DataModel.DispensedPrescriptionsVO();
            TestPres.Composition.DispensedPrescriptions.DateDispense = InitDO_DATE(1398, 10, 9);
            TestPres.Composition.DispensedPrescriptions.ePrescriptionID = "";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicalCost = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicalCost.Magnitude = 1600;
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicalCost.Unit = "Rial";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians = new SDK.DataModel.ProviderInfoVO();
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.FirstName = "علی ";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.LastName = "حسینی ";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier = new SDK.DataModel.DO_IDENTIFIER();
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Assigner = "Med_Council";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Issuer = "Med_Council";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.ID = "333";
            TestPres.Composition.DispensedPrescriptions.PharmacyTechnicians.Identifier.Type = "Med_ID";

            //داروی تجویز شده
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed = new SDK.DataModel.MedicationDispensedVO[1];
            // The sample has exactly one drug row, identified by an FDO code in DrugName with no
            // ProductCode. This matches the path SetMedicationDispensedVO takes for an empty IRC.
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0] = new SDK.DataModel.MedicationDispensedVO();

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].BatchNumber = "0011456";
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].DrugName = new SDK.DataModel.DO_CODED_TEXT();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].DrugName.Coded_string = "1141";
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].DrugName.Terminology_id = "FDO-ir";
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].DrugName.Value = "STREPTOKINASE 460,000IU VIAL";

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].Costs = new SDK.DataModel.CostDetailsVO[1];
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].Costs[0] = new SDK.DataModel.CostDetailsVO();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].Costs[0].Price = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].Costs[0].Price.Magnitude = 16600;
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].Costs[0].Price.Unit = "Rial";

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalNumber = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalNumber.Magnitude = 100;
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalNumber.Unit = "Each";

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].PatientCost = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].PatientCost.Magnitude = 4500;
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].PatientCost.Unit = "Rial";

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].InsuranceCost = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].InsuranceCost.Magnitude = 11200;
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].InsuranceCost.Unit = "Rial";

            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalCost = new SDK.DataModel.DO_QUANTITY();
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalCost.Magnitude = 14000;
            TestPres.Composition.DispensedPrescriptions.MedicationDispensed[0].TotalCost.Unit = "Rial";
            //------پایان اطلاعات نسخه

            return TestPres;
        }

        /// <summary>
        /// تهيه داده هاي تستي نسخه گزارش به عنوان
        /// </summary>
        /// <returns></returns>
        public SDK.DataModel.DispensedPrescriptionsMessageVO PrepareTestPress()
        {

            // Unlike PrepareTestPressBase, this goes through the public setters and so has side
            // effects. InitializeService replaces the service and overwrites the stored identity,
            // and NewPres discards whatever prescription was being built.
            InitializeService("PHARMACY-SYSTEM-ID-PLACEHOLDER", "تیم نمونه", "HEALTHCARE-FACILITY-ID-PLACEHOLDER", "مرکز ارائه دهنده خدمت مجازی جهت تبادل اطلاعات تستی");
            NewPres();


            // Gender 1 selects the first case of the switch. The empty birth time and the empty
            // education, marital and religion codes leave those fields null.
            SetPresPerson("سینا ",
                         "آزمون‌پور ",
                         "امیر",
                                  1,
                     "13600620",
                     "",
                     "0012345678",
                     "Iran, Islamic Republic of",
                     "IR",
                         "",
                          "",
                     "",
                     "02100000000",
                     "7635",
                     "",
                     "",
                     "09120000000",
                     "1111111111",
                     "",
                     "");


            // The expiration date argument is eight digits and parses through InitDO_DATE(string)
            // into year, month and day.
            SetPresInsurance("1",
                             "تامین اجتماعی ",
                                          "1",
                             "بیمه اجباري ",
                             "0087654321",
                             "0012345678001060",
                             "13991229");

            // The empty admission time leaves AdmissionTime null; the doctor ID is non-empty, so
            // the doctor gets an identifier.
            SetPresAdmission("13981009",
                            "",
                            "0087654321",
                            "1",
                            "سرپایی ",
                            "پرویز",
                            "نمونه‌فر",
                            "10171");

            // A count of 1 sizes MedicationDispensed to one slot, which is why the SetPresDetail
            // call below uses row 0.
            SetPresDispensed(1,
                             "13981009",
                             "", 1600,
                             "علی ",
                             "حسینی ",
                             "333");

            // The empty IRC argument routes the drug to the FDO-ir DrugName path. The frequency
            // has a code and is kept, while route and shape have empty codes and become null.
            SetPresDetail(0, "0011456", "1141", "", "STREPTOKINASE 460,000IU VIAL", 100, 4500, 11200, 14000, "", "Once daily", "229797004", "", "", "", "");

            // Returns the m_CurPress reference itself rather than a copy, so later SetPres calls
            // also change the object handed out here.
            return m_CurPress;
        }

        /// <summary>
        /// فراخواني راستي آزمايشي بصورت تست
        /// </summary>
        /// <param name="eString"></param>
        /// <returns></returns>
        public string EchoString(string eString)
        {

            // eString is not read. The call sends the test prescription and, as a side effect,
            // leaves the service, identity and current prescription replaced by PrepareTestPress.
            // C# evaluates mService before the argument, so the call goes to the service that
            // existed beforehand, which InitializeService must already have created.
            SDK.DataModel.ResultVO sResult = mService.SaveDispensedPrescription(PrepareTestPress());

            // The save result is returned as JSON exactly as the service produced it.
            return Newtonsoft.Json.JsonConvert.SerializeObject(sResult);
        }
        /// <summary>
        /// بازگشت نسخه کامل  و نسخه و SDK
        /// </summary>
        /// <returns></returns>
        public string GetFullVersion()
        {
            // Static SDK version query that needs no InitializeService call.
            return SDK.Service.GetFullVersion();
        }
        #endregion
        #region تنظيمات عمومي

        /// <summary>
        /// بازگشت نوع SDK براي بررسي نسخه نصب شده
        /// </summary>
        /// <returns></returns>
        public string GetSDKType()
        {
            // Static as well, like VersionInfo below, so these calls work before any service
            // instance exists.
            return SDK.Service.GetSDKType();
        }
        public string VersionInfo()
        {
            return SDK.Service.VersionInfo();
        }



        #endregion

        #region تنظيم و دریافت مشخصات نسخه بصورت خروجي وورودي از نوع ساده

        /// <summary>
        /// استعلام بيمه بيمار به فرمت JSON  ورودي و خروجي
        /// </summary>
        /// <param name="PersonIDJSON"></param>
        /// <param name="ProviderIDJSON"></param>
        /// <returns></returns>
        public string CallupInsuranceByPersonIDJSON(string PersonIDJSON, string ProviderIDJSON)
        {
            // Both arguments are JSON for a DO_IDENTIFIER.
            SDK.DataModel.DO_IDENTIFIER PatientPerson = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.DO_IDENTIFIER>(PersonIDJSON);
            // Both identifiers are passed unchanged to CallupInsurance. Malformed JSON in either
            // argument makes the deserializer throw before the service is called.
            SDK.DataModel.DO_IDENTIFIER RequesterProvider = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.DO_IDENTIFIER>(ProviderIDJSON);
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.CallupInsurance(PatientPerson, RequesterProvider));
        }


        /// <summary>
        /// استعلام بيمه بيمار-جزئيات ورودي و خروجي بصورت ساده
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="ProviderID"></param>
        /// <param name="ProviderIssuer"></param>
        /// <param name="ProviderAssigner"></param>
        /// <param name="ProviderType"></param>
        /// <returns></returns>
        public string CallupInsuranceJSON(string NationalCode, string ProviderID, string ProviderIssuer, string ProviderAssigner, string ProviderType)
        {
            // Wraps the four provider parts into an identifier without checking any of them, so
            // empty strings are sent as given.
            SDK.DataModel.DO_IDENTIFIER ProviderIdentifier = new SDK.DataModel.DO_IDENTIFIER();
            ProviderIdentifier.ID = ProviderID;
            ProviderIdentifier.Issuer = ProviderIssuer;
            ProviderIdentifier.Assigner = ProviderAssigner;
            ProviderIdentifier.Type = ProviderType;

            // Always uses the national-code overload of CallupInsurance, whatever the code length.
            // Only CallupInsuranceInLines switches to the MOI_BAFIA identifier for longer codes.
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.CallupInsurance(NationalCode, ProviderIdentifier));

        }

        /// <summary>
        /// استعلام بيمه بيمار- در قالب يک رشته چند سطري
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="ProviderID"></param>
        /// <param name="ProviderIssuer"></param>
        /// <param name="ProviderAssigner"></param>
        /// <param name="ProviderType"></param>
        /// <returns></returns>
        public string CallupInsuranceInLines(string NationalCode, string ProviderID, string ProviderIssuer, string ProviderAssigner, string ProviderType)
        {
            SDK.DataModel.DO_IDENTIFIER ProviderIdentifier = new SDK.DataModel.DO_IDENTIFIER();
            ProviderIdentifier.ID = ProviderID;
            ProviderIdentifier.Issuer = ProviderIssuer;
            ProviderIdentifier.Assigner = ProviderAssigner;
            ProviderIdentifier.Type = ProviderType;
            // ايجاد بسته خروجي بيمه
            SDK.DataModel.InsuranceInquiryVO[] InsuranceInquiries;
            // Codes longer than ten characters, such as a twelve-character one, are sent as a
            // MOI_BAFIA identifier; ten or fewer use the national-code overload. The same
            // threshold appears in SetPresPerson and GetActivePrescriptionIDByNationalCodeJSON.
            // NationalCode must not be null.
            if (NationalCode.Length > 10)
            {
                SDK.DataModel.DO_IDENTIFIER PersonIdentifier = new SDK.DataModel.DO_IDENTIFIER();
                PersonIdentifier.ID = NationalCode;
                PersonIdentifier.Issuer = "MOI_BAFIA";
                PersonIdentifier.Assigner =  "MOI_BAFIA";
                PersonIdentifier.Type = "BAFIA_ID";
                InsuranceInquiries = mService.CallupInsurance(PersonIdentifier, ProviderIdentifier);
            }
            else
            {
                 InsuranceInquiries = mService.CallupInsurance(NationalCode, ProviderIdentifier);
            }
            //جزئیات بسته خروجی بیمه
            int i;
            string s = "";
            // Every returned record gets a header line with its zero-based index, followed by its
            // fields. An empty array produces an empty string, and records are separated only by
            // their leading newlines.
            for (i = 0; i < InsuranceInquiries.Length; i++)
            {
                // For the second record the header is a newline followed by InsuranceInquiryVO:1.
                // Nested values use the typed helpers, which add suffixes such as _Code or _ID to
                // the label.
                s += Environment.NewLine + "InsuranceInquiryVO:" + i.ToString();
                s += String2LineStr(InsuranceInquiries[i].InquiryID, "InquiryID");
                s += String2LineStr(InsuranceInquiries[i].FirstName, "FirstName");
                s += String2LineStr(InsuranceInquiries[i].LastName, "LastName");
                s += String2LineStr(InsuranceInquiries[i].Nationalcode, "Nationalcode");
                s += DO_DATE2LineStr(InsuranceInquiries[i].ExpirationDate, "ExpirationDate");
                s += String2LineStr(InsuranceInquiries[i].Address, "Address");
                s += DO_DATE2LineStr(InsuranceInquiries[i].BirthDate, "BirthDate");
                s += DO_CODED_TEXT2LineStr(InsuranceInquiries[i].Gender, "Gender");
                s += DO_IDENTIFIER2LineStr(InsuranceInquiries[i].InsuranceNumber, "InsuranceNumber");
                s += DO_CODED_TEXT2LineStr(InsuranceInquiries[i].Insurer, "Insurer");
                s += DO_CODED_TEXT2LineStr(InsuranceInquiries[i].InsurerBox, "InsurerBox");
                s += DO_CODED_TEXT2LineStr(InsuranceInquiries[i].MaritalStatus, "MaritalStatus");
                // The picture field is emitted as its full Base64 text, so the output can be large
                // when a picture is present.
                s += String2LineStr(InsuranceInquiries[i].PictureB64, "PictureB64");
                s += String2LineStr(InsuranceInquiries[i].PostalCode, "PostalCode");
                s += String2LineStr(InsuranceInquiries[i].RecommendationMessage, "RecommendationMessage");
                s += String2LineStr(InsuranceInquiries[i].ErrorMessage, "ErrorMessage");
            }

            return s;
        }

        /// <summary>
        /// دريافت اطلاعات يک فرد براساس کد ملي وسال تولد به فرمت قابل دسترسي سمت کاربر
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="BirthYear"></param>
        /// <returns></returns>
        public string GetPersonByBirthJSON(string NationalCode, int BirthYear)
        {
            // Pass-through query: the PersonVO returned by the service is serialized as-is.
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetPersonByBirth(NationalCode, BirthYear));
        }

        /// <summary>
        /// دريافت اطلاعات يک فرد براساس کد ملي وسال تولد بصورت يکجا و متني
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <param name="BirthYear"></param>
        /// <returns></returns>
        public string GetPersonByBirthInLines(string NationalCode, int BirthYear)
        {
            string s = "";
            // Flattens seven fields. Dates print as year/month/day without padding, and an absent
            // death date adds nothing.
            SDK.DataModel.PersonVO PersonVO = mService.GetPersonByBirth(NationalCode, BirthYear);
            //جزئیات بسته خروجی بیمه
            s += DO_DATE2LineStr(PersonVO.BirthDate, "BirthDate");
            s += DO_DATE2LineStr(PersonVO.DeathDate, "DeathDate");
            s += String2LineStr(PersonVO.Father_FirstName, "Father_FirstName");
            s += String2LineStr(PersonVO.FirstName, "FirstName");
            s += String2LineStr(PersonVO.LastName, "LastName");
            s += String2LineStr(PersonVO.NationalCode, "NationalCode");
            s += DO_CODED_TEXT2LineStr(PersonVO.Nationality, "Nationality");

            return s;
        }

        /// <summary>
        /// دريافت کد نسخ ثبت شده با توجه به شماره ملي در فرمت JSON
        /// </summary>
        /// <param name="NationalCode"></param>
        /// <returns></returns>
        public string GetActivePrescriptionIDByNationalCodeJSON(string NationalCode)
        {
            SDK.DataModel.DO_IDENTIFIER[] PrescriptionIDs;
            // Ten characters or fewer use the national-code query. Longer codes, such as twelve
            // characters, become a MOI_BAFIA identifier for the person-identifier query.
            if (NationalCode.Length <= 10) 
            { 
                PrescriptionIDs = mService.GetActivePrescriptionIDByNationalCode(NationalCode);
            }
            else
            {
                SDK.DataModel.DO_IDENTIFIER PersonIdentifier = new SDK.DataModel.DO_IDENTIFIER();
                PersonIdentifier.ID = NationalCode;
                PersonIdentifier.Issuer = "MOI_BAFIA";
                PersonIdentifier.Assigner = "MOI_BAFIA";
                PersonIdentifier.Type = "BAFIA_ID";
                PrescriptionIDs = mService.GetActivePrescriptionIDByPersonIdentifier(PersonIdentifier);
            }

            // Serializes the identifier array; if the service returns null, Newtonsoft.Json yields
            // the text null.
            return Newtonsoft.Json.JsonConvert.SerializeObject(PrescriptionIDs);

        }
        /// <summary>
        /// دريافت کد نسخ ثبت شده با کد ملي جستجو در فرمت JSON
        /// </summary>
        /// <param name="PersonIdentifierJSON"></param>
        /// <returns></returns>
        public string GetActivePrescriptionIDByPersonIdentifierJSON(string PersonIdentifierJSON)
        {
            // The caller supplies the full identifier as JSON, so no length rule or fixed issuer
            // is applied here, unlike in GetActivePrescriptionIDByNationalCodeJSON.
            SDK.DataModel.DO_IDENTIFIER PersonIdentifier = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.DO_IDENTIFIER>(PersonIdentifierJSON);
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetActivePrescriptionIDByPersonIdentifier(PersonIdentifier));
        }

        /// <summary>
        /// بازیابي مشخصات دارو در فرمت JSON
        /// </summary>
        /// <param name="DrugIRC"></param>
        /// <returns></returns>
        public string GetDrugInfoByIRCJSON(string DrugIRC)
        {
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetDrugInfoByIRC(DrugIRC));
        }

        /// <summary>
        /// بازنشتني مشخصات دارو در قالب طول
        /// </summary>
        /// <param name="DrugIRC"></param>
        /// <returns></returns>
        public string GetDrugInfoByIRCInLines(string DrugIRC)
        {
            // Fields are read from the result without a null check, so the service must return an
            // object. Each missing field simply adds no line.
            SDK.DataModel.DrugInfoVO DrugInfoVO = mService.GetDrugInfoByIRC(DrugIRC);

            string s = "";

            // Price fields go through DO_QUANTITY2LineStr, which writes a _Magnitude and a _Unit
            // line for each, for example ConsumerPrice_Magnitude then ConsumerPrice_Unit.
            s += String2LineStr(DrugInfoVO.EnFullTradeName, "EnFullTradeName");
            s += String2LineStr(DrugInfoVO.FaFullTradeName, "FaFullTradeName");
            s += String2LineStr(DrugInfoVO.DrugGenericName, "DrugGenericName");
            s += DO_CODED_TEXT2LineStr(DrugInfoVO.GTIN, "GTIN");
            s += DO_CODED_TEXT2LineStr(DrugInfoVO.IRC, "IRC");
            s += DO_QUANTITY2LineStr(DrugInfoVO.ConsumerPrice, "ConsumerPrice");
            s += DO_QUANTITY2LineStr(DrugInfoVO.DistributerPrice, "DistributerPrice");
            s += DO_QUANTITY2LineStr(DrugInfoVO.PharmacyPrice, "PharmacyPrice");
            s += DO_IDENTIFIER2LineStr(DrugInfoVO.LicenseOwnerCompanyID, "LicenseOwnerCompanyID");
            s += String2LineStr(DrugInfoVO.LicenseOwnerCompanyName, "LicenseOwnerCompanyName");
            s += DO_IDENTIFIER2LineStr(DrugInfoVO.ProducerCompanyID, "ProducerCompanyID");
            s += String2LineStr(DrugInfoVO.ProducerCompanyName, "ProducerCompanyName");

            return s;
        }

        /// <summary>
        /// دريافت مشخصات تجهيز پزشکي در فرمت JSON
        /// </summary>
        /// <param name="EquipmentIRC"></param>
        /// <returns></returns>
        public string GetEquipmentInfoByIRCJSON(string EquipmentIRC)
        {
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetEquipmentInfoByIRC(EquipmentIRC));
        }

        /// <summary>
        /// دريافت مشخصات تجهيز پزشکي در فرمت رشته اي
        /// </summary>
        /// <param name="EquipmentIRC"></param>
        /// <returns></returns>
        public string GetEquipmentInfoByIRCInLine(string EquipmentIRC)
        {
            // Same pattern as the drug lookup: names first, then coded values, then company
            // identifiers, each skipped when empty.
            SDK.DataModel.EquipmentInfoVO EquipmentInfoVO = mService.GetEquipmentInfoByIRC(EquipmentIRC);
            string s = "";

            s += String2LineStr(EquipmentInfoVO.EnFullTradeName, "EnFullTradeName");
            s += String2LineStr(EquipmentInfoVO.FaFullTradeName, "FaFullTradeName");
            s += String2LineStr(EquipmentInfoVO.LicenseOwnerCompanyName, "LicenseOwnerCompanyName");
            s += String2LineStr(EquipmentInfoVO.ProducerCompanyName, "ProducerCompanyName");
            s += DO_CODED_TEXT2LineStr(EquipmentInfoVO.GTIN, "GTIN");
            s += DO_CODED_TEXT2LineStr(EquipmentInfoVO.IRC, "IRC");
            s += DO_CODED_TEXT2LineStr(EquipmentInfoVO.ProducerCountry, "ProducerCountry");
            s += DO_IDENTIFIER2LineStr(EquipmentInfoVO.LicenseOwnerCompanyID, "LicenseOwnerCompanyID");
            s += DO_IDENTIFIER2LineStr(EquipmentInfoVO.ProducerCompanyID, "ProducerCompanyID");

            return s;
        }

        /// <summary>
        /// دريافت مشخصات متخصص در فرمت JSON
        /// </summary>
        /// <param name="ProviderID"></param>
        /// <returns></returns>
        public string GetHealthCarePorviderInfoJSON(string ProviderID)
        {
            // Only the ID comes from the caller. Issuer, assigner and type are fixed to
            // Med_Council and Med_ID, matching the identifiers built for doctors and technicians.
            SDK.DataModel.DO_IDENTIFIER ProviderIdentifier = new SDK.DataModel.DO_IDENTIFIER();
            ProviderIdentifier.ID = ProviderID;
            ProviderIdentifier.Issuer = "Med_Council";
            ProviderIdentifier.Assigner = "Med_Council";
            ProviderIdentifier.Type = "Med_ID";

            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetHealthCareProviderInfo(ProviderIdentifier));
        }

        /// <summary>
        /// دريافت مشخصات متخصص در فرمت رشته بند
        /// </summary>
        /// <param name="ProviderID"></param>
        /// <returns></returns>
        public string GetHealthCarePorviderInfoInLine(string ProviderID)
        {
            //---برای کاهش اختصاص داده شده
            GC.Collect();

            // A full garbage collection has been forced just above; the identifier built here is
            // the same Med_Council one as in the JSON variant.
            SDK.DataModel.DO_IDENTIFIER ProviderIdentifier = new SDK.DataModel.DO_IDENTIFIER();
            ProviderIdentifier.ID = ProviderID;
            ProviderIdentifier.Issuer = "Med_Council";
            ProviderIdentifier.Assigner = "Med_Council";
            ProviderIdentifier.Type = "Med_ID";

            SDK.DataModel.HealthcareProviderVO HealthcareProviderVO = mService.GetHealthCareProviderInfo(ProviderIdentifier);

            //----تبدیل خروجی به رشته
            string retStr = "";

            // Emits names, specialty, role and identifier; the identifier lines are labelled
            // Identifier_ID, Identifier_Type and so on.
            retStr += String2LineStr(HealthcareProviderVO.FirstName, "FirstName");
            retStr += String2LineStr(HealthcareProviderVO.LastName, "LastName");
            retStr += String2LineStr(HealthcareProviderVO.FullName, "FullName");
            retStr += DO_CODED_TEXT2LineStr(HealthcareProviderVO.Specialty, "Specialty");
            retStr += DO_CODED_TEXT2LineStr(HealthcareProviderVO.Role, "Role");
            retStr += DO_IDENTIFIER2LineStr(HealthcareProviderVO.Identifier, "Identifier");


            return retStr;
        }

        /// <summary>
        /// دريافت مشخصات خسارت بيمه اي در فرمت رشته
        /// </summary>
        /// <param name="ID"></param>
        /// <returns></returns>
        public string GetHealthInsuranceClaimAnalysisJSON(string ID)
        {
            // Pass-through: the ID string goes to the service untouched and its result is
            // serialized.
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetHealthInsuranceClaimAnalysis(ID));
        }
        /// <summary>
        /// ذخیره اطلاعات نسخه دارویی در فرمت JSON
        /// </summary>
        /// <param name="DispensedPrescriptionsMessageJSON"></param>
        /// <returns></returns>
        public string SaveDispensedPrescriptionJSON(string DispensedPrescriptionsMessageJSON)
        {
            // Sends a complete message supplied as JSON, independent of m_CurPress. The result is
            // returned but not stored, so the GetPresResult getters still describe the last
            // SendPres.
            SDK.DataModel.DispensedPrescriptionsMessageVO DispensedPrescriptionsMessage = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.DispensedPrescriptionsMessageVO>(DispensedPrescriptionsMessageJSON);

            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.SaveDispensedPrescription(DispensedPrescriptionsMessage));
        }

        /// <summary>
        /// ارسال بته خسارات بيمه سلامت مشخصات در فرمت JSON
        /// </summary>
        /// <param name="PatientBillJSON"></param>
        /// <returns></returns>
        public string SendHealthInsuranceClaimJSON(string PatientBillJSON)
        {
            // The second argument to SendHealthInsuranceClaim is always null.
            SDK.DataModel.PatientBillMessageVO PatientBill = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.PatientBillMessageVO>(PatientBillJSON);

            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.SendHealthInsuranceClaim(PatientBill, null));
        }

        /// <summary>
        /// بررسي با استفاده از ويژگي هاي تزريق شدي همراه با محدوديت
        /// </summary>
        /// <param name="ObjJSON"></param>
        /// <param name="ValidationTypeJSON"></param>
        /// <returns></returns>
        public string SepasValidatorJSON(string ObjJSON, string ValidationTypeJSON)
        {
            // Deserializing to object gives Newtonsoft.Json token types such as JObject rather
            // than an SDK class, and that token is what reaches the validator. The validation type
            // is a coded text parsed from its own JSON.
            object Obj = Newtonsoft.Json.JsonConvert.DeserializeObject<object>(ObjJSON);
            SDK.DataModel.DO_CODED_TEXT ValidationType = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.DO_CODED_TEXT>(ValidationTypeJSON);

            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.SepasValidator(Obj, ValidationType));
        }

        #region ------------------------
        /// <summary>
        /// بصورت فرم ظاهر کردن مشخصات کاربر دريافت شد
        /// </summary>
        /// <param name="Parameters"></param>
        /// <returns></returns>
        public string DisplayPersonInfoInForm(string Parameters)
        {
            // The form is created and shown on the calling thread. ShowDialog blocks until it
            // closes; the form is then disposed, and the method always returns "0".
            PersonInfoForm PersonForm = new PersonInfoForm();
            // Parameters must be JSON for a PersonInfoVO; FillGridForPerson receives whatever the
            // deserializer produced.
            SDK.DataModel.PersonInfoVO PersonInfoVO = Newtonsoft.Json.JsonConvert.DeserializeObject<SDK.DataModel.PersonInfoVO>(Parameters);
            PersonForm.FillGridForPerson(PersonInfoVO);
            PersonForm.ShowDialog();
            PersonForm.Dispose();
            return "0";
        }
        /// <summary>
        /// فعلا استفاده نشده  - براي نمايش اطلاعات نسخه دريافت شده در قالب فرم
        /// </summary>
        /// <param name="Parameters"></param>
        /// <returns></returns>
        public string DisplayPrescriptionInForm(string Parameters)
        {
            // Returns 0 without reading Parameters or showing anything.
            return "0";
        }

        /// <summary>
        /// بزرگت تحمیلي 16 بیت يونيكد نمودن متن به 
        /// </summary>
        /// <param name="str"></param>
        /// <returns></returns>
        public string ToUnicode(string str)
        {
            // Encodes the text as UTF-16 little-endian, two bytes per code unit, so the loop
            // always has a full pair to read. A null input throws ArgumentNullException.
            byte[] bytes = System.Text.Encoding.Unicode.GetBytes(str);
            string asciiCharacters = string.Empty;
            for (int i = 0; i < bytes.Length; i += 2)
            {
                asciiCharacters += string.Format("{0}{1}", @"\u", (bytes[i] | bytes[i + 1] << 8).ToString("X4"));
            }
            // An empty input yields an empty string, and each UTF-16 code unit contributes exactly
            // six characters of output.
            return asciiCharacters;
        }

        /// <summary>
        /// بازگشت یونیکد از اینترنت که روي 8 بیت قرار دارد
        /// </summary>
        /// <param name="s_unicode"></param>
        /// <returns></returns>
        public string FromUTF8(string s_unicode)
        {
            // Round-trips the text through UTF-8. Well-formed text comes back unchanged, while an
            // unpaired surrogate is replaced by U+FFFD because the default UTF-8 encoding
            // substitutes invalid characters.
            byte[] utfBytes = System.Text.Encoding.UTF8.GetBytes(s_unicode);
            return System.Text.Encoding.UTF8.GetString(utfBytes);

        }

        #endregion ------------------------
        #endregion


        #region مدیریت کد نسخ 
        /// <summary>
        /// دریافت نسخه با کد  شناسه اصلی در فرمت رشته
        /// </summary>
        /// <param name="Issuer"></param>
        /// <param name="Assigner"></param>
        /// <param name="Type"></param>
        /// <param name="sEPrescriptionID"></param>
        /// <returns></returns>
        public string GetPrescriptionMessageByHIDJSON(string Issuer, string Assigner, string Type, string sEPrescriptionID)
        {
            // IDs shorter than five characters return an empty string without contacting the
            // service, and a null ID throws. This method does not fill the row cache used by the
            // GetPresDetail methods.
            if (sEPrescriptionID.Length < 5)
            {
                return "";
            }
            SDK.DataModel.DO_IDENTIFIER EPrescriptionID= new SDK.DataModel.DO_IDENTIFIER();
            EPrescriptionID.ID = sEPrescriptionID;
            EPrescriptionID.Issuer = Issuer ;
            EPrescriptionID.Assigner = Assigner ;
            EPrescriptionID.Type = Type;

            // Issuer, assigner and type come from the caller here, unlike the provider lookups
            // with fixed Med_Council values.
            return Newtonsoft.Json.JsonConvert.SerializeObject(mService.GetPrescriptionMessageByHID(EPrescriptionID));
        }


        /// <summary>
        /// بازگشت تعداد ردیف های نسخه
        /// </summary>
        /// <returns></returns>
        public int GetPresDetailCount()
        {
            // Zero until GetPresHeaderByHIDInLine has loaded a prescription with order rows, and
            // also after a load that found none.
            if (mMedicationPrescriptionRowVO == null )
            {
                return 0;
            }
            else
            {
                return mMedicationPrescriptionRowVO.Length;
            }
        }
        /// <summary>
        /// بازگشت تعداد مواد تشکیل دهنده در یک ردیف
        /// </summary>
        /// <param name="Row"></param>
        /// <returns></returns>
        public int GetPresDetailInGredientCount(int Row)
        {
            if (mMedicationPrescriptionRowVO == null)
            {
                return 0;
            }
            // Rows at or past the end give 0 instead of throwing. Row is expected to be zero or
            // more, since a negative index is not checked and throws.
            if (mMedicationPrescriptionRowVO.Length <= Row)
            {
                return 0;
            }
            if (mMedicationPrescriptionRowVO[Row].Ingredient == null)
            {
                return 0;
            }

            // A row with two ingredients returns 2; the valid ingredient indexes for
            // GetPresDetailInGredientInLine are then 0 and 1.
            return mMedicationPrescriptionRowVO[Row].Ingredient.Length;
        }
        /// <summary>
        /// بازگشت جزئیات جزء مشخصشده یک دارو یا کالای تجویزشده در فرمت رشته
        /// </summary>
        /// <param name="InGr"></param>
        /// <param name="Row"></param>
        /// <returns></returns>
        public string GetPresDetailInGredientInLine(int Row, int InGr)
        {

            string s = "";
            // Each guard returns the empty string, so a caller cannot tell a missing cache from an
            // out-of-range row or ingredient. Checking the counts first avoids that ambiguity.
            if (mMedicationPrescriptionRowVO == null)
            {
                return s;
            }
            if (mMedicationPrescriptionRowVO.Length <= Row)
            {
                return s;
            }
            if (mMedicationPrescriptionRowVO[Row].Ingredient == null)
            {
                return s;
            }
            if (mMedicationPrescriptionRowVO[Row].Ingredient.Length <= InGr)
            {
                return s;
            }


            // The ingredient Amount is written under the label TotalNumber and Role under the
            // label Route, so whoever parses the text must match these labels exactly. AmountMax
            // keeps its own name.
            s += DO_QUANTITY2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient[InGr].Amount, "TotalNumber");
            s += DO_QUANTITY2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient[InGr].AmountMax, "AmountMax");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient[InGr].Role, "Route");
            // The item code and text are written only when the ingredient has an Item.
            if (mMedicationPrescriptionRowVO[Row].Ingredient[InGr].Item != null)
            {
                s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient[InGr].Item.Coding, "ProductCode");
                s += String2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient[InGr].Item.Text, "Item_Text");
            }

            // The row-level description, frequency and route follow each ingredient. Every
            // ingredient's text therefore repeats them, and the Route label can appear twice.
            s += String2LineStr(mMedicationPrescriptionRowVO[Row].Description, "Description");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Frequency, "Frequency");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Route, "Route");


            return s;
        }

        /// <summary>
        /// بازگشت جزئیات هر ردیف نسخه در  فرمت رشته
        /// </summary>
        /// <param name="Row"></param>
        /// <returns></returns>
        public string GetPresDetailByHIDInLine(int Row)
        {
            // Returns one order row as label:value lines. A missing cache or a row past the end
            // gives the same empty string as in the ingredient methods.
            string s = "";
            if (mMedicationPrescriptionRowVO == null)
            {
                return s;
            }
            if (mMedicationPrescriptionRowVO.Length <= Row)
            {
                return s;
            }

            s += String2LineStr(mMedicationPrescriptionRowVO[Row].Description , "Description");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].DrugName, "DrugName");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Frequency, "Frequency");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Priority, "Priority");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].ProductCode, "ProductCode");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Route, "Route");
            s += DO_CODED_TEXT2LineStr(mMedicationPrescriptionRowVO[Row].Shape, "Shape");
            s += DO_QUANTITY2LineStr(mMedicationPrescriptionRowVO[Row].TotalNumber, "TotalNumber");
            // Only the ingredient count is listed here; GetPresDetailInGredientInLine gives each
            // ingredient's details.
            if (mMedicationPrescriptionRowVO[Row].Ingredient != null)
            {
                s += String2LineStr(mMedicationPrescriptionRowVO[Row].Ingredient.Length.ToString(), "Ingredient_Count");
            }

            return s;
        }
        /// <summary>
        /// دریافت مشخصات سمت کاربر با استفاده از کد شناسه
        /// </summary>
        /// <param name="Issuer"></param>
        /// <param name="Assigner"></param>
        /// <param name="Type"></param>
        /// <param name="sEPrescriptionID"></param>
        /// <returns></returns>
        public string GetPresHeaderByHIDInLine(string Issuer, string Assigner, string Type, string sEPrescriptionID)
        {
            // To read a stored prescription, call this first, then GetPresDetailCount, then
            // GetPresDetailByHIDInLine for rows 0 to count minus 1, then the ingredient methods. A
            // short ID returns here before the cache is touched, so rows from the previous load
            // stay available.
            if (sEPrescriptionID.Length < 5)
            {
                return "";
            }

            SDK.DataModel.DO_IDENTIFIER EPrescriptionID=new SDK.DataModel.DO_IDENTIFIER();
            EPrescriptionID.ID = sEPrescriptionID;
            EPrescriptionID.Issuer = Issuer;
            EPrescriptionID.Assigner = Assigner;
            EPrescriptionID.Type = Type;

            // Issuer, assigner and type come from the caller, as in
            // GetPrescriptionMessageByHIDJSON.
            SDK.DataModel.MedicationPrescriptionsMessageVO PressMessageVO = mService.GetPrescriptionMessageByHID(EPrescriptionID);

            string retStr = "";

            //----تنظیمات همیشگی
            mMedicationPrescriptionRowVO = null;

            // The row cache has been cleared just above, so it holds rows only when this load
            // reaches the MedicationPrescriptions block. A missing message or missing orders leave
            // GetPresDetailCount at 0, and a null message returns an empty string.
            if (PressMessageVO != null)
            {
                // Person fields are emitted in a fixed order; absent or empty ones add nothing.
                if (PressMessageVO.Person != null)
                {
                    retStr += DO_DATE2LineStr(PressMessageVO.Person.BirthDate, "BirthDate");

                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.BirthdateAccuracy, "BirthdateAccuracy");
                    retStr += DO_TIME2LineStr(PressMessageVO.Person.BirthTime, "BirthTime");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.EducationLevel, "EducationLevel");
                    retStr += String2LineStr(PressMessageVO.Person.Father_FirstName, "Father_FirstName");
                    retStr += String2LineStr(PressMessageVO.Person.Father_LastName, "Father_LastName");
                    retStr += String2LineStr(PressMessageVO.Person.FirstName, "FirstName");
                    retStr += String2LineStr(PressMessageVO.Person.FullAddress, "FullAddress");
                    retStr += String2LineStr(PressMessageVO.Person.FullName, "FullName");
                    retStr += String2LineStr(PressMessageVO.Person.HomeTel, "HomeTel");
                    retStr += String2LineStr(PressMessageVO.Person.IDCardNumber, "IDCardNumber");
                    retStr += String2LineStr(PressMessageVO.Person.JobDescribtion, "JobDescribtion");
                    retStr += String2LineStr(PressMessageVO.Person.LastName, "LastName");
                    retStr += String2LineStr(PressMessageVO.Person.MobileNumber, "MobileNumber");
                    retStr += String2LineStr(PressMessageVO.Person.Mother_FirstName, "Mother_FirstName");
                    retStr += String2LineStr(PressMessageVO.Person.Mother_LastName, "Mother_LastName");
                    retStr += String2LineStr(PressMessageVO.Person.NationalCode, "NationalCode");
                    retStr += String2LineStr(PressMessageVO.Person.PostalCode, "PostalCode");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.Gender, "Gender");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.MaritalStatus, "MaritalStatus");

                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.Nationality, "Nationality");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.Religion, "Religion");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Person.Job, "Job");

                    
                }

                // Insurance section: booklet number, box, expiry, contribution, insured number,
                // insurer and the SHEBAD identifier, each skipped when absent.
                if (PressMessageVO.Composition.Insurance != null)
                {
                    retStr += String2LineStr(PressMessageVO.Composition.Insurance.InsuranceBookletSerialNumber, "InsuranceBookletSerialNumber");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Insurance.InsuranceBox, "InsurerBox");
                    retStr += DO_DATE2LineStr(PressMessageVO.Composition.Insurance.InsuranceExpirationDate, "InsuranceExpirationDate");
                    retStr += DO_QUANTITY2LineStr(PressMessageVO.Composition.Insurance.InsuranceContribution, "InsuranceContribution");
                    retStr += String2LineStr(PressMessageVO.Composition.Insurance.InsuredNumber, "InsuredNumber");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Insurance.Insurer, "Insurer");
                    retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Insurance.SHEBAD, "SHEBAD");
                }

                // Admission section, with each of the three doctor roles written under its own
                // prefix, for example AttendingDoctor_FirstName or ReferringDoctor_Role.
                if (PressMessageVO.Composition.Admission != null)
                {
                    retStr += DO_DATE2LineStr(PressMessageVO.Composition.Admission.AdmissionDate, "AdmissionDate");
                    retStr += DO_TIME2LineStr(PressMessageVO.Composition.Admission.AdmissionTime, "AdmissionTime");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.AdmissionType, "AdmissionType");

                    if (PressMessageVO.Composition.Admission.AttendingDoctor != null )
                    {
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.FirstName, "AttendingDoctor_FirstName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.LastName, "AttendingDoctor_LastName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.FullName, "AttendingDoctor_FullName");
                        // The doctor identifier uses the bare role name as its prefix, so its
                        // lines read AttendingDoctor_ID, AttendingDoctor_Type and so on.
                        retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.Identifier, "AttendingDoctor");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.Role, "AttendingDoctor_Role");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.AttendingDoctor.Specialty, "AttendingDoctor_Specialty");
                    }
                    if (PressMessageVO.Composition.Admission.AdmittingDoctor != null)
                    {
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.FirstName, "AdmittingDoctor_FirstName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.LastName, "AdmittingDoctor_LastName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.FullName, "AdmittingDoctor_FullName");
                        retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.Identifier, "AdmittingDoctor");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.Role, "AdmittingDoctor_Role");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.AdmittingDoctor.Specialty, "AdmittingDoctor_Specialty");

                    }
                    if (PressMessageVO.Composition.Admission.ReferringDoctor != null)
                    {
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.FirstName, "ReferringDoctor_FirstName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.LastName, "ReferringDoctor_LastName");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.FullName, "ReferringDoctor_FullName");
                        retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.Identifier, "ReferringDoctor");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.Role, "ReferringDoctor_Role");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.ReferringDoctor.Specialty, "ReferringDoctor_Specialty");
                    }
                    // EMSID, record number and encounter reason are written whenever Admission
                    // exists, whichever doctors are present.
                    retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Admission.EMSID, "EMSID");
                    retStr += String2LineStr(PressMessageVO.Composition.Admission.MedicalRecordNumber, "MedicalRecordNumber");
                    retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.ReasonForEncounter, "ReasonForEncounter");


                    if (PressMessageVO.Composition.Admission.Institute != null)
                    {
                        retStr += DO_IDENTIFIER2LineStr(PressMessageVO.Composition.Admission.Institute.ID, "Institute");
                        retStr += String2LineStr(PressMessageVO.Composition.Admission.Institute.Name, "Institute_Name");
                        retStr += DO_CODED_TEXT2LineStr(PressMessageVO.Composition.Admission.Institute.Type, "Institute_Type");
                    }
                }

                // Only this block fills the row cache. The count line reports how many orders
                // exist, and the Orders array becomes the data behind every row getter.
                if (PressMessageVO.Composition.MedicationPrescriptions != null)
                {
                    retStr += String2LineStr(PressMessageVO.Composition.MedicationPrescriptions.ePrescriptionID, "ePrescriptionID");
                    retStr += DO_DATE2LineStr(PressMessageVO.Composition.MedicationPrescriptions.ExpiryDate, "ExpiryDate");
                    retStr += DO_DATE2LineStr(PressMessageVO.Composition.MedicationPrescriptions.IssueDate, "IssueDate");
                    retStr += DO_TIME2LineStr(PressMessageVO.Composition.MedicationPrescriptions.IssueTime, "IssueTime");

                    // For three orders this writes a newline followed by
                    // MedicationPrescriptions_Count:3.
                    retStr += String2LineStr(PressMessageVO.Composition.MedicationPrescriptions.Orders.Length.ToString(), "MedicationPrescriptions_Count");

                    // The cache holds a reference to the array returned by the service, not a
                    // copy.
                    mMedicationPrescriptionRowVO = PressMessageVO.Composition.MedicationPrescriptions.Orders;

                }
            }

            // The header text starts with a newline whenever any field was written. An empty
            // result together with a zero row count means nothing was found.
            return retStr;
        }
/// <summary>
/// تبدیل مشخصات شناسه به طول
/// </summary>
/// <param name="dt"></param>
/// <param name="sn"></param>
/// <returns></returns>
        private string DO_IDENTIFIER2LineStr(SDK.DataModel.DO_IDENTIFIER dt, string sn)
        {
            string retStr = "";

            if (dt == null)
            {
                return retStr;
            }
            // Writes up to four lines in the order ID, Type, Assigner, Issuer, skipping null
            // parts; unlike in String2LineStr, an empty part is still written. With label Insurer
            // and only ID 5 set, the result is a newline then Insurer_ID:5.
            if (dt.ID != null)
            {
                retStr += Environment.NewLine + sn + "_ID:" + dt.ID;
            }

            if (dt.Type != null)
            {
                retStr += Environment.NewLine + sn + "_Type:" + dt.Type;
            }
            if (dt.Assigner != null)
            {
                retStr += Environment.NewLine + sn + "_Assigner:" + dt.Assigner;
            }
            if (dt.Issuer != null)
            {
                retStr += Environment.NewLine + sn + "_Issuer:" + dt.Issuer;
            }

            return retStr;
        }
        /// <summary>
        /// تبدیل مشخصات کمیت به طول
        /// </summary>
        /// <param name="dq"></param>
        /// <param name="sn"></param>
        /// <returns></returns>
        private string DO_QUANTITY2LineStr(SDK.DataModel.DO_QUANTITY dq, string sn)
        {
            string retStr = "";

            if (dq == null)
            {
                return retStr;
            }
            // Nothing is written when the quantity or its magnitude is missing.
            if (dq.Magnitude == null )
            {
                return retStr;
            }

            retStr += Environment.NewLine + sn + "_Magnitude:" + dq.Magnitude.ToString();
            // Magnitude prints with the default ToString under the current culture, so 1600 shows
            // as 1600. Unit is expected to be set whenever Magnitude is, since ToString is called
            // on it.
            retStr += Environment.NewLine + sn + "_Unit:" + dq.Unit.ToString();

            return retStr;
        }
        /// <summary>
        /// تبدیل مشخصات متن به طول
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="sn"></param>
        /// <returns></returns>
        private string DO_CODED_TEXT2LineStr(SDK.DataModel.DO_CODED_TEXT dt, string sn)
        {
            string retStr = "";

            if (dt == null)
            {
                return retStr;
            }
            // Writes up to three lines in the order Code, Value, Terminology_id, each skipped only
            // when null. The labels use _Code rather than the field name Coded_string.
            if (dt.Coded_string != null)
            {
                retStr += Environment.NewLine + sn + "_Code:" + dt.Coded_string;
            }

            if (dt.Value != null)
            {
                retStr += Environment.NewLine + sn + "_Value:" + dt.Value;
            }
            if (dt.Terminology_id != null)
            {
                retStr += Environment.NewLine + sn + "_Terminology_id:" + dt.Terminology_id;
            }
            return retStr;
        }
        /// <summary>
        /// تبدیل مشخصات متن به طول
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="sn"></param>
        /// <returns></returns>
        private string String2LineStr(string dt, string sn)
        {
            string retStr = "";

            if (dt == null)
            {
                return retStr;
            }
            // Null and empty values both produce nothing, so a field never appears as a label with
            // an empty value.
            if (dt == "")
            {
                return retStr;
            }
            // Output is a newline, the label, a colon and the value; label LastName with value X
            // gives a newline then LastName:X.
            retStr += Environment.NewLine + sn + ":" + dt;
            return retStr;
        }

        /// <summary>
        /// تبدیل مشخصات تاریخ به رشته طولی
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="sn"></param>
        /// <returns></returns>
        private string DO_DATE2LineStr(SDK.DataModel.DO_DATE dt, string sn)
        {
            string retStr = "";

            if (dt == null)
            {
                return retStr;
            }
            // No line is written when the date or its year is missing.
            if (dt.Year == null)
            {
                return retStr;
            }

            // Parts are joined by slashes without zero padding, so Year 12, Month 3, Day 4 prints
            // as 12/3/4.
            retStr += Environment.NewLine + sn + ":" + dt.Year.ToString() + "/" + dt.Month.ToString() + "/" + dt.Day.ToString();

            return retStr;
        }

        /// <summary>
        /// تبدیل مشخصات زمان به رشته طولی
        /// </summary>
        /// <param name="dt"></param>
        /// <param name="sn"></param>
        /// <returns></returns>
        private string DO_TIME2LineStr(SDK.DataModel.DO_TIME dt, string sn)
        {
            string retStr = "";

            if (dt == null)
            {
                return retStr;
            }
            // No line is written when the time or its hour is missing.
            if (dt.Hour == null)
            {
                return retStr;
            }

            // Time parts are joined by dots without padding, so Hour 9, Minute 5, Second 0 prints
            // as 9.5.0.
            retStr += Environment.NewLine + sn + ":" + dt.Hour.ToString() + "." + dt.Minute.ToString() + "." + dt.Second.ToString();

            return retStr;
        }
        #endregion

        #region مقدار دهی انواع داده
        /// <summary>
        /// ایجاد تاریخ از سال و ماه و روز
        /// </summary>
        /// <param name="year"></param>
        /// <param name="month"></param>
        /// <param name="day"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_DATE InitDO_DATE(int year, int month, int day)
        {
            // All three parts zero means no date and returns null, which is how callers leave a
            // date field empty. Any nonzero part, for example year 1 with month and day 0, still
            // builds a date, and the values are stored as given.
            if (year == 0 && month == 0 && day == 0)
            {
                return null;
            }
            SDK.DataModel.DO_DATE ires = new SDK.DataModel.DO_DATE();
            ires.Day = day;
            ires.Month = month;
            ires.Year = year;
            return ires;
        }

        /// <summary>
        /// ایجاد تاریخ از رشته به فرمت yyyyMMdd
        /// </summary>
        /// <param name="sdate"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_DATE InitDO_DATE(string sdate)
        {
            // Null or empty text means no date. Otherwise the string must hold at least eight
            // characters in yyyyMMdd layout; shorter text throws ArgumentOutOfRangeException and
            // non-digits throw FormatException.
            if (sdate == null)
            {
                return null;
            }
            if (sdate == "")
            {
                return null;
            }
            // Fixed slices: characters 0 to 3 give the year, 4 to 5 the month and 6 to 7 the day,
            // so 12345678 yields year 1234, month 56, day 78. Characters after the eighth are
            // ignored.
            int year = Convert.ToInt32(sdate.Substring(0, 4));
            int month = Convert.ToInt32(sdate.Substring(4, 2));
            int day = Convert.ToInt32(sdate.Substring(6, 2));
            return InitDO_DATE(year, month, day);
        }

        /// <summary>
        /// ایجاد زمان از ساعت و دقیقه و ثانیه
        /// </summary>
        /// <param name="hour"></param>
        /// <param name="minute"></param>
        /// <param name="second"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_TIME InitDO_TIME(int hour, int minute, int second)
        {
            // Returns null for 0, 0, 0, so midnight given as all zeros is treated as no time;
            // every other combination builds a time with the values as given.
            if (hour == 0 && minute == 0 && second == 0)
            {
                return null;
            }
            SDK.DataModel.DO_TIME ires = new SDK.DataModel.DO_TIME();
            ires.Hour = hour;
            ires.Minute = minute;
            ires.Second = second;
            return ires;
        }

        /// <summary>
        /// ایجاد زمان از رشته به فرمت HH:mm:ss
        /// </summary>
        /// <param name="stime"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_TIME InitDO_TIME(string stime)
        {
            // Null or empty text means no time.
            if (stime == null)
            {
                return null;
            }
            if (stime == "")
            {
                return null;
            }
            // Hours come from characters 0 to 1 and minutes from 3 to 4, and the separator
            // positions are skipped without checking what they hold. The input must be at least
            // five characters long.
            int hour = Convert.ToInt32(stime.Substring(0, 2));
            int minute = Convert.ToInt32(stime.Substring(3, 2));
            // Seconds are read only when the text has eight or more characters: 09:30 gives 9, 30,
            // 0, while 09:30:15 gives 9, 30, 15.
            int second = stime.Length >= 8 ? Convert.ToInt32(stime.Substring(6, 2)) : 0;
            return InitDO_TIME(hour, minute, second);
        }

        /// <summary>
        /// ایجاد شناسه
        /// </summary>
        /// <param name="Assigner"></param>
        /// <param name="ID"></param>
        /// <param name="Issuer"></param>
        /// <param name="Type"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_IDENTIFIER InitDO_IDENTIFIER(string Assigner, string ID, string Issuer, string Type)
        {
            // A null or empty ID yields no identifier at all, whatever the other three parts are.
            // Note the parameter order Assigner, ID, Issuer, Type when calling.
            if (ID == null)
            {
                return null;
            }
            if (ID == "")
            {
                return null;
            }
            SDK.DataModel.DO_IDENTIFIER ires = new SDK.DataModel.DO_IDENTIFIER();
            ires.Assigner = Assigner;
            ires.ID = ID;
            ires.Issuer = Issuer;
            ires.Type = Type;
            return ires;
        }

        /// <summary>
        /// ایجاد متن کد شده
        /// </summary>
        /// <param name="Terminology_id"></param>
        /// <param name="Value"></param>
        /// <param name="Coded_string"></param>
        /// <returns></returns>
        public SDK.DataModel.DO_CODED_TEXT InitDO_CODED_TEXT(string Terminology_id, string Value, string Coded_string)
        {
            // A null value or code returns null, and so does an empty code. An empty value with a
            // non-empty code still builds an entry.
            if (Value == null || Coded_string == null)
            {
                return null;
            }
            if (Coded_string == "")
            {
                return null;
            }
            // Terminology_id is stored as passed; callers supply fixed terminology names such as
            // thritaEHR.maritalStatus or SNOMEDCT.
            SDK.DataModel.DO_CODED_TEXT ires = new SDK.DataModel.DO_CODED_TEXT();
            ires.Terminology_id = Terminology_id;
            ires.Value = Value;
            ires.Coded_string = Coded_string;
            return ires;
        }
        #endregion
    }
}
