using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using BraviRo;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Xunit;

namespace BackEnd.Tests
{
    /// <summary>
    /// BraviRo's jobs, called through ISepasInterface as a COM client calls them, on the SDK
    /// stand-in's data.
    /// </summary>
    public class SelredexSepasDLLTests
    {
        /// <summary>
        /// The text forms put a newline before every key:value pair, so the asserts look for NL +
        /// key instead of a trailing newline.
        /// </summary>
        private static readonly string NL = Environment.NewLine;
        /// <summary>
        /// A person identifier of type BAFIA_ID, whose 12-digit ID is the same code that tests also
        /// pass as a national code.
        /// </summary>
        private const string BafiaID = "{\"ID\":\"112233445566\",\"Issuer\":\"MOI_BAFIA\",\"Assigner\":\"MOI_BAFIA\",\"Type\":\"BAFIA_ID\"}";
        private readonly ISepasInterface mSepas = new SelredexSepasDLL();

        public SelredexSepasDLLTests()
        {
            // The first code comes back as Institute.ID.ID in the admission part, as the
            // prescription test checks.
            mSepas.InitializeService("PHARMACY-1", "داروخانه نمونه", "FACILITY-1", "مرکز نمونه");
        }

        /// <summary>
        /// Builds a one-row prescription and returns what each Set call returned.
        /// </summary>
        private string[] BuildPrescription(string nationalCode, string ePrescriptionID)
        {
            // Starts an empty prescription. The five results, in order, are person, insurance,
            // admission, dispensed and detail, and callers index them 0 to 4.
            mSepas.NewPres();
            return new[]
            {
                mSepas.SetPresPerson("Ali", "Rezaei", "Reza", 1, "13650211", "08:30", nationalCode, "Iran", "IR", "", "", "Tehran", "021", "12", "", "", "0912", "1111", "", ""),
                mSepas.SetPresInsurance("1", "تامین اجتماعی", "1", "بیمه اجباري", "0087654321", "001", "14051229"),
                mSepas.SetPresAdmission("14030901", "", "MR-1", "1", "سرپایی", "پرویز", "نمونه‌فر", "10171"),
                mSepas.SetPresDispensed(1, "14030902", ePrescriptionID, 1600, "علی", "حسینی", "333"),
                mSepas.SetPresDetail(0, "B1", "", "1228020050001", "AMOXICILLIN 500MG CAP", 20, 500, 2000, 2500, "", "Every eight hours", "307469008", "", "", "", ""),
            };
        }

        [Fact]
        public void BuildsPrescriptionFromTheSetCalls()
        {
            // The results are parsed in the order that BuildPrescription returned them.
            JObject[] set = BuildPrescription("0012345678", "").Select(JObject.Parse).ToArray();
            Assert.Equal("Ali Rezaei", (string)set[0]["FullName"]);
            // Dates go in as yyyyMMdd text and come out as parts: "13650211" gives Year 1365,
            // "08:30" gives Minute 30 and "14051229" gives Day 29 of the insurance expiry.
            Assert.Equal(1365, (int)set[0]["BirthDate"]["Year"]);
            Assert.Equal(30, (int)set[0]["BirthTime"]["Minute"]);
            Assert.Equal("1", (string)set[0]["Gender"]["Coded_string"]);
            Assert.Equal(29, (int)set[1]["InsuranceExpirationDate"]["Day"]);
            Assert.Equal("1", (string)set[2]["AdmissionType"]["Coded_string"]);
            Assert.Equal("PHARMACY-1", (string)set[2]["Institute"]["ID"]["ID"]);
            Assert.Equal("10171", (string)set[2]["AttendingDoctor"]["Identifier"]["ID"]);
            // Only row 0 was set, so MedicationDispensed has one element. Its drug was given by
            // IRC as ProductCode, which leaves DrugName null, and the price of 2500 lands in
            // Costs[0].
            JToken row = set[4]["MedicationDispensed"].Single();
            Assert.Equal("1228020050001", (string)row["ProductCode"]["Coded_string"]);
            Assert.Equal(JTokenType.Null, row["DrugName"].Type);
            Assert.Equal(2500, (double)row["Costs"][0]["Price"]["Magnitude"]);

            // Gives row 0 a replacement drug; code 1141 goes into DrugName with terminology FDO-ir
            // instead of into ProductCode.
            JObject replaced = JObject.Parse(mSepas.SetPresDetailReplaceMedication(0, "B2", "1141", "", "STREPTOKINASE", 1, 0, 0, 0, "", "", "", "", "", "", ""));
            JToken replacement = replaced["MedicationDispensed"][0]["ReplaceMedication"];
            Assert.Equal("1141", (string)replacement["DrugName"]["Coded_string"]);
            Assert.Equal("FDO-ir", (string)replacement["DrugName"]["Terminology_id"]);
        }

        [Fact]
        public void SetPresPersonSendsLongCodesAsBafiaAndDefaultsNamesAndGender()
        {
            mSepas.NewPres();
            // The 12-digit code does not go into NationalCode but into OtherIdentifier as
            // BAFIA_ID. The asserts also expect FullName "Sample", LastName "", gender 7 coded as
            // "9" and a null BirthDate for the empty date.
            JObject person = JObject.Parse(mSepas.SetPresPerson("", "Sample", "", 7, "", "", "112233445566", "", "", "", "", "", "", "", "", "", "", "", "", ""));
            Assert.Equal(JTokenType.Null, person["NationalCode"].Type);
            Assert.Equal("BAFIA_ID", (string)person["OtherIdentifier"][0]["Type"]);
            Assert.Equal("Sample", (string)person["FullName"]);
            Assert.Equal("", (string)person["LastName"]);
            Assert.Equal("9", (string)person["Gender"]["Coded_string"]);
            Assert.Equal(JTokenType.Null, person["BirthDate"].Type);
        }

        [Fact]
        public void ValidatesTheBuiltPrescription()
        {
            BuildPrescription("0012345678", "");
            // A complete prescription validates with a null ErrorMessage. The text form then
            // starts with MessageID and holds no key containing "Error".
            JObject result = JObject.Parse(mSepas.ValidatePresJSON());
            Assert.Equal(JTokenType.Null, result["ErrorMessage"].Type);
            Assert.Null(mSepas.ValidatePres_ErrorMessage());
            string lines = mSepas.ValidatePresInLine();
            Assert.StartsWith(NL + "MessageID:", lines);
            Assert.DoesNotContain("Error", lines);
        }

        [Fact]
        public void ValidationNamesTheFirstMissingFieldAndListsThemAll()
        {
            mSepas.NewPres();
            // Two dispensed rows are declared but only row 0 is set, and its drug fields are
            // empty, so validation reports both row 0's drug and the whole of row 1.
            mSepas.SetPresDispensed(2, "", "", 0, "", "", "");
            mSepas.SetPresDetail(0, "", "", "", "", 1, 0, 0, 0, "", "", "", "", "", "", "");
            string lines = mSepas.ValidatePresInLine();
            // ErrorMessage names only the first missing field, while ErrorDescription lists every
            // one of them, separated by "; ".
            Assert.StartsWith(NL + "ErrorMessage:Required field is missing: NationalCode or OtherIdentifier" + NL + "ErrorDescription:", lines);
            Assert.Contains("DateDispense; Required field is missing: MedicationDispensed[0].DrugName or ProductCode; Required field is missing: MedicationDispensed[1]" + NL, lines);
            // ErrorCategorySource gives the path of the first missing field.
            Assert.Contains(NL + "ErrorCategorySource:Person.NationalCode" + NL, lines);
            Assert.Equal("Required field is missing: NationalCode or OtherIdentifier", mSepas.ValidatePres_ErrorMessage());
        }

        [Fact]
        public void SendsThePrescriptionAndKeepsThePatientUIDOfTheSamePerson()
        {
            // Two sends for the same national code get the same patient UID but a new message UID
            // for each send.
            BuildPrescription("0012345678", "");
            JObject sent = JObject.Parse(mSepas.SendPres());
            Assert.Equal((string)sent["MessageUID"], mSepas.GetPresResultMessageUID());
            Assert.Equal((string)sent["CompositionUID"], mSepas.GetPresResultCompositionUID());
            Assert.NotEqual("", mSepas.GetPresResultCompositionUID());
            Assert.Equal("", mSepas.GetPresResultErrorMessage());
            string patientUID = mSepas.GetPresResultPatientUID();

            BuildPrescription("0012345678", "");
            mSepas.SendPres();
            Assert.Equal(patientUID, mSepas.GetPresResultPatientUID());
            Assert.NotEqual((string)sent["MessageUID"], mSepas.GetPresResultMessageUID());
        }

        [Fact]
        public void SendingAnInvalidPrescriptionGivesItsErrorAndNoUIDs()
        {
            // An empty prescription fails validation on send: the error is the first missing field
            // and every UID getter gives "".
            mSepas.NewPres();
            mSepas.SendPres();
            Assert.Equal("Required field is missing: NationalCode or OtherIdentifier", mSepas.GetPresResultErrorMessage());
            Assert.Equal("", mSepas.GetPresResultCompositionUID());
            Assert.Equal("", mSepas.GetPresResultMessageUID());
            Assert.Equal("", mSepas.GetPresResultPatientUID());
        }

        [Fact]
        public void EchoStringSendsTheSamplePrescription()
        {
            // EchoString ignores nothing it can be shown to use; the test expects a successful
            // send with a composition UID and no error.
            JObject result = JObject.Parse(mSepas.EchoString("ping"));
            Assert.Equal(JTokenType.Null, result["ErrorMessage"].Type);
            Assert.NotEmpty((string)result["CompositionUID"]);
        }

        [Fact]
        public void ReportsTheSDKVersionWithoutInitializeService()
        {
            // No InitializeService call: the version getters work on a bare instance.
            ISepasInterface sepas = new SelredexSepasDLL();
            Assert.Equal("1.0.0.0", sepas.GetFullVersion());
            Assert.Equal("SEPAS SDK stand-in", sepas.GetSDKType());
            Assert.Equal("SEPAS SDK stand-in 1.0.0.0", sepas.VersionInfo());
        }

        [Fact]
        public void CallsUpInsuranceByNationalCodeOrBafiaIdentifier()
        {
            // The JSON result is an array of insurance records, and this person has exactly one.
            JArray byCode = JArray.Parse(mSepas.CallupInsuranceJSON("0012345678", "10171", "Med_Council", "Med_Council", "Med_ID"));
            Assert.Equal("تامین اجتماعی", (string)byCode.Single()["Insurer"]["Value"]);
            string lines = mSepas.CallupInsuranceInLines("0012345678", "10171", "Med_Council", "Med_Council", "Med_ID");
            // The text form numbers each record with InsuranceInquiryVO:0 and prints dates with
            // slashes, for example 1405/12/29.
            Assert.StartsWith(NL + "InsuranceInquiryVO:0" + NL + "InquiryID:", lines);
            Assert.Contains(NL + "ExpirationDate:1405/12/29" + NL, lines);
            Assert.Contains(NL + "InsuranceNumber_ID:0087654321" + NL, lines);
            // Calling up by the 12-digit code also works, and the record shows that code in
            // Nationalcode.
            Assert.Contains(NL + "Nationalcode:112233445566" + NL, mSepas.CallupInsuranceInLines("112233445566", "10171", "Med_Council", "Med_Council", "Med_ID"));
            JArray byID = JArray.Parse(mSepas.CallupInsuranceByPersonIDJSON(BafiaID, "{\"ID\":\"10171\",\"Type\":\"Med_ID\"}"));
            Assert.Equal("Karim", (string)byID.Single()["FirstName"]);
            // An unknown national code gives empty text rather than an error.
            Assert.Equal("", mSepas.CallupInsuranceInLines("0099999999", "10171", "Med_Council", "Med_Council", "Med_ID"));
        }

        [Fact]
        public void FindsPersonByNationalCodeAndBirthYear()
        {
            Assert.Equal("امیر", (string)JObject.Parse(mSepas.GetPersonByBirthJSON("0012345678", 1360))["Father_FirstName"]);
            // Numbers are not zero-padded: month 6 prints as 1360/6/20. Nationality prints as
            // three keys with the _Code, _Value and _Terminology_id suffixes.
            Assert.Equal(NL + "BirthDate:1360/6/20" + NL + "Father_FirstName:امیر" + NL + "FirstName:سینا" + NL + "LastName:آزمون‌پور" +
                NL + "NationalCode:0012345678" + NL + "Nationality_Code:IR" + NL + "Nationality_Value:Iran, Islamic Republic of" +
                NL + "Nationality_Terminology_id:ISO_3166-1", mSepas.GetPersonByBirthInLines("0012345678", 1360));
            // A birth year that does not match gives the JSON text "null", not an empty string.
            Assert.Equal("null", mSepas.GetPersonByBirthJSON("0012345678", 1361));
        }

        [Fact]
        public void ListsActivePrescriptionIDsUntilDispensed()
        {
            // Each person has one active prescription ID, found either by national code or by the
            // BAFIA identifier.
            Assert.Equal("1403090100001", (string)JArray.Parse(mSepas.GetActivePrescriptionIDByNationalCodeJSON("0012345678")).Single()["ID"]);
            Assert.Equal("1403090200002", (string)JArray.Parse(mSepas.GetActivePrescriptionIDByNationalCodeJSON("112233445566")).Single()["ID"]);
            Assert.Equal("1403090200002", (string)JArray.Parse(mSepas.GetActivePrescriptionIDByPersonIdentifierJSON(BafiaID)).Single()["ID"]);

            // Sending a dispensed prescription that carries ePrescriptionID 1403090200002
            // dispenses that prescription, after which the identifier lists no active IDs, "[]".
            BuildPrescription("112233445566", "1403090200002");
            mSepas.SendPres();
            Assert.Equal("", mSepas.GetPresResultErrorMessage());
            Assert.Equal("[]", mSepas.GetActivePrescriptionIDByPersonIdentifierJSON(BafiaID));
        }

        [Fact]
        public void GetsDrugAndEquipmentInfoByIRC()
        {
            Assert.Equal("AMOXICILLIN", (string)JObject.Parse(mSepas.GetDrugInfoByIRCJSON("1228020050001"))["DrugGenericName"]);
            // In the text form the trade name comes first, and nested values flatten to keys such
            // as ConsumerPrice_Magnitude and ProducerCompanyID_ID.
            string drug = mSepas.GetDrugInfoByIRCInLines("1228011140001");
            Assert.StartsWith(NL + "EnFullTradeName:STREPTOKINASE 460,000IU VIAL" + NL, drug);
            Assert.Contains(NL + "ConsumerPrice_Magnitude:16600" + NL + "ConsumerPrice_Unit:Rial" + NL, drug);
            Assert.Contains(NL + "ProducerCompanyID_ID:10001" + NL, drug);
            // An IRC that is not known gives "null".
            Assert.Equal("null", mSepas.GetDrugInfoByIRCJSON("0"));

            Assert.Equal("INSULIN SYRINGE 1ML", (string)JObject.Parse(mSepas.GetEquipmentInfoByIRCJSON("4456000100001"))["EnFullTradeName"]);
            Assert.Contains(NL + "ProducerCountry_Code:IR" + NL, mSepas.GetEquipmentInfoByIRCInLine("4456000100001"));
        }

        [Fact]
        public void GetsHealthCareProviderByMedicalCouncilID()
        {
            Assert.Equal("پرویز نمونه‌فر", (string)JObject.Parse(mSepas.GetHealthCarePorviderInfoJSON("10171"))["FullName"]);
            // The text form prints the parts of the name, then FullName, then the four parts of
            // the identifier.
            Assert.Equal(NL + "FirstName:حسن" + NL + "LastName:حسینی" + NL + "FullName:حسن حسینی" + NL + "Identifier_ID:222" +
                NL + "Identifier_Type:Med_ID" + NL + "Identifier_Assigner:Med_Council" + NL + "Identifier_Issuer:Med_Council",
                mSepas.GetHealthCarePorviderInfoInLine("222"));
        }

        [Fact]
        public void SendsHealthInsuranceClaimAndReadsItsAnalysis()
        {
            string sent = mSepas.SendHealthInsuranceClaimJSON("{\"Person\":{\"NationalCode\":\"0012345678\"}}");
            // Analysis by the MessageUID of a sent claim returns exactly the JSON that the send
            // returned.
            Assert.Equal(sent, mSepas.GetHealthInsuranceClaimAnalysisJSON((string)JObject.Parse(sent)["MessageUID"]));
            // A claim without a national code fails with an ErrorMessage that names
            // Person.NationalCode, and an unknown message UID fails with an error that names that
            // UID.
            Assert.Contains("Person.NationalCode", (string)JObject.Parse(mSepas.SendHealthInsuranceClaimJSON("{\"Person\":{}}"))["ErrorMessage"]);
            Assert.Contains("claim-0", (string)JObject.Parse(mSepas.GetHealthInsuranceClaimAnalysisJSON("claim-0"))["ErrorMessage"]);
        }

        [Fact]
        public void SavesAndValidatesMessagesGivenAsJSON()
        {
            // The sample comes from a separate instance, so mSepas's own prescription stays
            // untouched.
            string sample = JsonConvert.SerializeObject(new SelredexSepasDLL().PrepareTestPressBase());
            JObject saved = JObject.Parse(mSepas.SaveDispensedPrescriptionJSON(sample));
            Assert.Equal(JTokenType.Null, saved["ErrorMessage"].Type);
            Assert.NotEmpty((string)saved["MessageUID"]);

            // This coded type selects the dispensed-prescription rules of the validator.
            string type = "{\"Terminology_id\":\"thritaEHR.validationType\",\"Value\":\"DispensedPrescription\",\"Coded_string\":\"1\"}";
            Assert.Equal(JTokenType.Null, JObject.Parse(mSepas.SepasValidatorJSON(sample, type))["ErrorMessage"].Type);
            JObject noDate = JObject.Parse(sample);
            // Setting DateDispense to null makes the sample fail, and ErrorCategorySource gives
            // the full JSON path of the field.
            noDate["Composition"]["DispensedPrescriptions"]["DateDispense"] = null;
            JObject result = JObject.Parse(mSepas.SepasValidatorJSON(noDate.ToString(), type));
            Assert.Equal("Required field is missing: DateDispense", (string)result["ErrorMessage"]);
            Assert.Equal("Composition.DispensedPrescriptions.DateDispense", (string)result["ErrorCategorySource"]);
        }

        [Fact]
        public void DisplaysPersonInfoInAGridOfItsSetFields()
        {
            List<string> rows = new List<string>();
            // A Windows Forms timer, whose Tick runs only while this thread pumps messages. Every
            // 200 ms it reads the grid of each open PersonInfoForm as name=value rows and closes
            // the form, which lets DisplayPersonInfoInForm return "0".
            Timer timer = new Timer { Interval = 200 };
            timer.Tick += (sender, e) =>
            {
                foreach (PersonInfoForm form in Application.OpenForms.OfType<PersonInfoForm>().ToList())
                {
                    DataGridView grid = form.Controls.OfType<DataGridView>().Single();
                    rows.AddRange(grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value + "=" + r.Cells[1].Value));
                    form.Close();
                }
            };
            timer.Start();
            string person = "{\"FirstName\":\"سینا\",\"NationalCode\":\"0012345678\",\"HomeTel\":\"\",\"Gender\":{\"Value\":\"مرد\",\"Coded_string\":\"1\"},\"BirthDate\":{\"Year\":1360,\"Month\":6,\"Day\":20}}";
            Assert.Equal("0", mSepas.DisplayPersonInfoInForm(person));
            timer.Dispose();
            // The empty HomeTel is left out. Gender shows its Value, not its Coded_string, and
            // BirthDate is printed as 1360/6/20.
            Assert.Equal(new[] { "FirstName=سینا", "NationalCode=0012345678", "Gender=مرد", "BirthDate=1360/6/20" }, rows);
        }

        [Fact]
        public void ReadsPrescriptionByIDWithItsRowsAndIngredients()
        {
            // The message fetched by ID holds the whole Person part, national code included.
            JObject message = JObject.Parse(mSepas.GetPrescriptionMessageByHIDJSON("MOHME_IT", "MOHME_IT", "ePrescriptionID", "1403090100001"));
            Assert.Equal("0012345678", (string)message["Person"]["NationalCode"]);
            string header = mSepas.GetPresHeaderByHIDInLine("MOHME_IT", "MOHME_IT", "ePrescriptionID", "1403090100001");
            Assert.Contains(NL + "AttendingDoctor_ID:10171" + NL, header);
            // The issue time prints as hour.minute.second without padding, and the header ends
            // with the number of prescription rows.
            Assert.Contains(NL + "IssueTime:10.30.0" + NL, header);
            Assert.EndsWith(NL + "MedicationPrescriptions_Count:2", header);
            // The detail and ingredient getters read the rows of the last header fetch, without
            // fetching again.
            Assert.Equal(2, mSepas.GetPresDetailCount());
            Assert.Contains(NL + "ProductCode_Code:1228020050001" + NL, mSepas.GetPresDetailByHIDInLine(0));
            Assert.EndsWith(NL + "Ingredient_Count:2", mSepas.GetPresDetailByHIDInLine(1));
            Assert.Equal(0, mSepas.GetPresDetailInGredientCount(0));
            Assert.Equal(2, mSepas.GetPresDetailInGredientCount(1));
            // Ingredient (1, 1) is the second ingredient of row 1, printed as amounts, product
            // code, item text and route.
            Assert.Equal(NL + "TotalNumber_Magnitude:70" + NL + "TotalNumber_Unit:g" + NL + "AmountMax_Magnitude:100" + NL + "AmountMax_Unit:g" +
                NL + "ProductCode_Code:1228030020001" + NL + "ProductCode_Value:EUCERIN BASE" + NL + "ProductCode_Terminology_id:IRC" + NL + "Item_Text:Base" +
                NL + "Route_Code:6064005" + NL + "Route_Value:Topical" + NL + "Route_Terminology_id:SNOMEDCT", mSepas.GetPresDetailInGredientInLine(1, 1));
        }

        [Fact]
        public void RowGettersReadTheLastHeaderFetch()
        {
            mSepas.GetPresHeaderByHIDInLine("", "", "", "1403090100001");
            // Unknown ID 1234 gives "" but leaves the rows of the previous fetch readable, so the
            // count stays 2. Indexes past the end, and row 0, which has no ingredients, give "".
            Assert.Equal("", mSepas.GetPresHeaderByHIDInLine("", "", "", "1234"));
            Assert.Equal("", mSepas.GetPrescriptionMessageByHIDJSON("", "", "", "1234"));
            Assert.Equal(2, mSepas.GetPresDetailCount());
            Assert.Equal("", mSepas.GetPresDetailByHIDInLine(2));
            Assert.Equal("", mSepas.GetPresDetailInGredientInLine(1, 2));
            Assert.Equal("", mSepas.GetPresDetailInGredientInLine(0, 0));

            // The 13-digit unknown ID gives "" and also empties the kept rows, so both counts drop
            // to 0.
            Assert.Equal("", mSepas.GetPresHeaderByHIDInLine("", "", "", "9999999999999"));
            Assert.Equal(0, mSepas.GetPresDetailCount());
            Assert.Equal(0, mSepas.GetPresDetailInGredientCount(1));
        }

        [Fact]
        public void AddsTwoNumbers()
        {
            Assert.Equal(5, mSepas.Add(2, 3));
        }

        [Fact]
        public void ConvertsTextToUnicodeEscapesAndThroughUTF8()
        {
            SelredexSepasDLL sepas = new SelredexSepasDLL();
            Assert.Equal(@"\u0041\u0645", sepas.ToUnicode("Aم"));
            Assert.Equal("سلام", sepas.FromUTF8("سلام"));
        }
    }
}
