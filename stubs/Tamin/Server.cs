// Stand-in of the insurer's e-prescription service that QuateNor calls: an HttpListener server
// that loads tamin-data.json from beside it, keeps what is posted in memory and answers with the
// JSON shapes of QuateNor's own classes.
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using QuateNor;

namespace Tamin
{
    public class Server
    {
        // Filled by Json.NET from tamin-data.json.
#pragma warning disable CS0649
        private class User
        {
            public string username;
            public string password;
            public string SoftwareClientID;
            public string SoftwareClientSecret;
        }

        private class Data
        {
            public User[] users;
            public Dictionary<string, CData> patients;
            public Dictionary<string, List<CEprescHead>> heads;
            public Dictionary<string, List<CEprescDetailsTO>> details;
            public CDrug[] drugs;
            public CBaseInfoData[] drugAmounts;
            public CBaseInfoData[] drugInstructions;
        }
#pragma warning restore CS0649

        private class KeptRequest
        {
            public CDrugEPrescResponse Response;
            public bool WaitsForConfirmation;
        }

        private readonly HttpListener mListener = new HttpListener();
        private readonly Data mData;
        private readonly HashSet<string> mTokens = new HashSet<string>();
        private readonly Dictionary<string, KeptRequest> mRequests = new Dictionary<string, KeptRequest>();
        private long mLastNumber = 700000;

        public Server()
        {
            string folder = Path.GetDirectoryName(new Uri(typeof(Server).Assembly.CodeBase).LocalPath);
            mData = JsonConvert.DeserializeObject<Data>(File.ReadAllText(Path.Combine(folder, "tamin-data.json")));
        }

        /// <summary>
        /// Listens on the prefix, such as http://127.0.0.1:5080/, and answers on a background thread.
        /// </summary>
        public void Start(string prefix)
        {
            mListener.Prefixes.Add(prefix);
            mListener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            mListener.Close();
        }

        private void Serve()
        {
            while (true)
            {
                HttpListenerContext context;
                try
                {
                    context = mListener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                try
                {
                    Handle(context);
                }
                catch (Exception e)
                {
                    context.Response.StatusCode = 400;
                    Console.Error.WriteLine(e);
                }
                finally
                {
                    context.Response.Close();
                }
            }
        }

        private void Handle(HttpListenerContext context)
        {
            string body;
            using (StreamReader reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
            {
                body = reader.ReadToEnd();
            }
            string path = context.Request.Url.AbsolutePath;
            string reply;
            if (path == "/api/acl/authenticate")
            {
                User user = JsonConvert.DeserializeObject<User>(body);
                if (user == null || !mData.users.Any(u => u.username == user.username && u.password == user.password &&
                    u.SoftwareClientID == user.SoftwareClientID && u.SoftwareClientSecret == user.SoftwareClientSecret))
                {
                    context.Response.StatusCode = 401;
                    return;
                }
                string token = Guid.NewGuid().ToString("N");
                mTokens.Add(token);
                reply = JsonConvert.SerializeObject(token);
            }
            else if (!mTokens.Contains(context.Request.Headers["Authorization"] ?? ""))
            {
                context.Response.StatusCode = 401;
                return;
            }
            else
            {
                reply = Answer(path, context.Request.QueryString, body);
            }
            if (reply == null)
            {
                context.Response.StatusCode = 404;
                return;
            }
            byte[] bytes = Encoding.UTF8.GetBytes(reply);
            context.Response.ContentType = "application/json; charset=utf-8";
            context.Response.OutputStream.Write(bytes, 0, bytes.Length);
        }

        /// <summary>
        /// The service's own errors and warnings come back with HTTP 200, in errors and warnings.
        /// </summary>
        private string Answer(string path, NameValueCollection query, string body)
        {
            switch (path)
            {
                case "/api/Epresc/GetHeadPrescs":
                    return Reply(HeadsOf(query["Nationalcode"]));
                case "/api/Epresc/GetDetailsOfPresc":
                    List<CEprescDetailsTO> rows;
                    return mData.details.TryGetValue(query["HeadPrescId"] ?? "", out rows) ? Reply(rows) : Error("E404", "Unknown prescription head " + query["HeadPrescId"]);
                case "/api/DeserveInfo/PatientInfo":
                    CData patient;
                    return mData.patients.TryGetValue(query["natCode"] ?? "", out patient) ? Reply(patient) : Error("E405", "Unknown patient " + query["natCode"]);
                case "/api/BaseinfoData/GetDrugAmount":
                    return Reply(mData.drugAmounts);
                case "/api/BaseinfoData/GetDrugInstruction":
                    return Reply(mData.drugInstructions);
                case "/api/BaseinfoData/GetDrugList":
                    return Reply(mData.drugs);
                case "/api/DrugStore/PostPresc":
                    return PostPresc(JsonConvert.DeserializeObject<CDrugPrescRequest_C>(body));
                case "/api/DrugStore/PostPrescWithWarnings":
                    return PostPrescWithWarnings(Field(body, "TemporarySubmittingCode"));
                case "/api/Epresc/PostReferedPresc":
                    return PostReferedPresc(Field(body, "HeadId"));
                case "/api/Epresc/PostNonElectronicPresc":
                    return PostNonElectronicPresc(JsonConvert.DeserializeObject<CNonElectronicRequest>(body));
                case "/api/Barcode/Inquiry":
                    return BarcodeInquiry(JsonConvert.DeserializeObject<CBarcodeTO>(body));
                case "/api/Barcode/Reactivation":
                    string prescriptionId = Field(body, "prescriptionId");
                    CEprescHead head = FindHead(prescriptionId);
                    return head == null ? Error("E406", "Unknown prescription " + prescriptionId) : Reply(head);
                case "/api/DrugStore/RemovePresc":
                    string requestId = Field(body, "RequestId");
                    return requestId != null && mRequests.Remove(requestId) ? Reply(requestId) : Error("E407", "Unknown request " + requestId);
                default:
                    return null;
            }
        }

        private string PostPresc(CDrugPrescRequest_C request)
        {
            if (request == null || FindHead(request.ElectronicPrescHead) == null)
            {
                return Error("E401", "Unknown electronic prescription head " + (request == null ? null : request.ElectronicPrescHead));
            }
            List<CError> errors = new List<CError>();
            List<CWarning> warnings = new List<CWarning>();
            List<CDrugEprescDetailsResponse> details = new List<CDrugEprescDetailsResponse>();
            double price = 0;
            double phaPrice = 0;
            foreach (CDrug drug in request.drugsList ?? new CDrug[0])
            {
                CDrug known = KnownDrug(drug == null ? null : drug.DrugCode, errors);
                if (known == null)
                {
                    continue;
                }
                int count = (int)Number(drug.RequestedCount);
                if (count > Number(known.MaxCount))
                {
                    warnings.Add(new CWarning { WarningCode = "W201", WarningMessage = "Requested count of " + drug.DrugCode + " is over its maximum " + known.MaxCount });
                }
                details.Add(new CDrugEprescDetailsResponse { DrugCode = drug.DrugCode, RequestedCount = count, UnitItemPrice = drug.MaxDrugPrice, UnitPhaItemPrice = drug.PhaDrugPrice });
                price += count * Number(drug.MaxDrugPrice);
                phaPrice += count * Number(drug.PhaDrugPrice);
            }
            CWarning[] warned = warnings.Count > 0 ? warnings.ToArray() : null;
            if (errors.Count > 0)
            {
                return Reply(null, errors.ToArray(), warned);
            }
            CDrugEPrescResponse response = new CDrugEPrescResponse
            {
                RequestId = NextNumber(),
                TemporarySubmittingCode = NextNumber(),
                RegDate = DateTime.Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture),
                RequestPrice = price.ToString(CultureInfo.InvariantCulture),
                PhaRequestPrice = phaPrice.ToString(CultureInfo.InvariantCulture),
                Details = details.ToArray()
            };
            mRequests[response.RequestId] = new KeptRequest { Response = response, WaitsForConfirmation = warned != null };
            return Reply(response, null, warned);
        }

        private string PostPrescWithWarnings(string temporarySubmittingCode)
        {
            KeptRequest kept = mRequests.Values.FirstOrDefault(r => r.WaitsForConfirmation && r.Response.TemporarySubmittingCode == temporarySubmittingCode);
            if (kept == null)
            {
                return Error("E402", "No request waits under temporary submitting code " + temporarySubmittingCode);
            }
            kept.WaitsForConfirmation = false;
            return Reply(kept.Response);
        }

        private string PostReferedPresc(string headId)
        {
            CEprescHead head = FindHead(headId);
            if (head == null)
            {
                return Error("E403", "Unknown prescription head " + headId);
            }
            head.RegStatus = "Referred";
            return Reply(head);
        }

        private string PostNonElectronicPresc(CNonElectronicRequest request)
        {
            List<CError> errors = new List<CError>();
            string headId = NextNumber();
            List<CEprescDetailsTO> rows = new List<CEprescDetailsTO>();
            foreach (CNonElectronicPrescDet row in request.NonElectronicPrescDetList ?? new CNonElectronicPrescDet[0])
            {
                CDrug known = KnownDrug(row == null ? null : row.DrugCode, errors);
                if (known != null)
                {
                    rows.Add(new CEprescDetailsTO { HeadId = headId, DrugInfo = known, TotalNumber = row.SrvQty, AvailableCount = row.SrvQty, DrugInstruction = row.DrugInstId });
                }
            }
            if (errors.Count > 0)
            {
                return Reply(null, errors.ToArray());
            }
            CNonElectronicPrescHead head = request.NonElectronicPrescHead ?? new CNonElectronicPrescHead();
            string patientId = head.PatientId ?? "";
            CData patient;
            mData.patients.TryGetValue(patientId, out patient);
            if (!mData.heads.ContainsKey(patientId))
            {
                mData.heads[patientId] = new List<CEprescHead>();
            }
            mData.heads[patientId].Add(new CEprescHead
            {
                HeadEprscId = headId,
                docId = head.DocId,
                prescDate = DateTime.Now.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture),
                patientFirstName = patient == null ? null : patient.FirstName,
                patientLastName = patient == null ? null : patient.LastName,
                RegStatus = "NonElectronic"
            });
            mData.details[headId] = rows;
            return Reply(rows);
        }

        private string BarcodeInquiry(CBarcodeTO barcode)
        {
            List<CEprescDetailsTO> rows;
            if (barcode == null || barcode.HeadId == null || !mData.details.TryGetValue(barcode.HeadId, out rows))
            {
                return Error("E404", "Unknown prescription head " + (barcode == null ? null : barcode.HeadId));
            }
            CEprescDetailsTO row = rows.FirstOrDefault(r => barcode.Barcode != null && r.DrugInfo != null && r.DrugInfo.DrugCode == barcode.Barcode.DrugCode);
            return row == null ? Error("E408", "The prescription holds no drug " + (barcode.Barcode == null ? null : barcode.Barcode.DrugCode)) : Reply(row);
        }

        private List<CEprescHead> HeadsOf(string nationalCode)
        {
            List<CEprescHead> heads;
            return mData.heads.TryGetValue(nationalCode ?? "", out heads) ? heads : new List<CEprescHead>();
        }

        private CEprescHead FindHead(string headId)
        {
            return mData.heads.Values.SelectMany(h => h).FirstOrDefault(h => headId != null && h.HeadEprscId == headId);
        }

        private CDrug KnownDrug(string drugCode, List<CError> errors)
        {
            CDrug known = mData.drugs.FirstOrDefault(d => drugCode != null && d.DrugCode == drugCode);
            if (known == null)
            {
                errors.Add(new CError { ErrorCode = "E101", ErrorMessage = "Unknown drug code " + drugCode });
            }
            return known;
        }

        private string NextNumber()
        {
            return Interlocked.Increment(ref mLastNumber).ToString(CultureInfo.InvariantCulture);
        }

        private static double Number(string text)
        {
            double value;
            return double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out value) ? value : 0;
        }

        private static string Field(string body, string name)
        {
            JToken value = JObject.Parse(body)[name];
            return value == null ? null : value.ToString();
        }

        private static string Reply(object result, CError[] errors = null, CWarning[] warnings = null)
        {
            return JsonConvert.SerializeObject(new { status = errors == null ? 200 : 400, errors, warnings, resultClass = result });
        }

        private static string Error(string code, string message)
        {
            return Reply(null, new[] { new CError { ErrorCode = code, ErrorMessage = message } });
        }
    }
}
