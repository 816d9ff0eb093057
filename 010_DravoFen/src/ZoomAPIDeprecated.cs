/*
 * Wraps a remote meeting-service REST API: an instance holds an APIInfo (site, key, secret, host
 * user, account id), builds request URIs from it and turns replies into the small structs and
 * classes declared here. The meeting, group and user calls build a '/v2/...' URI carrying a token
 * from ZoomJWTGenerator and send it through getZoomResponse_v2. That helper also sends the token
 * as a Bearer header, asks for XML and returns a parsed document; callers then read fields with
 * GetElementsByTagName and copy any 'message' element into Error. The user, group-member,
 * meeting-list and report calls page 300 entries at a time. User creation chains requests: it
 * creates the user, then PATCHes a host key whose encrypted copy lives in 'dept', which User_Get
 * and GetCurrentUserHostKey decrypt through the shared static Encryption object.
 */
namespace DravoFen
{
	using S3DSEncDec;
	using Newtonsoft.Json;
	using Newtonsoft.Json.Linq;
	using DravoFen;
	using System;
	using System.Collections.Generic;
	using System.IO;
	using System.Linq;
	using System.Net;
	using System.Security.Authentication;
	using System.Security.Cryptography;
	using System.Text;
	using System.Text.RegularExpressions;
	using System.Threading;
	using System.Xml;

	/// <summary>
	/// Instances share state through static members: constructing any instance replaces the static
	/// Encryption object, and every request sets the process-wide TLS protocol.
	/// </summary>
	public class ZoomAPIDeprecated
	{

		public const SslProtocols _Tls12 = SslProtocols.Tls12;
		/// <summary>
		/// Assigned to ServicePointManager.SecurityProtocol before every request; that setting is
		/// static, so it applies to every HttpWebRequest in the process, not only to this class's.
		/// </summary>
		public const SecurityProtocolType Tls12 = SecurityProtocolType.Tls12;

		#region Variables
		/// <summary>
		/// Holds the credentials and host user that every URI and token is built from. APIInfo is a
		/// struct, so assigning it copies the values, and ChangeHostUserID edits this copy in
		/// place.
		/// </summary>
		private APIInfo _apiInfo = new APIInfo();
		/// <summary>
		/// Static and shared by all instances; each constructor replaces it with a new S3DS.
		/// User_SetHostKeyRequest encrypts with it, and User_Get and GetCurrentUserHostKey decrypt
		/// with it, so every instance uses whichever object was assigned last.
		/// </summary>
		public static S3DSEncDec.S3DS Encryption;

		/// <summary>
		/// Query-string form of the credentials without the site. host_id must stay the last pair:
		/// the string constructor reads host_id with a pattern that runs to the end of the text,
		/// and reads the other keys with patterns that stop at the next '&amp;'.
		/// </summary>
		private string _securityContext
		{
			get
			{
				return ("api_key=" + _apiInfo.apiKey + "&api_secret=" + _apiInfo.apiSecret + "&data_type=" + _dataType + "&host_id=" + _apiInfo.HostUserId);
			}
		}

		/// <summary>
		/// Only read by _securityContext. The string constructor does not parse data_type back and
		/// nothing else assigns this field, so it stays XML.
		/// </summary>
		private string _dataType = "XML";

		#endregion

		public ZoomAPIDeprecated(APIInfo apiInfo)
		{
			Encryption = new S3DSEncDec.S3DS();
			_apiInfo = apiInfo;
			if (apiInfo.apiSite.EndsWith("/"))
			{
				apiInfo.apiSite = apiInfo.apiSite.Remove(apiInfo.apiSite.Length - 1);
			}
		}

		/// <summary>
		/// Use this contructor if you only want the functions that dont require the apiSite
		/// This contructor will still work if you use the apiSite.
		/// </summary>
		public ZoomAPIDeprecated(string securityContext)
		{
			Encryption = new S3DSEncDec.S3DS();
			// Parses text in the format getSecurityContext produces. Each 'key=.+?&' pattern
			// matches lazily up to the first '&', so a value cannot contain '&', a key with no '&'
			// after it is not read, and a missing key leaves that field null. Example:
			// 'api_site=S&api_key=K&api_secret=P&data_type=XML&host_id=H' gives site S, key K,
			// secret P and host H.
			Regex reForSite = new Regex(@"api_site=.+?&");
			Match maSite = reForSite.Match(securityContext);
			if (maSite.Length > 0)
			{
				_apiInfo.apiSite = maSite.Value.Replace("api_site=", "").Replace("&", "");
				// Removes the matched site pair, so the patterns below search only the remaining
				// text.
				securityContext = securityContext.Replace(maSite.Value, "");
			}
			reForSite = new Regex(@"api_key=.+?&");
			maSite = reForSite.Match(securityContext);
			if (maSite.Length > 0)
			{
				_apiInfo.apiKey = maSite.Value.Replace("api_key=", "").Replace("&", "");
			}
			reForSite = new Regex(@"api_secret=.+?&");
			maSite = reForSite.Match(securityContext);
			if (maSite.Length > 0)
			{
				_apiInfo.apiSecret = maSite.Value.Replace("api_secret=", "").Replace("&", "");
			}
			// There is no trailing '&' here: '.*' takes the rest of the text, which is why host_id
			// has to come last.
			reForSite = new Regex(@"host_id=.*");
			maSite = reForSite.Match(securityContext);
			if (maSite.Length > 0)
			{
				// AccountId is not read from the text and stays null for instances built this way.
				_apiInfo.HostUserId = maSite.Value.Replace("host_id=", "");
			}
		}

		/// <summary>
		/// Prefixes api_site to _securityContext, so the result can be handed back to the string
		/// constructor to rebuild an instance with the same site, key, secret and host user.
		/// AccountId is not included.
		/// </summary>
		public string getSecurityContext()
		{
			return "api_site=" + _apiInfo.apiSite + "&" + _securityContext;
		}

		/// <summary>
		/// Calls that build their URI from HostUserId pick up the new value:
		/// Meeting_Create_Instant, Meeting_Create_Scheduled, Meeting_List, GetCurrentUserInfo and
		/// getSecurityContext. The other calls take the user id as an argument.
		/// </summary>
		public void ChangeHostUserID(string HostUserID)
		{
			this._apiInfo.HostUserId = HostUserID;
		}

		#region Utility

		/// <summary>
		/// POSTs an empty form body and parses the reply as XML; the request stream is opened and
		/// closed without anything being written. A 429 reply waits one second and calls this
		/// method again with the same URI. Any other WebException is wrapped in a new Exception,
		/// and exceptions of other types pass through unwrapped.
		/// </summary>
		private XmlDocument getZoomResponse(string requestURI)
		{
			string responseString = "";
			try
			{
				ServicePointManager.SecurityProtocol = Tls12;
				var request = (HttpWebRequest)WebRequest.Create(requestURI);
				request.Method = "POST";
				request.ContentType = "application/x-www-form-urlencoded";
				request.GetRequestStream().Close();
				var response = (HttpWebResponse)request.GetResponse();
				var stream = response.GetResponseStream();
				var sr = new System.IO.StreamReader(stream);
				responseString = sr.ReadToEnd();
				return XML_and_Enum_Helpers.StringToXML(responseString);
			}
			catch (WebException e)
			{
				if ((e.Response as HttpWebResponse)?.StatusCode.ToString() == "429")
				{
					Thread.Sleep(1000);
					return getZoomResponse(requestURI);
				}
				else
				{
					throw new System.Exception("Could not recover from error", e);
				}
			}
		}
		#endregion


		/// <summary>
		/// Result of the meeting create, update and delete calls. A field stays null when the reply
		/// lacks its element, and Error holds the text of the reply's first message element, if
		/// there is one.
		/// </summary>
		public struct CreateMeetingResponse
		{
			private string _startURL;
			public string StartURL
			{
				get { return _startURL; }
				set { _startURL = value; }
			}
			private string _joinURL;
			public string JoinURL
			{
				get { return _joinURL; }
				set { _joinURL = value; }
			}
			private string _id;
			public string Id
			{
				get { return _id; }
				set { _id = value; }
			}
			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}
			private string _password;
			public string Password
			{
				get { return _password; }
				set { _password = value; }
			}
		}

		/// <summary>
		/// Formats a DateTime with the seconds forced to zero and a literal Z, so 14:37:52 becomes
		/// ...T14:37:00Z. The format converts no time zone, so the callers pass ToUniversalTime()
		/// first. The parameterless constructor leaves Datetime null.
		/// </summary>
		public class ZoomDateTime
		{
			public string Datetime;
			public ZoomDateTime(DateTime datetime)
			{
				Datetime = datetime.ToString("yyyy-MM-ddTHH:mm:00Z", System.Globalization.CultureInfo.InvariantCulture);
			}
			public ZoomDateTime()
			{ }
		}

		#region Meeting

		#region Definitions
		/// <summary>
		/// The StringValue text, not the enum name, is sent as option_start_type through
		/// XML_and_Enum_Helpers.StringValue_FromEnum.
		/// </summary>
		public enum StartType
		{
			[StringValue("video")]
			Video,
			[StringValue("screen_share")]
			Screen_Share
		}

		/// <summary>
		/// Only the StringValue text is sent as the meeting timezone. The explicit values on
		/// GMT_pos06_00 and GMT_pos07_00 leave 24 and 27 unassigned, so code that casts integers to
		/// this enum has to allow for those gaps.
		/// </summary>
		public enum TimeZone
		{
			[StringValue("GMT-12:00")]
			GMT_neg12_00,
			[StringValue("GMT-11:00")]
			GMT_neg11_00,
			[StringValue("GMT-10:00")]
			GMT_neg10_00,
			[StringValue("GMT-9:00")]
			GMT_neg09_00,
			[StringValue("GMT-8:00")]
			GMT_neg08_00,
			[StringValue("GMT-7:00")]
			GMT_neg07_00,
			[StringValue("GMT-6:00")]
			GMT_neg06_00,
			[StringValue("GMT-5:00")]
			GMT_neg05_00,
			[StringValue("GMT-4:30")]
			GMT_neg04_30,
			[StringValue("GMT-4:00")]
			GMT_neg04_00,
			[StringValue("GMT-3:30")]
			GMT_neg03_30,
			[StringValue("GMT-3:00")]
			GMT_neg03_00,
			[StringValue("GMT-2:00")]
			GMT_neg02_00,
			[StringValue("GMT-1:00")]
			GMT_neg01_00,
			[StringValue("GMT-0:00")]
			GMT_00_00,
			[StringValue("GMT+1:00")]
			GMT_pos01_00,
			[StringValue("GMT+2:00")]
			GMT_pos02_00,
			[StringValue("GMT+3:00")]
			GMT_pos03_00,
			[StringValue("GMT+3:30")]
			GMT_pos03_30,
			[StringValue("GMT+4:00")]
			GMT_pos04_00,
			[StringValue("GMT+4:30")]
			GMT_pos04_30,
			[StringValue("GMT+5:00")]
			GMT_pos05_00,
			[StringValue("GMT+5:30")]
			GMT_pos05_30,
			[StringValue("GMT+5:45")]
			GMT_pos05_45,
			[StringValue("GMT+6:00")]
			GMT_pos06_00 = 25,
			[StringValue("GMT+6:30")]
			GMT_pos06_30,
			[StringValue("GMT+7:00")]
			GMT_pos07_00 = 28,
			[StringValue("GMT+8:00")]
			GMT_pos08_00,
			[StringValue("GMT+9:00")]
			GMT_pos09_00,
			[StringValue("GMT+9:30")]
			GMT_pos09_30,
			[StringValue("GMT+10:00")]
			GMT_pos10_00,
			[StringValue("GMT+11:00")]
			GMT_pos11_00,
			[StringValue("GMT+12:00")]
			GMT_pos12_00,
			[StringValue("GMT+13:00")]
			GMT_pos13_00,
		}

		/// <summary>
		/// Used for the verb param in the lowest level reaches of the code. specifies the delivery verb for FW.
		/// </summary>
		public enum RequestMethodVerb
		{
			/// <summary>
			/// getZoomResponse_v2 and getZoomResponse_v2New set "GET" directly and read StringValue
			/// only for the other three verbs.
			/// </summary>
			[StringValue("GET")]
			GET,
			[StringValue("POST")]
			POST,
			[StringValue("PATCH")]
			PATCH,
			[StringValue("DELETE")]
			DELETE
		}

		/// <summary>
		/// Cast to int for UserInfo.type, so Basic sends 1, Pro sends 2 and Corp sends 3.
		/// </summary>
		public enum UserType
		{
			Basic = 1,
			Pro,
			Corp,
		}

		#endregion


		#region Structs

		/// <summary>
		/// Filled by Meeting_Info and Meeting_List. In Meeting_List, Error is reassigned on each
		/// page that carries a message, so it ends with the last such page's text.
		/// </summary>
		public struct ListMeetingResponse
		{
			private List<Meeting> _meetings;
			public List<Meeting> Meetings
			{
				get { return _meetings; }
				set { _meetings = value; }
			}
			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}
		}


		/// <summary>
		/// Filled by metrics_meeting_list and Report_User, which both reassign Error on each page
		/// that carries a message.
		/// </summary>
		public struct ListReportMeetingResponse
		{
			private List<ReportMeeting> _meetings;
			public List<ReportMeeting> Meetings
			{
				get { return _meetings; }
				set { _meetings = value; }
			}
			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}
		}

		/// <summary>
		/// Every field is the raw inner XML text of a reply element, so duration is a string, not a
		/// number.
		/// </summary>
		public struct Meeting
		{
			private string _start_time;
			public string start_time
			{
				get { return _start_time; }
				set { _start_time = value; }
			}
			private string _duration;
			public string duration
			{
				get { return _duration; }
				set { _duration = value; }
			}
			private string _id;
			public string id
			{
				get { return _id; }
				set { _id = value; }
			}
			private string _host_id;
			public string host_id
			{
				get { return _host_id; }
				set { _host_id = value; }
			}
		}


		/// <summary>
		/// participants means different things depending on the caller: metrics_meeting_list stores
		/// the inner XML of the first participants element, while Report_User stores the number of
		/// participants elements as text. topic is filled only by Report_User, and email only by
		/// metrics_meeting_list.
		/// </summary>
		public struct ReportMeeting
		{
			private string _start_time;
			public string start_time
			{
				get { return _start_time; }
				set { _start_time = value; }
			}
			private string _end_time;
			public string end_time
			{
				get { return _end_time; }
				set { _end_time = value; }
			}
			private string _topic;
			public string topic
			{
				get { return _topic; }
				set { _topic = value; }
			}
			private string _duration;
			public string duration
			{
				get { return _duration; }
				set { _duration = value; }
			}
			private string _id;
			public string id
			{
				get { return _id; }
				set { _id = value; }
			}
			private string _participants;
			public string participants
			{
				get { return _participants; }
				set { _participants = value; }
			}
			private string _email;
			public string email
			{
				get { return _email; }
				set { _email = value; }
			}
		}


		/// <summary>
		/// Group_Members_List and User_List append to Error with += on each page, so messages from
		/// several pages run together with no separator.
		/// </summary>
		public struct UsersResponse
		{
			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}

			private List<UserResponse> _users;
			public List<UserResponse> Users
			{
				get { return _users; }
				set { _users = value; }
			}
		}

		/// <summary>
		/// HostKey is set only after a successful host-key PATCH or a successful decrypt of the
		/// user's dept field; otherwise it stays null.
		/// </summary>
		public struct UserResponse
		{

			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}

			private string _userID;
			public string UserID
			{
				get { return _userID; }
				set { _userID = value; }
			}

			private string _email;
			public string Email
			{
				get { return _email; }
				set { _email = value; }
			}

			private string _hostKey;
			public string HostKey
			{
				get { return _hostKey; }
				set { _hostKey = value; }
			}
		}

		/// <summary>
		/// Serialized as the body of the user-creation POST, {"action":...,"user_info":{...}};
		/// Newtonsoft uses the lowercase property names as the JSON keys.
		/// </summary>
		public class UserInfoParent
		{
			private string _action;
			public string action
			{
				get { return _action; }
				set { _action = value; }
			}

			private UserInfo _user_info;
			public UserInfo user_info
			{
				get { return _user_info; }
				set { _user_info = value; }
			}

			public UserInfoParent()
			{
				user_info = new UserInfo();
			}
		}
		/// <summary>
		/// The create calls do not set first_name and last_name, so Newtonsoft writes them as null.
		/// </summary>
		public class UserInfo
		{
			private string _email;
			public string email
			{
				get { return _email; }
				set { _email = value; }
			}
			private int _type;
			public int type
			{
				get { return _type; }
				set { _type = value; }
			}
			private string _first_name;
			public string first_name
			{
				get { return _first_name; }
				set { _first_name = value; }
			}
			private string _last_name;
			public string last_name
			{
				get { return _last_name; }
				set { _last_name = value; }
			}
			private string _password;
			public string password
			{
				get { return _password; }
				set { _password = value; }
			}
		}


		public class EmptyPlaceholder
		{
			public EmptyPlaceholder(){}
        }

        /// <summary>
        /// JSON body for meeting create and update. Newtonsoft writes every public property, so any
        /// field left unset goes out as null (type, schedule_for) or as 0 (jbh_time).
        /// </summary>
        public class MeetingRequest
        {
            private string _topic;
            public string topic
            {
                get { return _topic; }
                set { _topic = value; }
            }

            private string _password;
            public string password
            {
                get { return _password; }
                set { _password = value; }
            }

            private string _option_start_type;
            public string option_start_type
            {
                get { return _option_start_type; }
                set { _option_start_type = value; }
            }

            private string _start_time;
            public string start_time
            {
                get { return _start_time; }
                set { _start_time = value; }
            }

            private int _duration;
            public int duration
            {
                get { return _duration; }
                set { _duration = value; }
            }

            private string _timezone;
            public string timezone
            {
                get { return _timezone; }
                set { _timezone = value; }
            }

            private string _type;
            public string type
            {
                get { return _type; }
                set { _type = value; }
            }

            private MeetingRequestSettings _settings;
            public MeetingRequestSettings settings
            {
                get { return _settings; }
                set { _settings = value; }
            }

            private string _schedule_for;
            public string schedule_for
            {
                get { return _schedule_for; }
                set { _schedule_for = value; }
            }
        }

        /// <summary>
        /// join_before_host is a string holding "true" or "false", not a bool; the callers produce
        /// it with a literal or with bool.ToString().ToLower().
        /// </summary>
        public class MeetingRequestSettings
        {
            private string _join_before_host;
            public string join_before_host
            {
                get { return _join_before_host; }
                set { _join_before_host = value; }
            }

            private int _jbh_time;
            public int jbh_time
            {
                get { return _jbh_time; }
                set { _jbh_time = value; }
            }
        }

        /// <summary>
        /// PATCH body for User_SetHostKey. Newtonsoft serializes both properties despite the
        /// private setters, so the body carries host_key and, in dept, the value returned by
        /// Encryption.EncryptData. User_Get later decrypts dept to recover HostKey. The constructor
        /// needs Encryption to have been assigned by some instance's constructor.
        /// </summary>
        public class User_SetHostKeyRequest
        {
            public string host_key { get; private set; }
            public string dept { get; private set; }

            public User_SetHostKeyRequest(string host_key)
            {
                this.host_key = host_key;
                this.dept = Encryption.EncryptData(host_key);
            }
        }

		#endregion

		/// <summary>
		/// Returns true if the PATCH throws nothing; the reply is not inspected. Any failure,
		/// including the wrapped WebException, becomes false.
		/// </summary>
		public Boolean User_SetHostKey(string userID, string hostKey)
		{
			string uri = _apiInfo.apiSite + "/v2/users/" + userID + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			string jsonStr = JsonConvert.SerializeObject(new User_SetHostKeyRequest(hostKey));
			try
			{
				var response = getZoomResponse_v2(uri, RequestMethodVerb.PATCH, jsonStr);
				return true;
			}
			catch
			{
			}
			return false;
		}


		/// <summary>
		/// Requests an account_credentials token with a Basic header built from Base64Encode(key +
		/// ":" + secret) and returns the access_token value from the JSON reply. Any failure
		/// returns an empty string. On a 429 the helper returns "", DeserializeObject gives null,
		/// the SelectToken call then throws, and the empty catch absorbs it.
		/// </summary>
		public string GetServerToServerAuthToken()
		{
			string uri = _apiInfo.apiSite + "/oauth/token?grant_type=account_credentials&account_id=" + _apiInfo.AccountId;
			string body = "";
			try
			{
				var responseStr = getZoomResponse_v2New(uri, RequestMethodVerb.POST, body, "Authorization: Basic " + Base64Encode(_apiInfo.apiKey + ":" + _apiInfo.apiSecret));
				var jResult = (JObject)JsonConvert.DeserializeObject(responseStr);
				var tok = jResult.SelectToken("access_token").Value<string>();
				return tok;
			}
			catch
			{
			}
			return "";
		}


		/// <summary>
		/// Sends a GET to the site's '/users/' path, without the v2 prefix, with a Basic header
		/// built from accessToken. The reply text is read but not parsed, so the returned
		/// UserResponse has all fields null. Exceptions from the request are not caught here.
		/// </summary>
		public UserResponse bTest(string userID, string accessToken)
		{
			UserResponse userResp = new UserResponse();

			string uri = _apiInfo.apiSite + "/users/" + userID;
			string responseStr = getZoomResponse_v2New(uri, RequestMethodVerb.GET, "", "Authorization: Basic " + accessToken);

			return userResp;
		}

		/// <summary>
		/// Returns true when the GET of the account's security settings completes without an
		/// exception, and false otherwise; the settings in the reply are not parsed.
		/// </summary>
		public bool Account_GetAccountSettings(string accessToken, string a)
		{
			string uri = _apiInfo.apiSite + "/v2/accounts/me/settings?option=security";
			string jsonStr = "";
			try
			{
				string responseStr = getZoomResponse_v2New(uri, RequestMethodVerb.GET, jsonStr, "Authorization: Bearer " + accessToken);
				return true;
			}
			catch
			{
			}
			return false;
		}


		/// <summary>
		/// The URI is built from HostUserId, so the meeting is created for the current host user.
		/// duration is fixed at 60, the timezone at the GMT-8:00 entry, type at "1" and
		/// join_before_host at "true". start_time is the current UTC time with the seconds zeroed.
		/// </summary>
		public CreateMeetingResponse Meeting_Create_Instant(string topic, string password, StartType startType)
		{
			ZoomDateTime zoomStartDateTime = new ZoomDateTime(DateTime.Now.ToUniversalTime());
			string uri = _apiInfo.apiSite + "/v2/users/" + _apiInfo.HostUserId + "/meetings?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();

			string jsonStr = JsonConvert.SerializeObject(new MeetingRequest()
			{
				topic = topic,
				duration = 60,
				option_start_type = XML_and_Enum_Helpers.StringValue_FromEnum(startType),
				password = password,
				start_time = zoomStartDateTime.Datetime,
				timezone = XML_and_Enum_Helpers.StringValue_FromEnum(TimeZone.GMT_neg08_00),
				type = "1",
				settings = new MeetingRequestSettings()
				{
					join_before_host = "true"
				}
			});

			// getZoomResponse_v2 throws on every HTTP error except 429, so the parsing below runs
			// only for a successful reply. Error is filled only if that reply still holds a
			// message element.
			var response = getZoomResponse_v2(uri, RequestMethodVerb.POST, jsonStr);
			CreateMeetingResponse aResponse = new CreateMeetingResponse();

			// GetElementsByTagName searches the whole reply, so this takes the first element named
			// id anywhere in it. The XmlNodeList indexer returns null for a missing index, and the
			// null checks rely on that.
			XmlNodeList nl = response.GetElementsByTagName("id");
			if (nl[0] != null)
			{
				aResponse.Id = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("join_url");
			if (nl[0] != null)
			{
				aResponse.JoinURL = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("start_url");
			if (nl[0] != null)
			{
				aResponse.StartURL = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("message");
			if (nl[0] != null)
			{
				aResponse.Error = nl[0].InnerXml;
			}

			return aResponse;
		}


		/// <summary>
		/// Follows the same flow as Meeting_Create_Instant, but takes the duration, timezone and
		/// join-before-host flag from the caller, fixes jbh_time at 10 and leaves type null.
		/// ToUniversalTime treats a DateTime of Unspecified kind as local time.
		/// </summary>
		public CreateMeetingResponse Meeting_Create_Scheduled(string topic, string password, StartType startType, DateTime startDateTime, int duration, TimeZone timeZone, bool JoinBeforeHost)
		{
			ZoomDateTime zoomStartDateTime = new ZoomDateTime(startDateTime.ToUniversalTime());
			string uri = _apiInfo.apiSite + "/v2/users/" + _apiInfo.HostUserId + "/meetings?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();

			string jsonStr = JsonConvert.SerializeObject(new MeetingRequest()
			{
				topic = topic,
				duration = duration,
				option_start_type = XML_and_Enum_Helpers.StringValue_FromEnum(startType),
				password = password,
				start_time = zoomStartDateTime.Datetime,
				timezone = XML_and_Enum_Helpers.StringValue_FromEnum(timeZone),
				settings = new MeetingRequestSettings()
				{
					join_before_host = JoinBeforeHost.ToString().ToLower(),
					jbh_time = 10
				}
			});

			var response = getZoomResponse_v2(uri, RequestMethodVerb.POST, jsonStr);
			CreateMeetingResponse aResponse = new CreateMeetingResponse();

			XmlNodeList nl = response.GetElementsByTagName("id");
			if (nl[0] != null)
			{
				aResponse.Id = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("join_url");
			if (nl[0] != null)
			{
				aResponse.JoinURL = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("start_url");
			if (nl[0] != null)
			{
				aResponse.StartURL = nl[0].InnerXml;
			}

			// The meeting password is read from pstn_password, not from the password field that
			// was sent.
			nl = response.GetElementsByTagName("pstn_password");
			if (nl[0] != null)
			{
				aResponse.Password = nl[0].InnerXml;
			}

			nl = response.GetElementsByTagName("message");
			if (nl[0] != null)
			{
				aResponse.Error = nl[0].InnerXml;
			}

			return aResponse;
		}

		public string getCurrentHostUserID()
		{
			return _apiInfo.HostUserId;
		}


		/// <summary>
		/// Collects past meetings between the two dates, one page of 300 at a time. The loop keeps
		/// requesting pages 1, 2, ... while the last page had exactly 300 meetings elements. Totals
		/// of 300, 300 and 120 take three requests; exactly 600 also takes three, the last
		/// returning none. A new token is generated for each page.
		/// </summary>
		public ListReportMeetingResponse metrics_meeting_list(DateTime dateFrom, DateTime dateTo)
		{
			ListReportMeetingResponse MeetingResult = new ListReportMeetingResponse();
			MeetingResult.Meetings = new List<ReportMeeting>();
			int pageNumber = 0;
			XmlNodeList nodeList = null;
			while (nodeList == null || nodeList.Count == 300)
			{
				pageNumber++;
				// Dates are sent as yyyy-MM-dd only, so the time parts of dateFrom and dateTo are
				// dropped.
				string paging = "&page_size=300&page_number=" + pageNumber.ToString() + "&from="
				   + dateFrom.ToString("yyyy-MM-dd") + "&to=" + dateTo.ToString("yyyy-MM-dd") + "&type=past";
				string uri = _apiInfo.apiSite + "/v2/metrics/meetings?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken() + paging;
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				List<ReportMeeting> meetings = new List<ReportMeeting>();
				nodeList = response.GetElementsByTagName("meetings");
				foreach (XmlNode node in nodeList)
				{
					ReportMeeting meeting = new ReportMeeting();
					if (node != null)
					{
						// The lookups below run on the document built from this node's inner XML,
						// so they search only this meeting's content, not the whole reply.
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("start_time");
						if (nl[0] != null)
						{
							meeting.start_time = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("end_time");
						if (nl[0] != null)
						{
							meeting.end_time = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("duration");
						if (nl[0] != null)
						{
							meeting.duration = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							meeting.id = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("participants");
						if (nl[0] != null)
						{
							meeting.participants = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("email");
						if (nl[0] != null)
						{
							meeting.email = nl[0].InnerXml;
						}
					}
					// The meeting is added even when none of its fields were found, so the result
					// holds one entry per meetings element.
					meetings.Add(meeting);
				}
				MeetingResult.Meetings.AddRange(meetings);
				// Reassigned on each page that has a message, so Error keeps only the latest one.
				XmlNodeList nl2 = response.GetElementsByTagName("message");
				if (nl2[0] != null)
				{
					MeetingResult.Error = nl2[0].InnerXml;
				}
			}

			return MeetingResult;
		}

		/// <summary>
		/// Lists the meetings reported between the given dates.
		/// </summary>
		/// <returns>List of reported Meetings.</returns>
		public ListReportMeetingResponse Report_User(string UserId, DateTime dateFrom, DateTime dateTo)
		{
			// Uses the same paging as metrics_meeting_list but reads one user's report, sends no
			// type=past filter, and reads topic where the other reads email.
			ListReportMeetingResponse MeetingResult = new ListReportMeetingResponse();
			MeetingResult.Meetings = new List<ReportMeeting>();
			int pageNumber = 0;
			XmlNodeList nodeList = null;
			while (nodeList == null || nodeList.Count == 300)
			{
				pageNumber++;
				string paging = "&page_size=300&page_number=" + pageNumber.ToString() + "&from="
				   + dateFrom.ToString("yyyy-MM-dd") + "&to=" + dateTo.ToString("yyyy-MM-dd");
				string uri = _apiInfo.apiSite + "/v2/report/users/" + UserId + "/meetings?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken() +
					paging;
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				List<ReportMeeting> meetings = new List<ReportMeeting>();
				nodeList = response.GetElementsByTagName("meetings");
				foreach (XmlNode node in nodeList)
				{
					ReportMeeting meeting = new ReportMeeting();
					if (node != null)
					{
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("start_time");
						if (nl[0] != null)
						{
							meeting.start_time = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("end_time");
						if (nl[0] != null)
						{
							meeting.end_time = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("topic");
						if (nl[0] != null)
						{
							meeting.topic = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("duration");
						if (nl[0] != null)
						{
							meeting.duration = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							meeting.id = nl[0].InnerXml;
						}

						// Counts participants elements rather than reading one: a meeting whose
						// content holds three of them gets "3", and one with none gets "0".
						nl = userDoc.GetElementsByTagName("participants");
						meeting.participants = nl.Count.ToString();
					}
					meetings.Add(meeting);
				}
				MeetingResult.Meetings.AddRange(meetings);
				XmlNodeList nl2 = response.GetElementsByTagName("message");
				if (nl2[0] != null)
				{
					MeetingResult.Error = nl2[0].InnerXml;
				}
			}

			return MeetingResult;
		}


		/// <summary>
		/// Single request with no paging. The list gets one entry per meeting element found in the
		/// reply, so it is empty if the reply has none.
		/// </summary>
		public ListMeetingResponse Meeting_Info(string meetingID)
		{
			string uri = _apiInfo.apiSite + "/v2/meetings/" + meetingID + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
			ListMeetingResponse MeetingResult = new ListMeetingResponse();
			List<Meeting> meetings = new List<Meeting>();
			XmlNodeList nodeList = response.GetElementsByTagName("meeting");
			foreach (XmlNode node in nodeList)
			{
				Meeting meeting = new Meeting();
				if (node != null)
				{
					XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
					XmlNodeList nl = userDoc.GetElementsByTagName("start_time");
					if (nl[0] != null)
					{
						meeting.start_time = nl[0].InnerXml;
					}

					nl = userDoc.GetElementsByTagName("duration");
					if (nl[0] != null)
					{
						meeting.duration = nl[0].InnerXml;
					}

					nl = userDoc.GetElementsByTagName("id");
					if (nl[0] != null)
					{
						meeting.id = nl[0].InnerXml;
					}

					nl = userDoc.GetElementsByTagName("host_id");
					if (nl[0] != null)
					{
						meeting.host_id = nl[0].InnerXml;
					}
				}
				meetings.Add(meeting);
			}
			MeetingResult.Meetings = meetings;

			XmlNodeList nl2 = response.GetElementsByTagName("message");
			if (nl2[0] != null)
			{
				MeetingResult.Error = nl2[0].InnerXml;
			}


			return MeetingResult;
		}

		/// <summary>
		/// Lists the scheduled Meetings of the current user.
		/// </summary>
		/// <returns>List of Scheduled Meetings.</returns>
		public ListMeetingResponse Meeting_List()
		{
			// Lists the host user's scheduled meetings with the same 300-per-page loop. Meetings
			// is created before the loop, so it is non-null even when nothing is returned.
			ListMeetingResponse MeetingResult = new ListMeetingResponse();
			MeetingResult.Meetings = new List<Meeting>();
			int pageNumber = 0;
			XmlNodeList nodeList = null;
			while (nodeList == null || nodeList.Count == 300)
			{
				pageNumber++;
				string paging = "&type=scheduled&page_size=300&page_number=" + pageNumber.ToString();
				string uri = _apiInfo.apiSite + "/v2/users/" + _apiInfo.HostUserId + "/meetings?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken() + paging;
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				List<Meeting> meetings = new List<Meeting>();
				nodeList = response.GetElementsByTagName("meetings");
				foreach (XmlNode node in nodeList)
				{
					Meeting meeting = new Meeting();
					if (node != null)
					{
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("start_time");
						if (nl[0] != null)
						{
							meeting.start_time = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("duration");
						if (nl[0] != null)
						{
							meeting.duration = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							meeting.id = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("host_id");
						if (nl[0] != null)
						{
							meeting.host_id = nl[0].InnerXml;
						}
					}
					meetings.Add(meeting);
				}
				MeetingResult.Meetings.AddRange(meetings);
				XmlNodeList nl2 = response.GetElementsByTagName("message");
				if (nl2[0] != null)
				{
					MeetingResult.Error = nl2[0].InnerXml;
				}
			}

			return MeetingResult;
		}

		#endregion

		#region Group

		/// <summary>
		/// creates a list of groups from the specified API_Site, API_Key, API_Secret, and Host_ID.
		/// </summary>
		/// <returns>List of Groups.</returns>
		public GroupsResponse Group_List()
		{
			// One request with no paging parameters, so only what the first reply holds is
			// returned. Error starts null, and appending to null with += gives just the message
			// text.
			GroupsResponse response = new GroupsResponse();
			string uri = _apiInfo.apiSite + "/v2/groups?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			var xmlDoc = getZoomResponse_v2(uri, RequestMethodVerb.GET);
			XmlNodeList nodeList = xmlDoc.GetElementsByTagName("groups");
			List<GroupResponse> groups = new List<GroupResponse>();
			foreach (XmlNode node in nodeList)
			{
				GroupResponse group = new GroupResponse();
				if (node != null)
				{
					XmlDocument doc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
					XmlNodeList nl = doc.GetElementsByTagName("id");
					if (nl[0] != null)
					{
						group.GroupID = nl[0].InnerXml;
					}
					nl = doc.GetElementsByTagName("name");
					if (nl[0] != null)
					{
						group.Name = nl[0].InnerXml;
					}
				}
				groups.Add(group);
			}

			response.Groups = groups;
			XmlNodeList messageNodes = xmlDoc.GetElementsByTagName("message");
			if (messageNodes[0] != null)
			{
				response.Error += messageNodes[0].InnerXml;
			}

			return response;
		}

		public GroupsResponse Group_Create(string groupName)
		{
			GroupsResponse response = new GroupsResponse();
			string uri = _apiInfo.apiSite + "/v2/groups?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			// The JSON body is built by concatenation, with groupName placed between the quotes as
			// given.
			string body = "{\"name\": \"" + groupName + "\"}";
			var xmlDoc = getZoomResponse_v2(uri, RequestMethodVerb.POST, body);
			// The created group is read from the reply's group elements; if there are none, Groups
			// is an empty list.
			XmlNodeList nodeList = xmlDoc.GetElementsByTagName("group");
			List<GroupResponse> groups = new List<GroupResponse>();
			foreach (XmlNode node in nodeList)
			{
				GroupResponse group = new GroupResponse();
				if (node != null)
				{
					XmlDocument doc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
					XmlNodeList nl = doc.GetElementsByTagName("id");
					if (nl[0] != null)
					{
						group.GroupID = nl[0].InnerXml;
					}
					nl = doc.GetElementsByTagName("name");
					if (nl[0] != null)
					{
						group.Name = nl[0].InnerXml;
					}
				}
				groups.Add(group);
			}

			response.Groups = groups;
			XmlNodeList messageNodes = xmlDoc.GetElementsByTagName("message");
			if (messageNodes[0] != null)
			{
				response.Error += messageNodes[0].InnerXml;
			}

			return response;
		}

		#endregion

		#region Group Members
		/// <summary>
		/// Newtonsoft writes each member as {"id":...}, and GroupMembers wraps a list of them as
		/// {"members":[...]}, the POST body of Group_Members_Add.
		/// </summary>
		private struct GroupMember
		{
			private string _id;
			public string id
			{
				get { return _id; }
				set { _id = value; }
			}
		}

		private struct GroupMembers
		{
			private List<GroupMember> _members;
			public List<GroupMember> members
			{
				get { return _members; }
				set { _members = value; }
			}
		}

		private struct GroupMembersIn30
		{
			private List<List<GroupMember>> _max30;
			public List<List<GroupMember>> max30
			{
				get { return _max30; }
				set { _max30 = value; }
			}
		}

		/// <summary>
		/// Splits users into batches of at most 30, keeping input order. index counts the current
		/// batch; when it reaches 30, the batch is copied out with ToList, the list is cleared and
		/// reused, and the current user starts a new batch. Example: 65 users give batches of 30,
		/// 30 and 5, while an empty list gives no batches.
		/// </summary>
		private GroupMembersIn30 GetMax30GroupsList(List<UserResponse> soeUsers)
		{
			int index = 0;
			GroupMembersIn30 returnObj = new GroupMembersIn30();
			returnObj.max30 = new List<List<GroupMember>>();
			List<GroupMember> max30 = new List<GroupMember>();
			foreach (UserResponse user in soeUsers)
			{
				if (index < 30)
				{
					max30.Add(new GroupMember() { id = user.UserID });
				}
				else
				{
					returnObj.max30.Add(max30.ToList());
					max30.Clear();
					max30.Add(new GroupMember() { id = user.UserID });
					// Reset to 0 and then incremented below, so the new batch counts the user just
					// added as 1.
					index = 0;
				}
				index++;
			}

			if (max30.Count > 0)
			{
				returnObj.max30.Add(max30.ToList());
			}
			return returnObj;
		}

		/// <summary>
		/// Adds members to a group.
		/// </summary>
		/// <param name="groupId">Group ID to add to</param>
		/// <param name="groupMembers">List of group members to add.</param>
		/// <returns>True if success. Exception if failure</returns>
		public bool Group_Members_Add(string groupId, List<UserResponse> groupMembers)
		{
			// The URI and its token are built once and reused for every batch. Each batch is a
			// separate POST and its reply is ignored. A failing batch throws out of the loop, and
			// batches sent before it stay added. With no members, nothing is sent and the method
			// returns true.
			string uri = _apiInfo.apiSite + "/v2/groups/" + groupId + "/members?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			GroupMembersIn30 max30 = GetMax30GroupsList(groupMembers);
			foreach (List<GroupMember> groupMembers2 in max30.max30)
			{
				string body = Newtonsoft.Json.JsonConvert.SerializeObject(new GroupMembers() { members = groupMembers2 });
				var response = getZoomResponse_v2(uri, RequestMethodVerb.POST, body);
			}
			return true;
		}

		/// <summary>
		/// Lists the group members
		/// </summary>
		/// <param name="groupId">Group ID to list</param>
		/// <returns>List of UserResponse objects.</returns>
		public UsersResponse Group_Members_List(string groupId)
		{
			// Pages through the group's members elements with the same 300-per-page loop as the
			// other list calls, appending each page's message to Error.
			UsersResponse MeetingResult = new UsersResponse();
			MeetingResult.Users = new List<UserResponse>();
			int pageNumber = 0;
			XmlNodeList nodeList = null;
			while (nodeList == null || nodeList.Count == 300)
			{
				pageNumber++;
				string paging = "&page_size=300&page_number=" + pageNumber.ToString();
				string uri = _apiInfo.apiSite + "/v2/groups/" + groupId + "/members?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken() + paging;
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				List<UserResponse> users = new List<UserResponse>();
				nodeList = response.GetElementsByTagName("members");
				foreach (XmlNode node in nodeList)
				{
					UserResponse user = new UserResponse();
					if (node != null)
					{
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							user.UserID = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("email");
						if (nl[0] != null)
						{
							user.Email = nl[0].InnerXml;
						}
					}
					users.Add(user);
				}
				MeetingResult.Users.AddRange(users);
				XmlNodeList nl2 = response.GetElementsByTagName("message");
				if (nl2[0] != null)
				{
					MeetingResult.Error += nl2[0].InnerXml;
				}
			}

			return MeetingResult;
		}

		#endregion

		#region User
		/// <summary>
		/// Reads id, email and the encrypted host key from the reply's user elements; when there
		/// are several, later elements overwrite the values of earlier ones.
		/// </summary>
		public UserResponse User_Get(string userID)
		{
			UserResponse MeetingResult = new UserResponse();
			string uri = _apiInfo.apiSite + "/v2/users/" + userID + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
			XmlNodeList nodeList = response.GetElementsByTagName("user");
			foreach (XmlNode node in nodeList)
			{
				if (node != null)
				{
					XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
					XmlNodeList nl = userDoc.GetElementsByTagName("id");
					if (nl[0] != null)
					{
						MeetingResult.UserID = nl[0].InnerXml;
					}

					nl = userDoc.GetElementsByTagName("email");
					if (nl[0] != null)
					{
						MeetingResult.Email = nl[0].InnerXml;
					}

					// dept holds the host key as encrypted by User_SetHostKeyRequest. An empty
					// dept or a failed decrypt leaves HostKey null instead of failing the call.
					nl = userDoc.GetElementsByTagName("dept");
					if (nl[0] != null)
					{
						if (!String.IsNullOrEmpty(nl[0].InnerXml))
						{
							try
							{
								MeetingResult.HostKey = Encryption.DecryptData(nl[0].InnerXml);
							}
							catch (Exception)
							{
							}
						}
					}
				}
			}

			XmlNodeList nl2 = response.GetElementsByTagName("message");
			if (nl2[0] != null)
			{
				MeetingResult.Error += nl2[0].InnerXml;
			}


			return MeetingResult;
		}

		#endregion

		#region Meeting Change Host
		/// <summary>
		/// Moves the meeting by PATCHing schedule_for with the new host id. Returns true when no
		/// exception occurs, so a 204 reply counts as success.
		/// </summary>
		public bool Meeting_Change_Host(string meetingID, string newHostID)
		{
			string uri = _apiInfo.apiSite + "/v2/meetings/" + meetingID + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			string payload = "{\"schedule_for\": \"" + newHostID + "\"}";

			try
			{
				var response = getZoomResponse_v2(uri, RequestMethodVerb.PATCH, payload);
                return true;
			}
			catch
			{

			}
			return false;
		}
		#endregion

		#region Meeting Delete Scheduled
		/// <summary>
		/// Id echoes the argument rather than anything in the reply. getZoomResponse_v2 turns a 204
		/// reply into an empty document, so Error stays null on success.
		/// </summary>
		public CreateMeetingResponse Meeting_Delete_Scheduled(string id)
		{
			string uri = _apiInfo.apiSite + "/v2/meetings/" + id + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			var response = getZoomResponse_v2(uri, RequestMethodVerb.DELETE);
			CreateMeetingResponse aResponse = new CreateMeetingResponse();

			aResponse.Id = id;

			XmlNodeList nl = response.GetElementsByTagName("message");
			if (nl[0] != null)
			{
				aResponse.Error = nl[0].InnerXml;
			}


			return aResponse;
		}

		#endregion

		#region Meeting Update Scheduled

		/// <summary>
		/// PATCHes the whole MeetingRequest, so every field is sent, including type as null and
		/// jbh_time as 0. Only Id and Error are filled in the result; the URLs and password stay
		/// null.
		/// </summary>
		public CreateMeetingResponse Meeting_Update_Scheduled(string id, string topic, string password, StartType startType, DateTime startDateTime, int duration, TimeZone timeZone, bool JoinBeforeHost)
		{
			ZoomDateTime zoomStartDateTime = new ZoomDateTime(startDateTime.ToUniversalTime());
			string uri = _apiInfo.apiSite + "/v2/meetings" + "/" + id + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();

			string jsonStr = JsonConvert.SerializeObject(new MeetingRequest()
			{
				topic = topic,
				duration = duration,
				option_start_type = XML_and_Enum_Helpers.StringValue_FromEnum(startType),
				password = password,
				start_time = zoomStartDateTime.Datetime,
				timezone = XML_and_Enum_Helpers.StringValue_FromEnum(timeZone),
				settings = new MeetingRequestSettings()
				{
					join_before_host = JoinBeforeHost.ToString().ToLower()
				}
			}
			);

			var response = getZoomResponse_v2(uri, RequestMethodVerb.PATCH, jsonStr);
			CreateMeetingResponse aResponse = new CreateMeetingResponse();

			aResponse.Id = id;

			XmlNodeList nl = response.GetElementsByTagName("message");
			if (nl[0] != null)
			{
				aResponse.Error = nl[0].InnerXml;
			}

			return aResponse;
		}
		#endregion

		#region Current user info

		/// <summary>
		/// Fetches the current HostUserId. The token passed as the third argument fills the body
		/// parameter, which getZoomResponse_v2 writes only for POST, PATCH and DELETE, so on this
		/// GET it is not sent.
		/// </summary>
		private XmlDocument GetCurrentUserInfo()
		{
			string uri = _apiInfo.apiSite + "/v2/users/" + _apiInfo.HostUserId + "?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			var response = getZoomResponse_v2(uri, RequestMethodVerb.GET, new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken());

			return response;
		}
		/// <summary>
		/// Returns the decrypted host key of the current host user, or an empty string when dept is
		/// missing, empty or cannot be decrypted.
		/// </summary>
		public string GetCurrentUserHostKey()
		{
			string _hostKey = "";
			var userInfo = GetCurrentUserInfo();
			XmlNodeList nl = userInfo.GetElementsByTagName("dept");
			if (nl[0] != null)
			{
				_hostKey = nl[0].InnerXml;
			}
			if (!String.IsNullOrEmpty(_hostKey))
			{
				try
				{
					_hostKey = Encryption.DecryptData(_hostKey);
				}
				catch (Exception)
				{
					_hostKey = "";
				}
			}

			return _hostKey;
		}

		#endregion

		#region Users
		/// <summary>
		/// Creates a user based on the parameters and will auto-generate the user's ID and password. Returns a 
		/// UserResponse that will hold the ID of the user.
		/// </summary>
		/// <param name="userType">Type of user to create</param>
		/// <param name="managedEmailDomain">Managed Email domain that user belongs to. If not exist, it will fail.</param>
		/// <returns>UserResponse containing the new users ID and email</returns>
		public UserResponse User_Create_Auto(UserType userType, string managedEmailDomain)
		{
			// Calls the three-argument overload with a new random host key until it returns a
			// UserID or a HostKey. Each attempt also creates a new email and password. When that
			// overload's POST fails it throws, and the exception ends this loop.
			UserResponse returnObj = new UserResponse();
			do
			{

				string hostKey = Generate6DigitUId();
				returnObj = User_Create_Auto(userType, managedEmailDomain, hostKey);
			} while (String.IsNullOrEmpty(returnObj.HostKey) && String.IsNullOrEmpty(returnObj.UserID));

			return returnObj;
		}


		/// <summary>
		/// Creates a user based on the parameters and will auto-generate the user's ID and password. Returns a 
		/// UserResponse that will hold the ID of the user.
		/// </summary>
		/// <param name="userType">Type of user to create</param>
		/// <param name="managedEmailDomain">Managed Email domain that user belongs to. If not exist, it will fail.</param>
		/// <returns>UserResponse containing the new users ID and email</returns>
		public UserResponse User_Create_Auto(UserType userType, string managedEmailDomain, string hostKey)
		{
			XmlDocument xmlDoc = null;
			bool tryAgain = true;
			// The email is 'soe-', the 32 hex digits of a new Guid, '@' and the managed domain, so
			// each attempt uses a different address.
			string uniqueID = "soe-" + Guid.NewGuid().ToString("N") + "@" + managedEmailDomain;
			// A Guid in N format has 32 lowercase hex digits. The first 31 plus an uppercase 'A'
			// give a 32-character password that contains an uppercase letter.
			string password = Guid.NewGuid().ToString("N").Substring(0, 31) + "A";

			string uri = _apiInfo.apiSite + "/v2/users?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			string jsonStr = JsonConvert.SerializeObject(new UserInfoParent()
			{
				action = "autoCreate",
				user_info = new UserInfo()
				{
					password = password,
					type = (int)userType,
					email = uniqueID,
				}
			}
			);
			try
			{
				// Any exception here, not only one caused by the managed domain, ends in the
				// 'Could not find managed domain' exception below.
				xmlDoc = getZoomResponse_v2(uri, RequestMethodVerb.POST, jsonStr);
				tryAgain = false;

			}

			catch (Exception)
			{
				tryAgain = true;
			}

			UserResponse returnObj = new UserResponse();
			if (!tryAgain)
			{

				XmlNodeList nl = xmlDoc.GetElementsByTagName("id");
				if (nl[0] != null)
				{
					returnObj.UserID = nl[0].InnerXml;
				}

				nl = xmlDoc.GetElementsByTagName("email");
				if (nl[0] != null)
				{
					returnObj.Email = nl[0].InnerXml;
				}

				// The host key is set in a separate PATCH after creation; if it fails, HostKey
				// stays null and the user is returned without one. The two-argument overload
				// retries only when no user was created.
				if (User_SetHostKey(returnObj.UserID, hostKey))
				{
					returnObj.HostKey = hostKey;
				}


				nl = xmlDoc.GetElementsByTagName("message");
				if (nl[0] != null)
				{
					returnObj.Error = nl[0].InnerXml;
				}
			}
			else
			{
				throw new Exception("Could not find managed domain");
			}
			return returnObj;
		}

		/// <summary>
		/// Fetches every user with User_List first, and creates a user only when none has exactly
		/// this email; == on strings is a case-sensitive ordinal match. When a user exists, it is
		/// returned with Error set and no create request is sent.
		/// </summary>
		public UserResponse User_Create(UserType userType, string managedEmailDomain, string emailAddressWithoutEmailDomain, string hostKey)
		{
			XmlDocument xmlDoc = null;
			bool tryAgain = true;
			UsersResponse allUsers = User_List();
			string fullEmailWManagedDomain = emailAddressWithoutEmailDomain + "@" + managedEmailDomain;
			// When nothing matches, FirstOrDefault on this struct sequence returns a default
			// UserResponse with a null Email, which the IsNullOrEmpty test detects.
			UserResponse existingUser = allUsers.Users.Where(x => x.Email == fullEmailWManagedDomain).FirstOrDefault();
			if (String.IsNullOrEmpty(existingUser.Email))
			{
				// Built like User_Create_Auto's password, 31 hex digits plus an uppercase letter,
				// but ending in 'B' here.
				string password = Guid.NewGuid().ToString("N").Substring(0, 31) + "B";

				string uri = _apiInfo.apiSite + "/v2/users?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
				string jsonStr = JsonConvert.SerializeObject(new UserInfoParent()
				{
					action = "autoCreate",
					user_info = new UserInfo()
					{
						password = password,
						type = (int)userType,
						email = fullEmailWManagedDomain,
					}
				}
				);
				try
				{
					xmlDoc = getZoomResponse_v2(uri, RequestMethodVerb.POST, jsonStr);
					tryAgain = false;

				}

				catch (Exception)
				{
					tryAgain = true;
				}

				UserResponse returnObj = new UserResponse();
				if (!tryAgain)
				{

					XmlNodeList nl = xmlDoc.GetElementsByTagName("id");
					if (nl[0] != null)
					{
						returnObj.UserID = nl[0].InnerXml;
					}

					nl = xmlDoc.GetElementsByTagName("email");
					if (nl[0] != null)
					{
						returnObj.Email = nl[0].InnerXml;
					}


					nl = xmlDoc.GetElementsByTagName("message");
					if (nl[0] != null)
					{
						returnObj.Error = nl[0].InnerXml;
					}


					// The host-key PATCH runs after the message is read. If it fails, HostKey
					// stays null and the user is still returned.
					if (User_SetHostKey(returnObj.UserID, hostKey))
					{
						returnObj.HostKey = hostKey;
					}
				}
				else
				{
					throw new Exception("Could not find managed domain");
				}


				return returnObj;
			}
			existingUser.Error = "User already existed. Did not create.";
			return existingUser;
		}



		/// <summary>
		/// The body is built by concatenation from one assistant's id and email. Returns true when
		/// the POST does not throw.
		/// </summary>
		public bool User_Assistant_Add(string userID, UserResponse assistant)
		{
			string uri = _apiInfo.apiSite + "/v2/users/" + userID + "/assistants?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			string body = @"{""assistants"": [{""id"": """ + assistant.UserID + @""",""email"": """ + assistant.Email + @"""}]}";
			try
			{
				var response = getZoomResponse_v2(uri, RequestMethodVerb.POST, body);
				return true;
			}
			catch
			{
			}
			return false;
		}

		/// <summary>
		/// Any failure, in the request or in the parsing, is absorbed. The caller gets the entries
		/// added before it, possibly none, with Error left null.
		/// </summary>
		public UsersResponse User_Assistant_List(string userID)
		{
			string uri = _apiInfo.apiSite + "/v2/users/" + userID + "/assistants?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken();
			UsersResponse returnObj = new UsersResponse();
			returnObj.Users = new List<UserResponse>();
			try
			{
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				XmlNodeList nodeList = response.GetElementsByTagName("assistants");
				foreach (XmlNode node in nodeList)
				{
					UserResponse user = new UserResponse();
					if (node != null)
					{
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							user.UserID = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("email");
						if (nl[0] != null)
						{
							user.Email = nl[0].InnerXml;
						}
					}
					returnObj.Users.Add(user);
				}
			}
			catch
			{
			}
			return returnObj;
		}

		/// <summary>
		/// Lists the users of the desired account
		/// </summary>
		/// <returns>UsersResponse</returns>
		public UsersResponse User_List()
		{
			// Uses the same 300-per-page loop as the other list calls, over users elements,
			// appending each page's message to Error.
			UsersResponse MeetingResult = new UsersResponse();
			MeetingResult.Users = new List<UserResponse>();
			int pageNumber = 0;
			XmlNodeList nodeList = null;
			while (nodeList == null || nodeList.Count == 300)
			{
				pageNumber++;
				string paging = "&page_size=300&page_number=" + pageNumber.ToString();
				string uri = _apiInfo.apiSite + "/v2/users?access_token=" + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken() + paging;
				// Writes the URI to the debug output with the token masked. Since [^&]* stops at
				// the next '&', 'access_token=abc&page_size=300' becomes
				// 'access_token=***&page_size=300'.
				System.Diagnostics.Debug.WriteLine(Regex.Replace(uri, "access_token=[^&]*", "access_token=***"));
				var response = getZoomResponse_v2(uri, RequestMethodVerb.GET);
				List<UserResponse> users = new List<UserResponse>();
				nodeList = response.GetElementsByTagName("users");
				foreach (XmlNode node in nodeList)
				{
					UserResponse user = new UserResponse();
					if (node != null)
					{
						XmlDocument userDoc = XML_and_Enum_Helpers.StringToXML(node.InnerXml);
						XmlNodeList nl = userDoc.GetElementsByTagName("id");
						if (nl[0] != null)
						{
							user.UserID = nl[0].InnerXml;
						}

						nl = userDoc.GetElementsByTagName("email");
						if (nl[0] != null)
						{
							user.Email = nl[0].InnerXml;
						}
					}
					users.Add(user);
				}
				MeetingResult.Users.AddRange(users);
				XmlNodeList nl2 = response.GetElementsByTagName("message");
				if (nl2[0] != null)
				{
					MeetingResult.Error += nl2[0].InnerXml;
				}
			}

			return MeetingResult;
		}
		#endregion

		#region Utility
		/// <summary>
		/// UTF-8 encodes the text and then Base64-encodes the bytes, so 'ab:cd' gives 'YWI6Y2Q='.
		/// </summary>
		public static string Base64Encode(string plainText)
		{
			var plainTextBytes = System.Text.Encoding.UTF8.GetBytes(plainText);
			return System.Convert.ToBase64String(plainTextBytes);
		}

		/// <summary>
		/// Request helper for the v2 calls. It sends a Bearer header with a new token alongside any
		/// access_token in the query, asks for XML and returns the parsed reply. '//v2' is
		/// collapsed to '/v2', so a site ending in '/' joined with '/v2/users' still gets a single
		/// slash.
		/// </summary>
		private XmlDocument getZoomResponse_v2(string requestURI, RequestMethodVerb verb, string body = "")
		{
			requestURI = requestURI.Replace("//v2", "/v2");
			string responseString = "";
			try
			{
				ServicePointManager.SecurityProtocol = Tls12;

				var request = (HttpWebRequest)WebRequest.Create(requestURI);
				request.Headers.Add("authorization: Bearer " + new ZoomJWTGenerator(_apiInfo.apiKey, _apiInfo.apiSecret).GetToken());
				request.ContentType = "application/json;charset=UTF-8";
				request.Accept = "application/xml";
				// GET sends no body. The other three verbs write body as UTF-8; an empty body
				// writes zero bytes but the stream is still opened.
				if (verb == RequestMethodVerb.GET)
				{
					request.Method = "GET";
				}
				else if (verb == RequestMethodVerb.POST || verb == RequestMethodVerb.PATCH || verb == RequestMethodVerb.DELETE)
				{
					request.Method = XML_and_Enum_Helpers.StringValue_FromEnum(verb);
					Stream proxyStream = request.GetRequestStream();
					var encodedData = System.Text.Encoding.UTF8.GetBytes(body);
					proxyStream.Write(encodedData, 0, encodedData.Length);
					proxyStream.Close();
				}

				// Overwritten with the real status once GetResponse returns. GetResponse throws
				// WebException for error statuses, so only success codes reach the check below.
				var statusCode = HttpStatusCode.NoContent;
				using (var response = (HttpWebResponse)request.GetResponse())
				{
					var stream = response.GetResponseStream();
					var sr = new System.IO.StreamReader(stream);
					responseString = sr.ReadToEnd();
					statusCode = response.StatusCode;
				}

				// A 204 reply to PATCH or DELETE has no body, so an empty XmlDocument is returned;
				// callers then find no message element and report success.
				if ((verb == RequestMethodVerb.PATCH || verb == RequestMethodVerb.DELETE) && statusCode == HttpStatusCode.NoContent)
					return new XmlDocument();

				return XML_and_Enum_Helpers.StringToXML(responseString);
			}
			catch (WebException e)
			{
				// On 429 the request waits one second and retries, with no limit on the number of
				// retries. With no response at all (e.g. a refused connection) the error is wrapped too.
				if ((e.Response as HttpWebResponse)?.StatusCode.ToString() == "429")
				{
					Thread.Sleep(1000);
					return getZoomResponse_v2(requestURI, verb, body);
				}
				else
				{
					throw new System.Exception("Could not recover from error", e);
				}
			}
		}

		/// <summary>
		/// Variant for token-based calls: the caller supplies the whole header line, the reply is
		/// requested as JSON and returned as raw text without parsing. On a 429 it waits one second
		/// and returns an empty string rather than retrying. Other WebExceptions are wrapped.
		/// </summary>
		private string getZoomResponse_v2New(string requestURI, RequestMethodVerb verb, string body = "", string newAuthInfo = "")
		{
			requestURI = requestURI.Replace("//v2", "/v2");
			string responseString = "";
			try
			{
				ServicePointManager.SecurityProtocol = Tls12;

				var request = (HttpWebRequest)WebRequest.Create(requestURI);
				request.Headers.Add(newAuthInfo);
				request.ContentType = "application/json;charset=UTF-8";
				request.Accept = "application/json";
				if (verb == RequestMethodVerb.GET)
				{
					request.Method = "GET";
				}
				else if (verb == RequestMethodVerb.POST || verb == RequestMethodVerb.PATCH || verb == RequestMethodVerb.DELETE)
				{
					request.Method = XML_and_Enum_Helpers.StringValue_FromEnum(verb);
					Stream proxyStream = request.GetRequestStream();
					var encodedData = System.Text.Encoding.UTF8.GetBytes(body);
					proxyStream.Write(encodedData, 0, encodedData.Length);
					proxyStream.Close();
				}
				var response = (HttpWebResponse)request.GetResponse();
				var stream = response.GetResponseStream();
				var sr = new System.IO.StreamReader(stream);
				responseString = sr.ReadToEnd();

				return responseString;
			}
			catch (WebException e)
			{
				if ((e.Response as HttpWebResponse)?.StatusCode.ToString() == "429")
				{
					Thread.Sleep(1000);
					return "";
				}
				else
				{
					throw new System.Exception("Could not recover from error", e);
				}
			}
		}
		#endregion

		#region Generate 6 Digit Random
		/// <summary>
		/// Generates a Random 6 Digit Unique ID
		/// </summary>
		private string Generate6DigitUId()
		{
			// Draws six digits independently from 0-9, so leading zeros are possible, as in
			// "004913". ToArray runs inside the using block because the Select is lazy, and
			// enumerating it after the block would use a disposed generator.
			string result = "";
			using (var rand = new RNGCryptoServiceProvider())
			{
				IEnumerable<char> range = Enumerable.Range(0, 6).Select(x => "0123456789"[NextDigitIndex(rand, "0123456789".Length)]);
				result = new string(range.ToArray());
			}
			return result;
		}

		/// <summary>
		/// Rejection sampling for an unbiased index below max. With max 10, limit is 256 - 6 = 250,
		/// so bytes 250-255 are drawn again and each digit comes from exactly 25 byte values. With
		/// max 256 every byte is accepted, and a max of 0 divides by zero.
		/// </summary>
		private static int NextDigitIndex(RandomNumberGenerator rng, int max)
		{
			byte[] buffer = new byte[1];
			int limit = 256 - (256 % max);
			do
			{
				rng.GetBytes(buffer);
			} while (buffer[0] >= limit);
			return buffer[0] % max;
		}

		#endregion


		/// <summary>
		/// Struct of public fields, so every assignment copies it. AccountId is read only by
		/// GetServerToServerAuthToken.
		/// </summary>
		public struct APIInfo
		{
			public string apiSite;
			public string apiKey;
			public string apiSecret;
			public string HostUserId;
			public string AccountId;
		}


		/// <summary>
		/// Group_List and Group_Create add message text to Error with +=.
		/// </summary>
		public struct GroupsResponse
		{
			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}

			private List<GroupResponse> _groups;
			public List<GroupResponse> Groups
			{
				get { return _groups; }
				set { _groups = value; }
			}
		}

		/// <summary>
		/// Group_List and Group_Create fill only GroupID and Name; Error is not set by them.
		/// </summary>
		public struct GroupResponse
		{

			private string _error;
			public string Error
			{
				get { return _error; }
				set { _error = value; }
			}

			private string _groupID;
			public string GroupID
			{
				get { return _groupID; }
				set { _groupID = value; }
			}

			private string _name;
			public string Name
			{
				get { return _name; }
				set { _name = value; }
			}
		}
	}
}
