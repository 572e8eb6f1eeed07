// Stand-in of the SEPAS SDK's data model: only the types and fields that BraviRo reads or writes.
namespace SDK.DataModel
{
    public class DO_IDENTIFIER
    {
        public string ID;
        public string Issuer;
        public string Assigner;
        public string Type;
    }

    public class DO_CODED_TEXT
    {
        public string Terminology_id;
        public string Value;
        public string Coded_string;
    }

    public class DO_QUANTITY
    {
        public double? Magnitude;
        public string Unit;
    }

    public class DO_DATE
    {
        public int? Year;
        public int? Month;
        public int? Day;
    }

    public class DO_TIME
    {
        public int? Hour;
        public int? Minute;
        public int? Second;
    }

    public class PersonInfoVO
    {
        public string FirstName;
        public string LastName;
        public string FullName;
        public string Father_FirstName;
        public string Father_LastName;
        public string Mother_FirstName;
        public string Mother_LastName;
        public string NationalCode;
        public DO_IDENTIFIER[] OtherIdentifier;
        public DO_CODED_TEXT Gender;
        public DO_DATE BirthDate;
        public DO_CODED_TEXT BirthdateAccuracy;
        public DO_TIME BirthTime;
        public DO_CODED_TEXT Nationality;
        public DO_CODED_TEXT EducationLevel;
        public DO_CODED_TEXT MaritalStatus;
        public DO_CODED_TEXT Religion;
        public DO_CODED_TEXT Job;
        public string JobDescribtion;
        public string FullAddress;
        public string HomeTel;
        public string MobileNumber;
        public string PostalCode;
        public string IDCardNumber;
    }

    public class PersonVO
    {
        public string FirstName;
        public string LastName;
        public string Father_FirstName;
        public string NationalCode;
        public DO_DATE BirthDate;
        public DO_DATE DeathDate;
        public DO_CODED_TEXT Nationality;
    }

    public class MessageIdentifierVO
    {
        public DO_IDENTIFIER SystemID;
        public DO_IDENTIFIER HealthCareFacilityID;
    }

    public class DispensedPrescriptionsMessageVO
    {
        public PersonInfoVO Person;
        public MessageIdentifierVO MsgID;
        public DispensedPrescriptionsCompositionVO Composition;
    }

    public class DispensedPrescriptionsCompositionVO
    {
        public InsuranceVO Insurance;
        public AdmissionVO Admission;
        public DispensedPrescriptionsVO DispensedPrescriptions;
    }

    public class DispensedPrescriptionsVO
    {
        public DO_DATE DateDispense;
        public string ePrescriptionID;
        public DO_QUANTITY PharmacyTechnicalCost;
        public ProviderInfoVO PharmacyTechnicians;
        public MedicationDispensedVO[] MedicationDispensed;
    }

    public class MedicationDispensedVO
    {
        public string BatchNumber;
        public DO_CODED_TEXT DrugName;
        public DO_CODED_TEXT ProductCode;
        public CostDetailsVO[] Costs;
        public DO_QUANTITY TotalNumber;
        public DO_QUANTITY PatientCost;
        public DO_QUANTITY InsuranceCost;
        public DO_QUANTITY TotalCost;
        public string Description;
        public DO_CODED_TEXT Frequency;
        public DO_CODED_TEXT Route;
        public DO_CODED_TEXT Shape;
        public MedicationDispensedVO ReplaceMedication;
    }

    public class CostDetailsVO
    {
        public DO_QUANTITY Price;
    }

    public class InsuranceVO
    {
        public DO_CODED_TEXT Insurer;
        public DO_CODED_TEXT InsuranceBox;
        public string InsuredNumber;
        public string InsuranceBookletSerialNumber;
        public DO_DATE InsuranceExpirationDate;
        public DO_QUANTITY InsuranceContribution;
        public DO_IDENTIFIER SHEBAD;
    }

    public class AdmissionVO
    {
        public DO_DATE AdmissionDate;
        public DO_TIME AdmissionTime;
        public string MedicalRecordNumber;
        public DO_CODED_TEXT AdmissionType;
        public HealthcareProviderVO AttendingDoctor;
        public HealthcareProviderVO AdmittingDoctor;
        public HealthcareProviderVO ReferringDoctor;
        public DO_IDENTIFIER EMSID;
        public DO_CODED_TEXT ReasonForEncounter;
        public OrganizationVO Institute;
    }

    public class HealthcareProviderVO
    {
        public string FirstName;
        public string LastName;
        public string FullName;
        public DO_IDENTIFIER Identifier;
        public DO_CODED_TEXT Specialty;
        public DO_CODED_TEXT Role;
    }

    public class ProviderInfoVO
    {
        public string FirstName;
        public string LastName;
        public string FullName;
        public DO_IDENTIFIER Identifier;
    }

    public class OrganizationVO
    {
        public DO_IDENTIFIER ID;
        public string Name;
        public DO_CODED_TEXT Type;
    }

    public class ResultVO
    {
        public string CompositionUID;
        public string MessageUID;
        public string patientUID;
        public string ErrorMessage;
    }

    public class ValidationResultVO
    {
        public string MessageID;
        public string ErrorMessage;
        public string ErrorSolution;
        public string ErrorDescription;
        public string ErrorCategoryCritical;
        public string ErrorCategorySource;
        public string ErrorCategoryType;
        public string NormalizedErrorMessage;
    }

    public class InsuranceInquiryVO
    {
        public string InquiryID;
        public string FirstName;
        public string LastName;
        public string Nationalcode;
        public DO_DATE BirthDate;
        public DO_CODED_TEXT Gender;
        public DO_CODED_TEXT MaritalStatus;
        public string Address;
        public string PostalCode;
        public DO_IDENTIFIER InsuranceNumber;
        public DO_CODED_TEXT Insurer;
        public DO_CODED_TEXT InsurerBox;
        public DO_DATE ExpirationDate;
        public string PictureB64;
        public string RecommendationMessage;
        public string ErrorMessage;
    }

    public class DrugInfoVO
    {
        public string EnFullTradeName;
        public string FaFullTradeName;
        public string DrugGenericName;
        public DO_CODED_TEXT GTIN;
        public DO_CODED_TEXT IRC;
        public DO_QUANTITY ConsumerPrice;
        public DO_QUANTITY DistributerPrice;
        public DO_QUANTITY PharmacyPrice;
        public DO_IDENTIFIER LicenseOwnerCompanyID;
        public string LicenseOwnerCompanyName;
        public DO_IDENTIFIER ProducerCompanyID;
        public string ProducerCompanyName;
    }

    public class EquipmentInfoVO
    {
        public string EnFullTradeName;
        public string FaFullTradeName;
        public DO_CODED_TEXT GTIN;
        public DO_CODED_TEXT IRC;
        public DO_CODED_TEXT ProducerCountry;
        public DO_IDENTIFIER LicenseOwnerCompanyID;
        public string LicenseOwnerCompanyName;
        public DO_IDENTIFIER ProducerCompanyID;
        public string ProducerCompanyName;
    }

    public class MedicationPrescriptionsMessageVO
    {
        public PersonInfoVO Person;
        public MedicationPrescriptionsCompositionVO Composition;
    }

    public class MedicationPrescriptionsCompositionVO
    {
        public InsuranceVO Insurance;
        public AdmissionVO Admission;
        public MedicationPrescriptionsVO MedicationPrescriptions;
    }

    public class MedicationPrescriptionsVO
    {
        public string ePrescriptionID;
        public DO_DATE IssueDate;
        public DO_TIME IssueTime;
        public DO_DATE ExpiryDate;
        public MedicationPrescriptionRowVO[] Orders;
    }

    public class MedicationPrescriptionRowVO
    {
        public DO_CODED_TEXT DrugName;
        public DO_CODED_TEXT ProductCode;
        public DO_CODED_TEXT Shape;
        public DO_CODED_TEXT Route;
        public DO_CODED_TEXT Frequency;
        public DO_CODED_TEXT Priority;
        public DO_QUANTITY TotalNumber;
        public string Description;
        public IngredientVO[] Ingredient;
    }

    public class IngredientVO
    {
        public IngredientItemVO Item;
        public DO_CODED_TEXT Role;
        public DO_QUANTITY Amount;
        public DO_QUANTITY AmountMax;
    }

    public class IngredientItemVO
    {
        public DO_CODED_TEXT Coding;
        public string Text;
    }

    public class PatientBillMessageVO
    {
        public PersonInfoVO Person;
        public MessageIdentifierVO MsgID;
    }
}
