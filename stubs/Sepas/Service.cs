// Stand-in of the SEPAS SDK's Service: the national health-record exchange is replaced by the
// registry in sepas-data.json beside this assembly, and what is sent is kept in memory for the
// life of the process, shared by every Service instance.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using SDK.DataModel;

namespace SDK
{
    public class Service
    {
        // Filled by Json.NET from sepas-data.json.
#pragma warning disable CS0649
        private class Registry
        {
            public PersonVO[] Persons;
            public InsuranceInquiryVO[] Insurances;
            public DrugInfoVO[] Drugs;
            public EquipmentInfoVO[] Equipment;
            public HealthcareProviderVO[] Providers;
            public MedicationPrescriptionsMessageVO[] Prescriptions;
        }
#pragma warning restore CS0649

        private static readonly object mSentLock = new object();
        private static readonly List<DispensedPrescriptionsMessageVO> mDispensed = new List<DispensedPrescriptionsMessageVO>();
        private static readonly Dictionary<string, string> mPatientUIDs = new Dictionary<string, string>();
        private static readonly Dictionary<string, ResultVO> mClaims = new Dictionary<string, ResultVO>();

        private readonly Registry mData;

        public Service()
        {
            string folder = Path.GetDirectoryName(new Uri(typeof(Service).Assembly.CodeBase).LocalPath);
            mData = JsonConvert.DeserializeObject<Registry>(File.ReadAllText(Path.Combine(folder, "sepas-data.json")));
        }

        public static string GetFullVersion()
        {
            return typeof(Service).Assembly.GetName().Version.ToString();
        }

        public static string GetSDKType()
        {
            return typeof(Service).Assembly.GetCustomAttribute<AssemblyProductAttribute>().Product;
        }

        public static string VersionInfo()
        {
            return GetSDKType() + " " + GetFullVersion();
        }

        public PersonVO GetPersonByBirth(string NationalCode, int BirthYear)
        {
            return mData.Persons.FirstOrDefault(p => p.NationalCode == NationalCode && p.BirthDate != null && p.BirthDate.Year == BirthYear);
        }

        public InsuranceInquiryVO[] CallupInsurance(string NationalCode, DO_IDENTIFIER Provider)
        {
            return mData.Insurances.Where(i => i.Nationalcode == NationalCode).Select(i =>
            {
                InsuranceInquiryVO inquiry = JToken.FromObject(i).ToObject<InsuranceInquiryVO>();
                inquiry.InquiryID = NewID();
                return inquiry;
            }).ToArray();
        }

        public InsuranceInquiryVO[] CallupInsurance(DO_IDENTIFIER Person, DO_IDENTIFIER Provider)
        {
            return CallupInsurance(Person == null ? null : Person.ID, Provider);
        }

        public DrugInfoVO GetDrugInfoByIRC(string IRC)
        {
            return mData.Drugs.FirstOrDefault(d => d.IRC != null && d.IRC.Coded_string == IRC);
        }

        public EquipmentInfoVO GetEquipmentInfoByIRC(string IRC)
        {
            return mData.Equipment.FirstOrDefault(e => e.IRC != null && e.IRC.Coded_string == IRC);
        }

        public HealthcareProviderVO GetHealthCareProviderInfo(DO_IDENTIFIER Identifier)
        {
            return mData.Providers.FirstOrDefault(p => p.Identifier != null && Identifier != null && p.Identifier.ID == Identifier.ID);
        }

        public MedicationPrescriptionsMessageVO GetPrescriptionMessageByHID(DO_IDENTIFIER ePrescriptionID)
        {
            return mData.Prescriptions.FirstOrDefault(p => ePrescriptionID != null && p.Composition.MedicationPrescriptions.ePrescriptionID == ePrescriptionID.ID);
        }

        public DO_IDENTIFIER[] GetActivePrescriptionIDByNationalCode(string NationalCode)
        {
            return ActivePrescriptionIDs(person => person.NationalCode == NationalCode);
        }

        public DO_IDENTIFIER[] GetActivePrescriptionIDByPersonIdentifier(DO_IDENTIFIER PersonIdentifier)
        {
            string id = PersonIdentifier == null ? null : PersonIdentifier.ID;
            return ActivePrescriptionIDs(person => person.NationalCode == id || (person.OtherIdentifier != null && person.OtherIdentifier.Any(o => o != null && o.ID == id)));
        }

        private DO_IDENTIFIER[] ActivePrescriptionIDs(Func<PersonInfoVO, bool> isPerson)
        {
            lock (mSentLock)
            {
                return mData.Prescriptions
                    .Select(p => p.Person != null && isPerson(p.Person) ? p.Composition.MedicationPrescriptions.ePrescriptionID : null)
                    .Where(id => id != null && !mDispensed.Any(d => d.Composition.DispensedPrescriptions.ePrescriptionID == id))
                    .Select(id => new DO_IDENTIFIER { ID = id }).ToArray();
            }
        }

        /// <summary>
        /// Checks what the exchange needs to accept a dispensed prescription, given as the message
        /// itself or as a parsed JSON tree of one.
        /// </summary>
        public ValidationResultVO SepasValidator(object Obj, DO_CODED_TEXT ValidationType)
        {
            DispensedPrescriptionsMessageVO message = Obj as DispensedPrescriptionsMessageVO;
            if (message == null && Obj != null)
            {
                message = JToken.FromObject(Obj).ToObject<DispensedPrescriptionsMessageVO>();
            }

            // Each failure is the failing field's path and its name.
            List<KeyValuePair<string, string>> failures = new List<KeyValuePair<string, string>>();
            void Fail(string fieldPath, string field) => failures.Add(new KeyValuePair<string, string>(fieldPath, field));
            if (PersonCode(message == null ? null : message.Person) == null)
            {
                Fail("Person.NationalCode", "NationalCode or OtherIdentifier");
            }
            DispensedPrescriptionsVO dispensed = message == null || message.Composition == null ? null : message.Composition.DispensedPrescriptions;
            string path = "Composition.DispensedPrescriptions.";
            if (dispensed == null || dispensed.DateDispense == null || dispensed.DateDispense.Year == null)
            {
                Fail(path + "DateDispense", "DateDispense");
            }
            if (dispensed == null || dispensed.MedicationDispensed == null || dispensed.MedicationDispensed.Length == 0)
            {
                Fail(path + "MedicationDispensed", "MedicationDispensed");
            }
            else
            {
                for (int i = 0; i < dispensed.MedicationDispensed.Length; i++)
                {
                    MedicationDispensedVO row = dispensed.MedicationDispensed[i];
                    string rowPath = path + "MedicationDispensed[" + i + "]";
                    if (row == null)
                    {
                        Fail(rowPath, "MedicationDispensed[" + i + "]");
                    }
                    else if (!IsCoded(row.DrugName) && !IsCoded(row.ProductCode))
                    {
                        Fail(rowPath + ".DrugName", "MedicationDispensed[" + i + "].DrugName or ProductCode");
                    }
                }
            }

            ValidationResultVO result = new ValidationResultVO();
            result.MessageID = NewID();
            if (failures.Count > 0)
            {
                result.ErrorMessage = "Required field is missing: " + failures[0].Value;
                result.ErrorDescription = string.Join("; ", failures.Select(f => "Required field is missing: " + f.Value));
                result.ErrorCategorySource = failures[0].Key;
            }
            return result;
        }

        public ResultVO SaveDispensedPrescription(DispensedPrescriptionsMessageVO DispensedPrescriptionsMessage)
        {
            ValidationResultVO validation = SepasValidator(DispensedPrescriptionsMessage, null);
            if (validation.ErrorMessage != null)
            {
                return new ResultVO { ErrorMessage = validation.ErrorMessage };
            }
            lock (mSentLock)
            {
                mDispensed.Add(DispensedPrescriptionsMessage);
                return new ResultVO { CompositionUID = NewID(), MessageUID = NewID(), patientUID = PatientUID(PersonCode(DispensedPrescriptionsMessage.Person)) };
            }
        }

        public ResultVO SendHealthInsuranceClaim(PatientBillMessageVO PatientBill, object Options)
        {
            string code = PersonCode(PatientBill == null ? null : PatientBill.Person);
            if (code == null)
            {
                return new ResultVO { ErrorMessage = "Required field is missing: Person.NationalCode" };
            }
            lock (mSentLock)
            {
                ResultVO result = new ResultVO { MessageUID = NewID(), patientUID = PatientUID(code) };
                mClaims[result.MessageUID] = result;
                return result;
            }
        }

        public ResultVO GetHealthInsuranceClaimAnalysis(string ID)
        {
            lock (mSentLock)
            {
                ResultVO result;
                return ID != null && mClaims.TryGetValue(ID, out result) ? result : new ResultVO { ErrorMessage = "Unknown health insurance claim ID: " + ID };
            }
        }

        private static string PersonCode(PersonInfoVO person)
        {
            if (person == null)
            {
                return null;
            }
            if (!string.IsNullOrEmpty(person.NationalCode))
            {
                return person.NationalCode;
            }
            return person.OtherIdentifier == null ? null : person.OtherIdentifier.Select(o => o == null ? null : o.ID).FirstOrDefault(id => !string.IsNullOrEmpty(id));
        }

        private static bool IsCoded(DO_CODED_TEXT text)
        {
            return text != null && !string.IsNullOrEmpty(text.Coded_string);
        }

        /// <summary>
        /// The same person keeps the same patient UID; call it under mSentLock.
        /// </summary>
        private static string PatientUID(string personCode)
        {
            string uid;
            if (!mPatientUIDs.TryGetValue(personCode, out uid))
            {
                uid = NewID();
                mPatientUIDs[personCode] = uid;
            }
            return uid;
        }

        private static string NewID()
        {
            return Guid.NewGuid().ToString();
        }
    }
}
