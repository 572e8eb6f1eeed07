using System;
using System.Net;
using System.Net.Sockets;
using Newtonsoft.Json.Linq;
using QuateNor;
using Xunit;

namespace BackEnd.Tests
{
    /// <summary>
    /// The Tamin stand-in, started in-process on a free loopback port.
    /// </summary>
    public class TaminFixture : IDisposable
    {
        /// <summary>
        /// Base URL with no trailing slash, so tests can append paths such as
        /// "/api/acl/authenticate"; the server gets Url + "/" because HttpListener prefixes must
        /// end in a slash.
        /// </summary>
        public readonly string Url;
        private readonly Tamin.Server mServer = new Tamin.Server();

        public TaminFixture()
        {
            // Binding to port 0 makes the system choose a free port; the probe reads that port and
            // then stops so that the HttpListener can bind it.
            TcpListener probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            Url = "http://127.0.0.1:" + ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            // Start returns once the listener is open and answers requests on a background thread,
            // so the fixture does not block.
            mServer.Start(Url + "/");
        }

        public void Dispose()
        {
            // Closing the listener makes the server's pending GetContext throw, which ends its
            // serving loop.
            mServer.Stop();
        }
    }

    /// <summary>
    /// QuateNor's jobs, called through ITaminInterface against the Tamin stand-in.
    /// </summary>
    public class QuateNorDLLTests : IClassFixture<TaminFixture>
    {
        private readonly string mUrl;
        /// <summary>
        /// A new instance for every test, so prepared prescriptions and fetched lists never pass
        /// from one test to the next, unlike the server's in-memory data.
        /// </summary>
        private readonly ITaminInterface mTamin = new QuateNorDLL();

        public QuateNorDLLTests(TaminFixture tamin)
        {
            mUrl = tamin.Url;
            mTamin.TokenURL = mUrl;
            mTamin.ServiceURL = mUrl;
            // Every test starts with an issued token; the credentials must match a user in the
            // server's tamin-data.json, and a mismatch gives 401 here and fails the whole class.
            mTamin.GetToken("", "pharmacy", "pharmacy-pass", "client-1", "client-1-secret");
        }

        private static HttpStatusCode StatusOf(Action call)
        {
            // Passes only when the call throws a WebException; the server's 401 arrives as a
            // WebException whose HttpWebResponse holds the status code.
            return ((HttpWebResponse)Assert.Throws<WebException>(call).Response).StatusCode;
        }

        /// <summary>
        /// Posts an electronic prescription of head 5001 with one drug and returns its resultClass.
        /// </summary>
        private JToken PostEPresc(string drugCode, string requestedCount)
        {
            // Prepares head 5001 with one row; the second call fills row 0 with the drug, its
            // requested count, a price of 16600 and a pharmacy price of 14000.
            mTamin.PrepareEPresc4Send("5001", null, "hash", 1);
            mTamin.SetDetail4EPresc4Send(0, drugCode, "", "", requestedCount, "16600", "14000", "1", "1", "1", "0", "1", "120", "2");
            return JObject.Parse(mTamin.PostEPresc(""))["resultClass"];
        }

        [Fact]
        public void GetsATokenOnlyForAKnownUser()
        {
            // The server issues tokens as a Guid in "N" format, which is 32 hex digits. A wrong
            // password matches no user, so authentication answers 401.
            Assert.Equal(32, mTamin.Token.Length);
            Assert.Equal(HttpStatusCode.Unauthorized, StatusOf(() => new QuateNorDLL().GetToken(mUrl + "/api/acl/authenticate", "pharmacy", "wrong", "client-1", "client-1-secret")));
        }

        [Fact]
        public void AWrongTokenIsRefused()
        {
            // The token is set directly and was never issued, so the server rejects the
            // Authorization header with 401 before it looks at the path.
            ITaminInterface stranger = new QuateNorDLL { ServiceURL = mUrl, m_sToken = "not-issued" };
            Assert.Equal(HttpStatusCode.Unauthorized, StatusOf(() => stranger.GetHeadPrescs("", "0012345678")));
        }

        [Fact]
        public void GetsAPatientsPrescriptionHeads()
        {
            Assert.Contains("\"5001\"", mTamin.GetHeadPrescs("", "0012345678"));
            // Expects two heads for this patient in the data file; no test adds heads for this
            // code, because the non-electronic test posts for 0023456789.
            Assert.Equal(2, mTamin.GetHeadPrescsCount());
            Assert.Equal("5001", (string)JObject.Parse(mTamin.GetHeadPrescsDetailJSON(0))["HeadEprscId"]);
            Assert.Equal("حسن حسینی", mTamin.GetHeadPrescsDetail(1).doctorFullName);
        }

        [Fact]
        public void GetsTheDetailsOfAPrescription()
        {
            // The URL is passed in full here, while most calls pass "" or null for it.
            mTamin.GetDetailsOfPrescJSON(mUrl + "/api/Epresc/GetDetailsOfPresc", "5001");
            Assert.Equal(2, mTamin.GetDetailsOfCurPrescCount());
            Assert.Equal("10002", (string)JObject.Parse(mTamin.GetDetailsOfCurPrescJSON(1))["DrugInfo"]["DrugCode"]);
        }

        [Fact]
        public void GetsPatientInfoOrAnError()
        {
            Assert.Equal("سینا", (string)JObject.Parse(mTamin.GetDeserveInfo_PatientInfo("", "0012345678"))["resultClass"]["FirstName"]);
            // An unknown patient does not throw: the server answers HTTP 200, with E405 in the
            // errors array and no resultClass.
            Assert.Equal("E405", (string)JObject.Parse(mTamin.GetDeserveInfo_PatientInfo(null, "0099999999"))["errors"][0]["ErrorCode"]);
        }

        [Fact]
        public void GetsDrugAmountsInstructionsAndTheDrugList()
        {
            Assert.Equal(3, mTamin.GetDrugAmountCount(""));
            // Port 1 on loopback is not listening, so the count of 3 can only come from the list
            // that the first call fetched.
            Assert.Equal(3, mTamin.GetDrugAmountCount("http://127.0.0.1:1/not-fetched-again"));
            Assert.Equal("3", mTamin.GetDrugAmountItemCode(2));
            Assert.Equal("یک عدد", mTamin.GetDrugAmountItemDesc(0));
            Assert.Contains("\"دو عدد\"", mTamin.GetDrugAmountJSON(""));

            Assert.Equal(2, mTamin.GetDrugInstructionCount(""));
            Assert.Equal("2", mTamin.GetDrugInstructionItemCode(1));
            Assert.Equal("هر هشت ساعت", mTamin.GetDrugInstructionItemDesc(1));
            Assert.Contains("\"روزی یک بار\"", mTamin.GetDrugInstructionJSON(null));

            Assert.Equal(3, mTamin.GetDrugListCount());
            Assert.Equal("10001", (string)JObject.Parse(mTamin.GetDrugListItem(0))["DrugCode"]);
            Assert.Contains("\"10003\"", mTamin.GetDrugList(""));
        }

        [Fact]
        public void CountsAndErrorTextsAreEmptyBeforeAnythingIsFetched()
        {
            // A fresh instance that has fetched nothing gives 0 for counts and "" for texts
            // instead of throwing.
            ITaminInterface tamin = new QuateNorDLL();
            Assert.Equal(0, tamin.GetHeadPrescsCount());
            Assert.Equal(0, tamin.GetDetailsOfCurPrescCount());
            Assert.Equal(0, tamin.GetDetailsOfNonElectronicResponseCount());
            Assert.Equal(0, tamin.GetErrorOfNonElectronicResponseCount());
            Assert.Equal(0, tamin.GetWarningOfNonElectronicResponseCount());
            Assert.Equal("", tamin.GetDrugAmountItemCode(0));
            Assert.Equal("", tamin.GetAllErrorsOfPostEPrescResponse());
            Assert.Equal("", tamin.GetAllErrorsOfPostPrescWithWarningsResponse());
            Assert.Equal("", tamin.GetAllErrorsOfNonElectronicResponse());
            Assert.Equal("", tamin.GetStatusOfNonElectronicResponse());
            Assert.Equal("", tamin.GetHeadIDOfNonElectronicResponse());
        }

        [Fact]
        public void SendsAnElectronicPrescriptionWithItsBarcodesList()
        {
            mTamin.PrepareEPresc4Send("5001", null, "hash", 2);
            mTamin.SetDetail4EPresc4Send(0, "10001", "AMOXICILLIN 500MG CAP", "CAP", "10", "2500", "2000", "1", "1", "0", "0", "0", "120", "30");
            string request = mTamin.SetDetail4EPresc4Send(1, "10002", "STREPTOKINASE", "VIAL", "1", "16600", "14000", "1", "1", "1", "0", "1", "120", "2");
            // The request JSON that SetDetail4EPresc4Send returns holds BarcodesList as an empty
            // string.
            Assert.Equal("", (string)JObject.Parse(request)["BarcodesList"]);

            JToken response = JObject.Parse(mTamin.PostEPresc(""))["resultClass"];
            // The server sums count times price over the rows: 10 × 2500 + 1 × 16600 = 41600, and
            // 10 × 2000 + 1 × 14000 = 34000 for PhaRequestPrice. Both are written with the
            // invariant culture, so no decimal part appears.
            Assert.Equal("41600", (string)response["RequestPrice"]);
            Assert.Equal("34000", (string)response["PhaRequestPrice"]);
            Assert.Equal(10, (int)response["Details"][0]["RequestedCount"]);
            // GetPostEPrescResponseJSON gives back the last reply that PostEPresc got.
            Assert.Equal((string)response["RequestId"], (string)JObject.Parse(mTamin.GetPostEPrescResponseJSON())["resultClass"]["RequestId"]);
            Assert.Equal("", mTamin.GetAllErrorsOfPostEPrescResponse());

            // Row 1 is overwritten with a code that is not in the drug list while row 0 is kept.
            // The server adds E101 for the unknown drug and sends errors with no result, and the
            // text joins the error code and the message after the expected prefix.
            mTamin.SetDetail4EPresc4Send(1, "99999", "", "", "1", "0", "0", "", "", "", "", "", "", "");
            mTamin.PostEPresc("");
            Assert.Equal("خطا (E101): Unknown drug code 99999", mTamin.GetAllErrorsOfPostEPrescResponse());
        }

        [Fact]
        public void ConfirmsARequestThatWaitsOnWarnings()
        {
            // A count of 3 is over the maximum of 2 that the data gives drug 10002. The server
            // still registers the request, returns W201 among its warnings and keeps the request
            // waiting for confirmation under its TemporarySubmittingCode.
            string code = (string)PostEPresc("10002", "3")["TemporarySubmittingCode"];
            Assert.Equal("هشدار (W201): Requested count of 10002 is over its maximum 2", mTamin.GetAllErrorsOfPostEPrescResponse());

            // The server numbers codes upward from 700001, so the code parses into the long that
            // PostPrescWithWarnings takes. Confirming clears the request's waiting flag.
            mTamin.PostPrescWithWarnings("", long.Parse(code));
            Assert.Equal("", mTamin.GetAllErrorsOfPostPrescWithWarningsResponse());
            Assert.Equal(code, (string)JObject.Parse(mTamin.GetPrescWithWarningsResponseJSON())["resultClass"]["TemporarySubmittingCode"]);

            // The request no longer waits, so a second confirmation under the same code finds
            // nothing and gives E402.
            mTamin.PostPrescWithWarnings("", long.Parse(code));
            Assert.StartsWith("خطا (E402): ", mTamin.GetAllErrorsOfPostPrescWithWarningsResponse());
        }

        [Fact]
        public void RefersAKnownPrescription()
        {
            // The server changes head 5002 in memory, so it stays Referred for the rest of the
            // run. Head 9999 does not exist and gives E403.
            Assert.Equal("Referred", (string)JObject.Parse(mTamin.PostReferedPresc("", "5002", "Needs a specialist"))["resultClass"]["RegStatus"]);
            Assert.Equal("E403", (string)JObject.Parse(mTamin.PostReferedPresc("", "9999", "x"))["errors"][0]["ErrorCode"]);
        }

        [Fact]
        public void SendsANonElectronicPrescriptionAsANewHead()
        {
            mTamin.PrepareNonElectronicPresc("0023456789", "10171", "09120000000", "S-1", 1);
            mTamin.SetDetail4NonElectronicPresc(0, "10003", "2", "1", "1", "0", "1");
            mTamin.PostNonElectronicPresc("");
            // With no errors the server's reply has status 200, which the getter gives back as
            // text.
            Assert.Equal("200", mTamin.GetStatusOfNonElectronicResponse());
            Assert.Equal("", mTamin.GetAllErrorsOfNonElectronicResponse());
            Assert.Equal(1, mTamin.GetDetailsOfNonElectronicResponseCount());
            Assert.Equal("10003", (string)JObject.Parse(mTamin.GetDetailsOfNonElectronicResponseJSON(0))["DrugInfo"]["DrugCode"]);
            string headId = mTamin.GetHeadIDOfNonElectronicResponse();
            mTamin.GetHeadPrescs("", "0023456789");
            // The server appends the new head to the patient's list, so the last index is the new
            // head even when earlier runs or tests added heads for this patient.
            Assert.Equal(headId, mTamin.GetHeadPrescsDetail(mTamin.GetHeadPrescsCount() - 1).HeadEprscId);

            // The prepared head is kept and only row 0 is replaced, with an unknown drug. The
            // reply then has one E101 error, no warnings and no result, so the head ID getter
            // gives "".
            mTamin.SetDetail4NonElectronicPresc(0, "99999", "1", "1", "1", "0", "1");
            mTamin.PostNonElectronicPresc("");
            Assert.Equal(1, mTamin.GetErrorOfNonElectronicResponseCount());
            Assert.Equal("E101", (string)JObject.Parse(mTamin.GetErrorOfNonElectronicResponseJSON(0))["ErrorCode"]);
            Assert.Equal(0, mTamin.GetWarningOfNonElectronicResponseCount());
            Assert.Equal("خطا (E101): Unknown drug code 99999", mTamin.GetAllErrorsOfNonElectronicResponse());
            Assert.Equal("", mTamin.GetHeadIDOfNonElectronicResponse());
        }

        [Fact]
        public void InquiresABarcodeOfADrugInThePrescription()
        {
            // Drug 10001 is in head 5001, so the server returns that detail row, whose HeadId is
            // 5001. Drug 10003 is in the drug list but not in this head, which gives E408.
            Assert.Equal("5001", (string)JObject.Parse(mTamin.BarcodeInquiry("", "10001", "1", "BC-1", "5001"))["resultClass"]["HeadId"]);
            Assert.Equal("E408", (string)JObject.Parse(mTamin.BarcodeInquiry("", "10003", "1", "BC-1", "5001"))["errors"][0]["ErrorCode"]);
        }

        [Fact]
        public void ReactivatesTheBarcodesOfAKnownPrescription()
        {
            // A reply without errors is serialized with "errors" as JSON null, not as an empty
            // array.
            Assert.Equal(JTokenType.Null, JObject.Parse(mTamin.Barcode_Reactivation("", "5001"))["errors"].Type);
            Assert.Equal("E406", (string)JObject.Parse(mTamin.Barcode_Reactivation("", "9999"))["errors"][0]["ErrorCode"]);
        }

        [Fact]
        public void RemovesAKeptRequestOnce()
        {
            string requestId = (string)PostEPresc("10002", "1")["RequestId"];
            // The first removal deletes the kept request. The second finds nothing under the same
            // ID and gives E407.
            Assert.Equal(JTokenType.Null, JObject.Parse(mTamin.RemovePresc("", requestId))["errors"].Type);
            Assert.Equal("E407", (string)JObject.Parse(mTamin.RemovePresc("", requestId))["errors"][0]["ErrorCode"]);
        }

        [Fact]
        public void RawHelpersSendAndFetchWithHeadersAndQueryStrings()
        {
            // The raw reply is the token serialized as a JSON string: 32 characters plus two
            // quotes, 34 in all. Trim('"') strips the quotes before the token goes into the
            // header.
            string token = mTamin.SendJSON(mUrl + "/api/acl/authenticate", "text/json", "POST",
                "{\"username\":\"pharmacy\",\"password\":\"pharmacy-pass\",\"SoftwareClientID\":\"client-1\",\"SoftwareClientSecret\":\"client-1-secret\"}");
            Assert.Equal(34, token.Length);

            Assert.Equal("1", mTamin.PrepareWebClient("application/json"));
            mTamin.AddWebClientHeader("Authorization", token.Trim('"'));
            mTamin.AddWebClientQueryString("Nationalcode", "0012345678");
            // The server reads Nationalcode from the query string and returns the patient's heads,
            // among them 5002.
            Assert.Contains("\"5002\"", mTamin.WebClientDownloadString(mUrl + "/api/Epresc/GetHeadPrescs"));

            mTamin.PrepareWebClient("application/json");
            mTamin.AddWebClientHeader("Authorization", token.Trim('"'));
            // The server answers Reactivation with the head itself, so its HeadEprscId 5001
            // appears in the text.
            Assert.Contains("\"5001\"", mTamin.WebClientUploadString(mUrl + "/api/Barcode/Reactivation", "{\"prescriptionId\":\"5001\"}"));
        }
    }
}
