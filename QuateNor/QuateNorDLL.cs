/*
 * Wraps a JSON-over-HTTP prescription service so that a caller working only with strings and
 * integers can use it. The caller first sets TokenURL and ServiceURL, then calls GetToken; each
 * later call rebuilds the shared WebClient, adds the stored token as the Authorization header,
 * sends the request and returns the raw response text. Most responses are also deserialized into a
 * field, and the Count and indexed getters read that field afterwards. Outgoing prescriptions are
 * built in steps: a Prepare method sizes the detail array, a SetDetail call fills each index, and
 * a Post method serializes the whole request. The plain classes at the end mirror the JSON bodies,
 * and Newtonsoft maps their public fields by name.
 */
using System;
using System.Text;
using System.Net;
using System.IO;
using System.Runtime.InteropServices;


namespace QuateNor
{
    /// <summary>
    /// ClassInterfaceType.None generates no automatic class interface, so COM clients reach these
    /// members through ITaminInterface. MarshalByRefObject lets the object be called across
    /// application domains by proxy.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class QuateNorDLL: MarshalByRefObject, ITaminInterface
    {
        /// <summary>
        /// Shared by every request method; PrepareWebClient replaces it on each call, so headers
        /// and query values from one call never carry into the next.
        /// </summary>
        public WebClient m_Client = null;
        /// <summary>
        /// Set only by GetToken and sent unchanged as the Authorization header value on every later
        /// service call.
        /// </summary>
        public string m_sToken;
        public string m_sTokenURL;
        public string m_sServiceURL;
        /// <summary>
        /// Holds the last GetHeadPrescs result; the GetHeadPrescs* getters index into its
        /// resultClass.
        /// </summary>
        public CPresHeadQuery m_CurPatHeadPressList;
        public DetailOfPressQuery m_CurHeadPress;
        /// <summary>
        /// Outgoing electronic prescription built by PrepareEPresc4Send and SetDetail4EPresc4Send,
        /// then serialized by PostEPresc.
        /// </summary>
        public CDrugPrescRequest_C m_CurSendEPress;
        /// <summary>
        /// The parsed and raw replies to PostEPresc, kept apart from the PostPrescWithWarnings pair
        /// below so a second submission does not overwrite the first reply.
        /// </summary>
        public CPostPrescQuery m_CurSendEPressResponse;
        public string m_CurSendEPressResponseJSON;
        public CPostPrescQuery m_CurSendWarningEPressResponse;
        public string m_CurSendWarningEPressResponseJSON;
        /// <summary>
        /// Outgoing non-electronic prescription, built by PrepareNonElectronicPresc and
        /// SetDetail4NonElectronicPresc.
        /// </summary>
        public CNonElectronicRequest m_NonElectronicRequest;
        public DetailOfPressQuery m_NonElectronicResponse;
        /// <summary>
        /// These three lookup caches are filled on first use by their Count methods and then
        /// reused, not fetched again.
        /// </summary>
        public CDrugAmountQuery m_DrugAmountResp;
        public CDrugInstructionQuery m_DrugInstructionResp;
        public CDrugListQuery m_DrugList;

        /// <summary>
        /// Base address for GetToken when it gets an empty URL; the authenticate path is appended
        /// to it.
        /// </summary>
        public string TokenURL
        {
            get
            {
                return m_sTokenURL;
            }
            set
            {
                m_sTokenURL = value;
            }
        }

        /// <summary>
        /// Base address that every service method uses when its sURL argument is null or empty.
        /// </summary>
        public string ServiceURL
        {
            get
            {
                return m_sServiceURL;
            }
            set
            {
                m_sServiceURL = value;
            }
        }

        /// <summary>
        /// Read-only here; the only way to set the token is GetToken.
        /// </summary>
        public string Token
        {
            get
            {
                return m_sToken;
            }

        }
        /// <summary>
        /// Sends a raw body with HttpWebRequest and returns the response text. GetResponse throws
        /// WebException on an error HTTP status, so callers get an exception rather than an error
        /// body.
        /// </summary>
        public string SendJSON(string sURL, string sContentType, string sMethod, string sJSON)
        {
            HttpWebRequest Req = (HttpWebRequest)WebRequest.Create(sURL);


            Req.ContentType = sContentType;
            Req.Method = sMethod;
            // The writer must be disposed, which closes the request stream, before GetResponse is
            // called; otherwise the body is not complete when the request is sent.
            using (StreamWriter streamWriter = new StreamWriter(Req.GetRequestStream()))
            {
                streamWriter.Write(sJSON);
            }

            HttpWebResponse Res = (HttpWebResponse)Req.GetResponse();
            using (StreamReader streamReader = new StreamReader(Res.GetResponseStream()))
            {
                return streamReader.ReadToEnd();
            }
        }

        /// <summary>
        /// Turns a value into a quoted, escaped JSON string literal for the hand-built bodies; for
        /// example ab"c becomes "ab\"c". Null becomes "" so the field is sent as an empty string,
        /// not as null.
        /// </summary>
        private static string JsonString(string value)
        {
            return Newtonsoft.Json.JsonConvert.ToString(value ?? "");
        }

        /// <summary>
        /// Starts a fresh client for one request and always returns "1". It forces a garbage
        /// collection on every call before creating the client.
        /// </summary>
        public string PrepareWebClient(string Content_Type)
        {
            GC.Collect();
            m_Client = new WebClient();

            m_Client.Headers["Content-type"] = Content_Type;

            return "1";
        }

        /// <summary>
        /// Needs PrepareWebClient to have run first, since m_Client is null until then.
        /// </summary>
        public string AddWebClientHeader(string sHeader, string sValue)
        {
            m_Client.Headers.Add(sHeader, sValue);
            return "";
        }

        /// <summary>
        /// Values added here are appended to the URL by DownloadString and UploadString until the
        /// next PrepareWebClient.
        /// </summary>
        public string AddWebClientQueryString(string sName, string sValue)
        {
            m_Client.QueryString.Add(sName, sValue);
            return "";
        }

        /// <summary>
        /// UTF-8 is set before each call so non-ASCII text in responses decodes correctly.
        /// </summary>
        public string WebClientDownloadString(string sURL)
        {
            m_Client.Encoding = Encoding.UTF8;
            return m_Client.DownloadString(sURL);
        }

        public string WebClientUploadString(string sURL, string sData)
        {
            m_Client.Encoding = Encoding.UTF8;
            return m_Client.UploadString(sURL, sData);
        }

        /// <summary>
        /// Posts the credentials as JSON and stores the reply as the token. The body is built by
        /// hand, and JsonString escapes every value.
        /// </summary>
        public string GetToken(string sURL, string sUsername, string sPassword, string sSoftwareClientID, string sSoftwareClientSecret)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sTokenURL + @"/api/acl/authenticate";
            }

            string sPostData = "{\"username\":" + JsonString(sUsername) + ",\"password\":" + JsonString(sPassword) + "," +
                "\"SoftwareClientID\":" + JsonString(sSoftwareClientID) + ",\"SoftwareClientSecret\":" + JsonString(sSoftwareClientSecret) + "}";
            m_sToken = SendJSON(sURL, "text/json", "POST", sPostData);
            // Drops the first and last characters of the reply, which strips the quotes around a
            // JSON string; for example "abc" with its quotes (length 5) becomes Substring(1, 3) =
            // abc. A reply shorter than two characters throws.
            m_sToken = m_sToken.Substring(1, m_sToken.Length - 2);
            return m_sToken;
        }

        /// <summary>
        /// Fetches the prescription heads for a national code, sent as the Nationalcode query
        /// value, and replaces m_CurPatHeadPressList with the parsed result.
        /// </summary>
        public string GetHeadPrescs(string sURL, string sNationalCode)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/Epresc/GetHeadPrescs";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            AddWebClientQueryString("Nationalcode", sNationalCode);
            string sData = WebClientDownloadString(sURL);
            m_CurPatHeadPressList = Newtonsoft.Json.JsonConvert.DeserializeObject<CPresHeadQuery>(sData);

            return sData;
        }

        /// <summary>
        /// Returns 0 when nothing has been fetched or the reply had no result array; valid indexes
        /// for the two getters below are 0 to count-1.
        /// </summary>
        public int GetHeadPrescsCount()
        {
            if (m_CurPatHeadPressList == null)
                return 0;
            if (m_CurPatHeadPressList.resultClass == null)
                return 0;
            return m_CurPatHeadPressList.resultClass.GetLength(0);
        }

        /// <summary>
        /// No null checks here: GetHeadPrescs must have returned a result array, and Idx must be in
        /// range, or this throws.
        /// </summary>
        public string GetHeadPrescsDetailJSON(int Idx)
        {
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurPatHeadPressList.resultClass[Idx]);
        }

        public CEprescHead GetHeadPrescsDetail(int Idx)
        {
            return m_CurPatHeadPressList.resultClass[Idx];
        }

        /// <summary>
        /// Unlike the other service calls, this has no default URL, so the caller must pass sURL.
        /// </summary>
        public string GetDetailsOfPrescJSON(string sURL, string HeadPrescId)
        {
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            AddWebClientQueryString("HeadPrescId", HeadPrescId);
            string sData = WebClientDownloadString(sURL);
            m_CurHeadPress = Newtonsoft.Json.JsonConvert.DeserializeObject<DetailOfPressQuery>(sData);

            return sData;
        }

        public int GetDetailsOfCurPrescCount()
        {
            if (m_CurHeadPress == null)
                return 0;
            if (m_CurHeadPress.resultClass == null)
                return 0;
            return m_CurHeadPress.resultClass.GetLength(0);
        }

        /// <summary>
        /// Same precondition as GetHeadPrescsDetailJSON, but for m_CurHeadPress, which
        /// GetDetailsOfPrescJSON fills.
        /// </summary>
        public string GetDetailsOfCurPrescJSON(int Idx)
        {
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurHeadPress.resultClass[Idx]);
        }

        public CEprescDetailsTO GetDetailsOfCurPresc(int Idx)
        {
            return m_CurHeadPress.resultClass[Idx];
        }

        /// <summary>
        /// Returns the raw reply only; nothing is parsed or stored.
        /// </summary>
        public string GetDeserveInfo_PatientInfo(string sURL, string sNationalCode)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/DeserveInfo/PatientInfo";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            AddWebClientQueryString("natCode", sNationalCode);
            return WebClientDownloadString(sURL);
        }

        /// <summary>
        /// Starts a new electronic prescription and discards any earlier one. Null hash and barcode
        /// strings become "", and the head is kept as a string that is sent as it is.
        /// </summary>
        public string PrepareEPresc4Send(string ElectronicPrescHead, string BarcodesList, string HashedString, int DetailCount)
        {
            if (HashedString == null)
                HashedString = "";
            if (BarcodesList == null)
                BarcodesList = "";

            m_CurSendEPress = new CDrugPrescRequest_C();
            m_CurSendEPress.ElectronicPrescHead = ElectronicPrescHead;
            m_CurSendEPress.HashedString = HashedString;
            m_CurSendEPress.BarcodesList = BarcodesList;
            // Creates DetailCount empty slots; any slot not later filled by SetDetail4EPresc4Send
            // is serialized as null.
            m_CurSendEPress.drugsList = new CDrug[DetailCount];
            return "";
        }

        /// <summary>
        /// Fills slot Idx, which must be below the DetailCount given to PrepareEPresc4Send,
        /// replacing anything already there. It returns the whole request as JSON so the caller can
        /// inspect it as it is built.
        /// </summary>
        public string SetDetail4EPresc4Send(int Idx, string DrugCode, string DrugName, string DrugForm, string RequestedCount, string MaxDrugPrice, string PhaDrugPrice, string InsuranceStatus, string IsInDoctorSpecialty, string RequiresBarcodeInquiry, string NeededToHaveFile, string HospitalDrug, string MaxAge, string MaxCount)
        {
            m_CurSendEPress.drugsList[Idx] = new CDrug();
            m_CurSendEPress.drugsList[Idx].DrugCode = DrugCode;
            m_CurSendEPress.drugsList[Idx].DrugName = DrugName;
            m_CurSendEPress.drugsList[Idx].DrugForm = DrugForm;
            m_CurSendEPress.drugsList[Idx].RequestedCount = RequestedCount;
            m_CurSendEPress.drugsList[Idx].MaxDrugPrice = MaxDrugPrice;
            m_CurSendEPress.drugsList[Idx].PhaDrugPrice = PhaDrugPrice;
            m_CurSendEPress.drugsList[Idx].InsuranceStatus = InsuranceStatus;
            m_CurSendEPress.drugsList[Idx].IsInDoctorSpecialty = IsInDoctorSpecialty;
            m_CurSendEPress.drugsList[Idx].RequiresBarcodeInquiry = RequiresBarcodeInquiry;
            m_CurSendEPress.drugsList[Idx].NeededToHaveFile = NeededToHaveFile;
            m_CurSendEPress.drugsList[Idx].HospitalDrug = HospitalDrug;
            m_CurSendEPress.drugsList[Idx].MaxAge = MaxAge;
            m_CurSendEPress.drugsList[Idx].MaxCount = MaxCount;
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_CurSendEPress);
        }

        /// <summary>
        /// Serializes m_CurSendEPress as the body and stores both the raw and the parsed reply for
        /// the getters below. If PrepareEPresc4Send never ran, the body is the JSON literal null.
        /// </summary>
        public string PostEPresc(string sURL)
        {
            
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/DrugStore/PostPresc";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);


            m_Client.Encoding = Encoding.UTF8;

            m_CurSendEPressResponseJSON = m_Client.UploadString(sURL, Newtonsoft.Json.JsonConvert.SerializeObject(m_CurSendEPress));

            m_CurSendEPressResponse = Newtonsoft.Json.JsonConvert.DeserializeObject<CPostPrescQuery>(m_CurSendEPressResponseJSON);

            return m_CurSendEPressResponseJSON;
        }

        public string GetPostEPrescResponseJSON()
        {
            return m_CurSendEPressResponseJSON;
        }

        /// <summary>
        /// Joins every error, then every warning, into one text with one entry per line, each shown
        /// as a label, the code in parentheses and the message. For example, one error 12 with
        /// message x and one warning 7 with message y give two lines, and Trim removes the newline
        /// added before the first entry. It returns "" when there is no reply. A null code or
        /// message in an entry throws, because ToString is called on it.
        /// </summary>
        public string GetAllErrorsOfPostEPrescResponse()
        {
            string s = "";
            if (m_CurSendEPressResponse == null)
                return s;
            if (m_CurSendEPressResponse.errors != null)
            {
                for (int i = 0; i < m_CurSendEPressResponse.errors.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "خطا (" + m_CurSendEPressResponse.errors[i].ErrorCode.ToString() + "): " +
                        m_CurSendEPressResponse.errors[i].ErrorMessage.ToString();
                }
            }
            if (m_CurSendEPressResponse.warnings != null)
            {
                for (int i = 0; i < m_CurSendEPressResponse.warnings.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "هشدار (" + m_CurSendEPressResponse.warnings[i].WarningCode.ToString() + "): " +
                        m_CurSendEPressResponse.warnings[i].WarningMessage.ToString();
                }
            }
            s = s.Trim();
            return s;
        }

        /// <summary>
        /// Posts a hand-built body with HeadId and ReferReason and returns the raw reply without
        /// storing it.
        /// </summary>
        public string PostReferedPresc(string sURL, string HeadId, string ReferReason)
        {
            
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/Epresc/PostReferedPresc";
            }
            string sPostData = "{\"HeadId\":" + JsonString(HeadId) + ",\"ReferReason\":" + JsonString(ReferReason) + "}";
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;
            return m_Client.UploadString(sURL, sPostData);
        }

        /// <summary>
        /// Starts a new non-electronic request with its head filled in and DetailCount null detail
        /// slots. It returns the current JSON so the caller can check it.
        /// </summary>
        public string PrepareNonElectronicPresc(string PatientId, string DocId, string PatientMobile, string BletSerial, int DetailCount)
        {
            m_NonElectronicRequest = new CNonElectronicRequest();
            m_NonElectronicRequest.NonElectronicPrescHead = new CNonElectronicPrescHead();
            m_NonElectronicRequest.NonElectronicPrescHead.PatientId = PatientId;
            m_NonElectronicRequest.NonElectronicPrescHead.DocId = DocId;
            m_NonElectronicRequest.NonElectronicPrescHead.PatientMobile = PatientMobile;
            m_NonElectronicRequest.NonElectronicPrescHead.BletSerial = BletSerial;
            m_NonElectronicRequest.NonElectronicPrescDetList = new CNonElectronicPrescDet[DetailCount];
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicRequest);
        }

        /// <summary>
        /// Idx must be below the DetailCount given to PrepareNonElectronicPresc; the slot is
        /// replaced and the whole request is returned as JSON.
        /// </summary>
        public string SetDetail4NonElectronicPresc(int Idx, string DrugCode, string SrvQty, string TimesAday, string Dose, string Repeat, string DrugInstId)
        {
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx] = new CNonElectronicPrescDet();
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].DrugCode = DrugCode;
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].SrvQty = SrvQty;
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].TimesAday = TimesAday;
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].Dose = Dose;
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].Repeat = Repeat;
            m_NonElectronicRequest.NonElectronicPrescDetList[Idx].DrugInstId = DrugInstId;
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicRequest);
        }

        /// <summary>
        /// The reply is parsed as DetailOfPressQuery, the same shape as a prescription detail
        /// query. The getters below read it from m_NonElectronicResponse.
        /// </summary>
        public string PostNonElectronicPresc(string sURL)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/Epresc/PostNonElectronicPresc";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;
            string sData = m_Client.UploadString(sURL, Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicRequest));

            m_NonElectronicResponse = Newtonsoft.Json.JsonConvert.DeserializeObject<DetailOfPressQuery>(sData);

            return sData;
        }

        public string GetStatusOfNonElectronicResponse()
        {
            if (m_NonElectronicResponse == null)
                return "";
            if (m_NonElectronicResponse.status == null)
                return "";
            return m_NonElectronicResponse.status;
        }

        /// <summary>
        /// Takes HeadId from the first entry of resultClass only, and returns "" when the reply,
        /// the array, that entry or its HeadId is null.
        /// </summary>
        public string GetHeadIDOfNonElectronicResponse()
        {
            if (m_NonElectronicResponse == null)
                return "";
            if (m_NonElectronicResponse.resultClass == null)
                return "";
            if (m_NonElectronicResponse.resultClass[0] == null)
                return "";
            if (m_NonElectronicResponse.resultClass[0].HeadId == null)
                return "";
            return m_NonElectronicResponse.resultClass[0].HeadId;
        }

        /// <summary>
        /// Builds the same joined text as GetAllErrorsOfPostEPrescResponse, but from the
        /// non-electronic reply.
        /// </summary>
        public string GetAllErrorsOfNonElectronicResponse()
        {
            string s = "";
            if (m_NonElectronicResponse == null)
                return s;
            if (m_NonElectronicResponse.errors != null)
            {
                for (int i = 0; i < m_NonElectronicResponse.errors.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "خطا (" + m_NonElectronicResponse.errors[i].ErrorCode.ToString() + "): " +
                        m_NonElectronicResponse.errors[i].ErrorMessage.ToString();
                }
            }
            if (m_NonElectronicResponse.warnings != null)
            {
                for (int i = 0; i < m_NonElectronicResponse.warnings.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "هشدار (" + m_NonElectronicResponse.warnings[i].WarningCode.ToString() + "): " +
                        m_NonElectronicResponse.warnings[i].WarningMessage.ToString();
                }
            }
            s = s.Trim();
            return s;
        }

        public int GetDetailsOfNonElectronicResponseCount()
        {
            if (m_NonElectronicResponse == null)
                return 0;
            if (m_NonElectronicResponse.resultClass == null)
                return 0;
            return m_NonElectronicResponse.resultClass.GetLength(0);
        }

        /// <summary>
        /// Returns "" when there is no reply or no array, but an Idx outside 0 to count-1 still
        /// throws. The error and warning getters below follow the same rule.
        /// </summary>
        public string GetDetailsOfNonElectronicResponseJSON(int Idx)
        {
            if (m_NonElectronicResponse == null)
                return "";
            if (m_NonElectronicResponse.resultClass == null)
                return "";
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicResponse.resultClass[Idx]);
        }
        public int GetErrorOfNonElectronicResponseCount()
        {
            if (m_NonElectronicResponse == null)
                return 0;
            if (m_NonElectronicResponse.errors == null)
                return 0;
            return m_NonElectronicResponse.errors.GetLength(0);
        }

        public string GetErrorOfNonElectronicResponseJSON(int Idx)
        {
            if (m_NonElectronicResponse == null)
                return "";
            if (m_NonElectronicResponse.errors == null)
                return "";
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicResponse.errors[Idx]);
        }

        public int GetWarningOfNonElectronicResponseCount()
        {
            if (m_NonElectronicResponse == null)
                return 0;
            if (m_NonElectronicResponse.warnings == null)
                return 0;
            return m_NonElectronicResponse.warnings.GetLength(0);
        }

        public string GetWarningOfNonElectronicResponseJSON(int Idx)
        {
            if (m_NonElectronicResponse == null)
                return "";
            if (m_NonElectronicResponse.warnings == null)
                return "";
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_NonElectronicResponse.warnings[Idx]);
        }

        /// <summary>
        /// Downloads the code/description list and caches the parsed form in m_DrugAmountResp.
        /// </summary>
        public string GetDrugAmountJSON(string sURL)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/BaseinfoData/GetDrugAmount";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            string sData = WebClientDownloadString(sURL);
            
            m_DrugAmountResp = Newtonsoft.Json.JsonConvert.DeserializeObject<CDrugAmountQuery>(sData);

            return sData;
        }

        /// <summary>
        /// Fetches only when nothing is cached, so sURL matters only on the first call; later calls
        /// return the cached count even if the list changed on the server. Call this before the
        /// item getters, which never fetch.
        /// </summary>
        public int GetDrugAmountCount(string sURL)
        {
            if (m_DrugAmountResp == null)
                GetDrugAmountJSON(sURL);
            if (m_DrugAmountResp == null)
                return 0;
            if (m_DrugAmountResp.resultClass == null)
                return 0;

            return m_DrugAmountResp.resultClass.GetLength(0);
        }
        /// <summary>
        /// Returns "" for a missing list or a null entry; Idx must still be in range.
        /// </summary>
        public string GetDrugAmountItemCode(int Idx)
        {
            if (m_DrugAmountResp == null)
                return "";
            if (m_DrugAmountResp.resultClass == null)
                return "";
            if (m_DrugAmountResp.resultClass[Idx] == null)
                return "";
            return m_DrugAmountResp.resultClass[Idx].Code;
        }
        public string GetDrugAmountItemDesc(int Idx)
        {
            if (m_DrugAmountResp == null)
                return "";
            if (m_DrugAmountResp.resultClass == null)
                return "";
            if (m_DrugAmountResp.resultClass[Idx] == null)
                return "";
            return m_DrugAmountResp.resultClass[Idx].Desc;
        }

        /// <summary>
        /// Same pattern as GetDrugAmountJSON, but for the drug instruction list cached in
        /// m_DrugInstructionResp.
        /// </summary>
        public string GetDrugInstructionJSON(string sURL)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/BaseinfoData/GetDrugInstruction";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            string sData = WebClientDownloadString(sURL);

            m_DrugInstructionResp = Newtonsoft.Json.JsonConvert.DeserializeObject<CDrugInstructionQuery>(sData);

            return sData;
        }

        /// <summary>
        /// Loads once on first use, like GetDrugAmountCount; sURL is ignored once a list is cached.
        /// </summary>
        public int GetDrugInstructionCount(string sURL)
        {
            if (m_DrugInstructionResp == null)
                GetDrugInstructionJSON(sURL);
            if (m_DrugInstructionResp == null)
                return 0;
            if (m_DrugInstructionResp.resultClass == null)
                return 0;
            return m_DrugInstructionResp.resultClass.GetLength(0);
        }
        public string GetDrugInstructionItemCode(int Idx)
        {
            if (m_DrugInstructionResp == null)
                return "";
            if (m_DrugInstructionResp.resultClass == null)
                return "";
            if (m_DrugInstructionResp.resultClass[Idx] == null)
                return "";
            return m_DrugInstructionResp.resultClass[Idx].Code;
        }
        public string GetDrugInstructionItemDesc(int Idx)
        {
            if (m_DrugInstructionResp == null)
                return "";
            if (m_DrugInstructionResp.resultClass == null)
                return "";
            if (m_DrugInstructionResp.resultClass[Idx] == null)
                return "";
            return m_DrugInstructionResp.resultClass[Idx].Desc;
        }

        /// <summary>
        /// Wraps the drug code, count and identifier in a nested Barcode object next to HeadId,
        /// posts it as JSON and returns the raw reply.
        /// </summary>
        public string BarcodeInquiry(string sURL, string DrugCode, string Count, string Identifier, string HeadId)
        {
            CBarcodeTO BC = new CBarcodeTO();
            BC.Barcode = new CBarcodeRequest();
            BC.Barcode.DrugCode = DrugCode;
            BC.Barcode.Count = Count;
            BC.Barcode.Identifier = Identifier;
            BC.HeadId = HeadId;
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/Barcode/Inquiry";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;
            return m_Client.UploadString(sURL,Newtonsoft.Json.JsonConvert.SerializeObject(BC));
        }

        /// <summary>
        /// The body is built by hand with the id escaped by JsonString; the reply is not stored.
        /// </summary>
        public string Barcode_Reactivation(string sURL, string prescriptionId)
        {
            string postedData = "{\"prescriptionId\":" + JsonString(prescriptionId) + "}";
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/Barcode/Reactivation";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;
            return m_Client.UploadString(sURL, postedData);
        }

        /// <summary>
        /// Puts the code inside quotes, so it is sent as a JSON string; for example 12345 gives
        /// {"TemporarySubmittingCode":"12345"}. Digits need no escaping, so JsonString is not used.
        /// </summary>
        public string PostPrescWithWarnings(string sURL, long TemporarySubmittingCode)
        {
            string postedData = "{\"TemporarySubmittingCode\":\"" + TemporarySubmittingCode.ToString() + "\"}";

            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/DrugStore/PostPrescWithWarnings";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;

            m_CurSendWarningEPressResponseJSON = m_Client.UploadString(sURL, postedData);

            m_CurSendWarningEPressResponse = Newtonsoft.Json.JsonConvert.DeserializeObject<CPostPrescQuery>(m_CurSendWarningEPressResponseJSON);

            return m_CurSendWarningEPressResponseJSON;
        }

        /// <summary>
        /// Same joined error and warning text as the other GetAllErrors methods, read from the
        /// PostPrescWithWarnings reply.
        /// </summary>
        public string GetAllErrorsOfPostPrescWithWarningsResponse()
        {
            string s = "";
            if (m_CurSendWarningEPressResponse == null)
                return s;
            if (m_CurSendWarningEPressResponse.errors != null)
            {
                for (int i = 0; i < m_CurSendWarningEPressResponse.errors.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "خطا (" + m_CurSendWarningEPressResponse.errors[i].ErrorCode.ToString() + "): " +
                        m_CurSendWarningEPressResponse.errors[i].ErrorMessage.ToString();
                }
            }
            if (m_CurSendWarningEPressResponse.warnings != null)
            {
                for (int i = 0; i < m_CurSendWarningEPressResponse.warnings.GetLength(0); i++)
                {
                    s = s + Environment.NewLine + "هشدار (" + m_CurSendWarningEPressResponse.warnings[i].WarningCode.ToString() + "): " +
                        m_CurSendWarningEPressResponse.warnings[i].WarningMessage.ToString();
                }
            }
            s = s.Trim();
            return s;
        }

        public string GetPrescWithWarningsResponseJSON()
        {
            return m_CurSendWarningEPressResponseJSON;
        }

        /// <summary>
        /// RequestId is sent twice, in the JSON body and as a query value, because
        /// AddWebClientQueryString runs before the upload.
        /// </summary>
        public string RemovePresc(string sURL, string RequestId)
        {
            string postedData = "{\"RequestId\":" + JsonString(RequestId) + "}";
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/DrugStore/RemovePresc";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            m_Client.Encoding = Encoding.UTF8;
            AddWebClientQueryString("RequestId", RequestId);
            return m_Client.UploadString(sURL, postedData);


        }

        /// <summary>
        /// Downloads the full drug list and replaces the cached m_DrugList.
        /// </summary>
        public string GetDrugList(string sURL)
        {
            if (sURL == "" || sURL == null)
            {
                sURL = m_sServiceURL + @"/api/BaseinfoData/GetDrugList";
            }
            PrepareWebClient("application/json");
            AddWebClientHeader("Authorization", m_sToken);
            string sData = WebClientDownloadString(sURL);
            m_DrugList = Newtonsoft.Json.JsonConvert.DeserializeObject<CDrugListQuery>(sData);

            return sData;
        }

        /// <summary>
        /// Loads the list on first use, always from the default URL, since it passes "".
        /// </summary>
        public int GetDrugListCount()
        {
            if (m_DrugList == null)
                GetDrugList("");

            if (m_DrugList == null)
                return 0;
            if (m_DrugList.resultClass == null)
                return 0;
            return m_DrugList.resultClass.GetLength(0);
        }
        /// <summary>
        /// Each item is returned as the JSON of one CDrug; Idx must be in range.
        /// </summary>
        public string GetDrugListItem(int Idx)
        {
            if (m_DrugList == null)
                return "";
            if (m_DrugList.resultClass == null)
                return "";
            if (m_DrugList.resultClass[Idx] == null)
                return "";
            return Newtonsoft.Json.JsonConvert.SerializeObject(m_DrugList.resultClass[Idx]);
        }

     }

    /// <summary>
    /// One error entry from a reply; both fields are read by the GetAllErrors methods.
    /// </summary>
    public class CError
    {
        public string ErrorCode;
        public string ErrorMessage;
    }
    public class CWarning
    {
        public string WarningCode;
        public string WarningMessage;
    }
    /// <summary>
    /// One detail line of a prescription; DrugInfo reuses the CDrug shape.
    /// </summary>
    public class CEprescDetailsTO
    {
        public string HeadId;
        public CDrug DrugInfo;
        public string TotalNumber;
        public string AvailableCount;
        public string DrugInstruction;
    }
    public class CEprescHead
    {
        public string comments;
        public string custName;
        public string docId;
        public string docSpec;
        public string doctorFirstName;
        public string doctorLastName;
        public string doctorFullName;
        public string HeadEprscId;
        public string prescDate;
        public string IsSpecialPatient;
        public string patientFirstName;
        public string patientLastName;
        public string RegStatus;
    }
    /// <summary>
    /// Unlike the other reply types, status is an int here.
    /// </summary>
    public class CPresHeadQuery
    {
        public int status;
        public CError[] errors;
        public CWarning[] warnings;
        public CEprescHead[] resultClass;
    }
    /// <summary>
    /// Used both for outgoing drugsList entries and for GetDrugList results; every value is a
    /// string, including counts and prices.
    /// </summary>
    public class CDrug
    {
        public string DrugCode;
        public string DrugName;
        public string DrugForm;
        public string RequestedCount;
        public string MaxDrugPrice;
        public string PhaDrugPrice;
        public string InsuranceStatus;
        public string IsInDoctorSpecialty;
        public string RequiresBarcodeInquiry;
        public string NeededToHaveFile;
        public string HospitalDrug;
        public string MaxAge;
        public string MaxCount;
    }
    /// <summary>
    /// Shared by the prescription detail query and the non-electronic post reply.
    /// </summary>
    public class DetailOfPressQuery
    {
        public string status;
        public CError[] errors;
        public CWarning[] warnings;
        public CEprescDetailsTO[] resultClass;
    }

    public class CBarcodeRequest
    {
        public string Count;
        public string DrugCode;
        public string Identifier;
    }
    /// <summary>
    /// Serialized by BarcodeInquiry as the nested Barcode object beside HeadId.
    /// </summary>
    public class CBarcodeTO
    {
        public CBarcodeRequest Barcode;
        public string HeadId;
    }

    public class CDrugEprescDetailsResponse
    {
        public string DrugCode;
        public string Franshiz;
        public int RequestedCount;
        public string UnitItemPrice;
        public string UnitPhaItemPrice;
    }
    /// <summary>
    /// Single result of a post; TemporarySubmittingCode here is what PostPrescWithWarnings takes as
    /// a long.
    /// </summary>
    public class CDrugEPrescResponse
    {
        public string CustServiceName;
        public string CustServiceType;
        public string IsNotePatient;
        public string PhaRequestPrice;
        public string RegDate;
        public string RequestId;
        public string RequestPrice;
        public string TemporarySubmittingCode;
        public CDrugEprescDetailsResponse[] Details;
    }
    public class CNonElectronicPrescHead
    {
        public string PatientId;
        public string DocId;
        public string PatientMobile;
        public string BletSerial;
    }
    public class CNonElectronicPrescDet
    {
        public string DrugCode;
        public string SrvQty;
        public string TimesAday;
        public string Dose;
        public string Repeat;
        public string DrugInstId;
    }
    /// <summary>
    /// Body of PostEPresc; drugsList may contain null slots that SetDetail4EPresc4Send never
    /// filled.
    /// </summary>
    public class CDrugPrescRequest_C
    {
        public string ElectronicPrescHead;
        public CDrug[] drugsList;
        public string BarcodesList;
        public string HashedString;
    }
    public class CNonElectronicRequest
    {
        public CNonElectronicPrescHead NonElectronicPrescHead;
        public CNonElectronicPrescDet[] NonElectronicPrescDetList;
    }
    /// <summary>
    /// Code and description pair shared by the drug amount and drug instruction lists.
    /// </summary>
    public class CBaseInfoData
    {
        public string Code;
        public string Desc;
    }
    public class CData
    {
        public string BirthDate;
        public string FirstName;
        public string HasHealthDeserve;
        public string LastName;
    }

    public class CDrugAmountQuery
    {
        public string status;
        public CError[] errors;
        public CWarning[] warnings;
        public CBaseInfoData[] resultClass;
    }

    public class CDrugInstructionQuery
    {
        public string status;
        public CError[] errors;
        public CWarning[] warnings;
        public CBaseInfoData[] resultClass;
    }

    /// <summary>
    /// resultClass is one object here, not an array as in the other query types.
    /// </summary>
    public class CPostPrescQuery
    {
        public string status;
        public CError[] errors;
        public CWarning[] warnings;
        public CDrugEPrescResponse resultClass;
    }

    public class CDrugListQuery
    {
        public string status;
        public CError[] errors;
        public CWarning[] warnings;
        public CDrug[] resultClass;
    }
}
