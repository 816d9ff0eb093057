/*
 * Wraps a mail server's SOAP and upload services. Callers log in with generate_UserAuthToken or
 * generate_AdminAuthToken and pass the returned authTokenInfo into each later mail, contact,
 * calendar or account call. Each call builds its request body as a string, wraps it with
 * buildSOAPEnvelope, which puts the token and session id into the SOAP header, and sends it
 * through POST_SOAP. POST_SOAP picks the admin or user endpoint from the request's namespace and
 * returns the reply as an XmlDocument. The bool-returning calls report success when the reply has
 * no element named error. Files go to the upload service with the token and session id sent as
 * cookies, and the returned file id can then be passed as an attachment id to send_Email or
 * save_Draft.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Security;
using System.Security;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using S3DSEncDec;
using System.Threading;
using System.Net.Sockets;

namespace DravoFen
{
    /// <summary>
    /// Holds the two server base addresses and the pre-auth key. Envelope building, posting, time
    /// conversion and signing are handed to a ZimbraHelpers instance built from the same three
    /// values.
    /// </summary>
    public class ZimbraAPI
    {
        /// <summary>
        /// Base address of the user services. Once the constructor has run it always ends in '/',
        /// so paths such as service/upload can be appended directly.
        /// </summary>
        string ZimbraWebAddress;
        /// <summary>
        /// Base address of the admin services, normalized the same way. The helpers use their own
        /// copy of it to send admin requests.
        /// </summary>
        string ZimbraAdminWebAddress;
        /// <summary>
        /// Secret that generate_preAuthVal uses to sign logins. It is needed only when
        /// generate_UserAuthToken is called without a password.
        /// </summary>
        string preAuthKey;
        public ZimbraHelpers HelperMethods;

        /// <summary>
        /// WebClient that attaches a given cookie container to every request it creates, so the
        /// upload service receives the session cookies. WebClient itself exposes no cookie
        /// container, which is why GetWebRequest is overridden.
        /// </summary>
        class WebClientWithCookies : WebClient
        {
            private CookieContainer _cookies;

            public WebClientWithCookies(CookieContainer cookies)
            {
                _cookies = cookies;
            }

            /// <summary>
            /// WebClient calls this for each request it makes. The cast assumes an http or https
            /// address, since the cookie container is set on HttpWebRequest.
            /// </summary>
            protected override WebRequest GetWebRequest(Uri address)
            {
                var request = (HttpWebRequest)base.GetWebRequest(address);
                request.CookieContainer = _cookies;
                return request;
            }
        }

        /// <summary>
        /// Holds a date and time in the compact form that the appointment request expects. Seconds
        /// are always written as 00, so a time of 09:41:27 becomes the time part T094100.
        /// </summary>
        public class ZimbraDateTime
        {
            public string Datetime;
            public ZimbraDateTime(DateTime datetime)
            {
                // HH is the 24-hour hour and the literal T separates the date from the time. The
                // trailing 00 is copied as is, replacing the seconds. The DateTime is written as
                // given, with no time zone conversion.
                Datetime = datetime.ToString("yyyyMMddTHHmm00");
            }

            /// <summary>
            /// Leaves Datetime null. create_CalendarAppointment then writes an empty d attribute,
            /// because concatenating null adds no text.
            /// </summary>
            public ZimbraDateTime()
            { }
        }

        /// <summary>
        /// Token and session id taken from an AuthRequest reply. buildSOAPEnvelope writes both into
        /// each request header, and the upload methods send both as cookies. A field whose element
        /// was missing from the reply stays null and becomes empty text in the header.
        /// </summary>
        public struct authTokenInfo
        {
            public string authToken;
            public string sessionId;
        }

        /// <summary>
        /// Account data for create_UserAccount. The login name and password sit in GeneralInfo, and
        /// the remaining fields become directory attributes.
        /// </summary>
        public struct UserInfo
        {
            public generalInfo GeneralInfo;
            public contactInfo ContactInfo;

            public struct generalInfo
            {
                public string emailaddress;
                public string password;
                public string firstname;
                public string initials;
                public string lastname;
                public string description;
                public string notes;
            }
            public struct contactInfo
            {
                public string phone;
                public string homephone;
                public string mobilephone;
                public string pagernumber;
                public string faxnumber;
                public string company;
                public string jobtitle;
                public string address;
                public string city;
                public string state;
                public string postalcode;
                public string country;               
            }
        }

        /// <summary>
        /// Message content for send_Email and save_Draft. attachmentIds holds ids returned by
        /// upload_File or upload_FileAsync. Null or empty ids in it are skipped.
        /// </summary>
        public struct EMailMessageInfo
        {
            public string subject;
            public string body;
            public string[] attachmentIds;
            public email[] emailList;

            public struct email
            {
                public string address;
                public AddressType addressType;

                /// <summary>
                /// The StringValue letter of each member is what goes into the t attribute of the e
                /// element.
                /// </summary>
                public enum AddressType : int
                {
                    [StringValue("t")]
                    to = 0,
                    [StringValue("c")]
                    cc = 1
                }
            }
        }

        /// <summary>
        /// One contact as read by get_UserContacts or written by create_UserContact. The four so
        /// fields are stored as custom contact attributes, and sosrcsiteid together with sofldid is
        /// the key create_UserContact uses to find an existing contact to update.
        /// </summary>
        public struct ContactInfo
        {
            public string contactid;
            public string firstname;
            public string lastname;
            public string middlename;            
            public string email;
            public string jobtitle;
            public string company;
            public string notes;
            public string sovisibleid;
            public string sofldid;
            public string sosrcsitename;
            public string sosrcsiteid;
        }

        /// <summary>
        /// Input for create_CalendarAppointment. startdatetime and enddatetime are reference types
        /// and are read without a null check, so both must be assigned before the call.
        /// </summary>
        public struct CalendarAppointmentInfo
        {
            public string subject;
            public string body;
            public string location;
            public ZimbraDateTime startdatetime;
            public ZimbraDateTime enddatetime;
            public bool allday;
            /// <summary>
            /// Written as the m attribute of a trigger related to the start, with neg set to 1,
            /// which places the alarm before the start.
            /// </summary>
            public int reminder;
            /// <summary>
            /// Used both as the organizer's a attribute and as text in the HTML body of the
            /// invitation.
            /// </summary>
            public string organizer;
            public Display display;
            public attendee[] attendeeList;

            /// <summary>
            /// Free/busy status. The StringValue letter is written into the fb attribute of the
            /// comp element.
            /// </summary>
            public enum Display : int
            {
                [StringValue("F")]
                free = 0,
                [StringValue("T")]
                tentative = 1,
                [StringValue("B")]
                busy = 2,
                [StringValue("O")]
                outofoffice = 3
            }

            /// <summary>
            /// create_CalendarAppointment skips attendees whose address is null or empty.
            /// </summary>
            public struct attendee
            {
                public string emailaddress;
                public AttendeeImportance attendeeimportance;

                /// <summary>
                /// The StringValue text is written as the role attribute of the attendee's at
                /// element.
                /// </summary>
                public enum AttendeeImportance : int
                {
                    [StringValue("REQ")]
                    required = 0,
                    [StringValue("OPT")]
                    optional = 1
                }
            }
        }

        /// <summary>
        /// Callbacks for users of upload_FileAsync: progress in percent, then the file id or the
        /// text Error.
        /// </summary>
        public delegate void AsyncUploadProgressChangedEventHandler(int ProgressPercentage);
        public delegate void AsyncUploadCompletedEventHandler(string fileId);

        /// <summary>
        /// Private backing fields for the public events below. The WebClient handlers invoke these
        /// fields.
        /// </summary>
        AsyncUploadProgressChangedEventHandler asyncUploadProgressChanged;
        AsyncUploadCompletedEventHandler asyncUploadCompleted;

        /// <summary>
        /// Appends a trailing slash to either address that lacks one, so "host/mail" and
        /// "host/mail/" behave alike. A null address throws on EndsWith. The helpers receive the
        /// already normalized values.
        /// </summary>
        public ZimbraAPI(string ZimbraWebAddress, string ZimbraAdminWebAddress, string preAuthKey = "")
        {
            if (!ZimbraWebAddress.EndsWith("/"))
            {
                ZimbraWebAddress += "/";
            }
            if (!ZimbraAdminWebAddress.EndsWith("/"))
            {
                ZimbraAdminWebAddress += "/";
            }

            this.ZimbraWebAddress = ZimbraWebAddress;
            this.ZimbraAdminWebAddress = ZimbraAdminWebAddress;
            this.preAuthKey = preAuthKey;

            HelperMethods = new ZimbraHelpers(ZimbraWebAddress, ZimbraAdminWebAddress, preAuthKey);
        }

        #region API Call Methods

        /// <summary>
        /// Logs a user in and returns the token and session id from the reply. With the default
        /// empty password, it signs the account name and a millisecond timestamp with the pre-auth
        /// key and sends that as preauth. Otherwise it sends the escaped password. Elements missing
        /// from the reply leave the matching fields null, so a failed login shows up as a null
        /// authToken rather than an exception.
        /// </summary>
        public authTokenInfo generate_UserAuthToken(string user, string password = "")
        {
            // The timestamp is computed once so the same value goes into the preauth attribute and
            // into the signed text.
            string timestamp = HelperMethods.generate_TimeStamp();

            string SOAPEnvelope;
            // Only the exact empty string selects preauth. A null password takes the password
            // branch.
            if (password == "")
            {
                SOAPEnvelope = HelperMethods.buildSOAPEnvelope("<AuthRequest xmlns=\"urn:zimbraAccount\"><account by=\"name\">" + SecurityElement.Escape(user) + "</account><preauth timestamp=\"" + timestamp + "\">" + HelperMethods.generate_preAuthVal(user, timestamp) + "</preauth></AuthRequest>");
            }
            else
            {
                SOAPEnvelope = HelperMethods.buildSOAPEnvelope("<AuthRequest xmlns=\"urn:zimbraAccount\"><account by=\"name\">" + SecurityElement.Escape(user) + "</account><password>" + SecurityElement.Escape(password) + "</password></AuthRequest>");
            }

            // The zimbraAccount namespace is not the admin one, so POST_SOAP sends this to the
            // user address.
            XmlDocument docResponse = HelperMethods.POST_SOAP(SOAPEnvelope);

            authTokenInfo AuthTokenInfo = new authTokenInfo();
            XmlNodeList authTokenList;

            // GetElementsByTagName searches the whole reply at any depth. Indexing an empty
            // XmlNodeList returns null instead of throwing, which is what the null test relies on.
            authTokenList = docResponse.GetElementsByTagName("authToken");
            if (authTokenList[0] != null)
            {
                AuthTokenInfo.authToken = authTokenList[0].InnerXml;
            }
            authTokenList = docResponse.GetElementsByTagName("session");
            if (authTokenList[0] != null)
            {
                AuthTokenInfo.sessionId = authTokenList[0].InnerXml;
            }

            return AuthTokenInfo;
        }

        /// <summary>
        /// Logs in an administrator by name and password. The zimbraAdmin namespace makes POST_SOAP
        /// send the request to the admin address. The token returned here is the kind
        /// create_UserAccount needs.
        /// </summary>
        public authTokenInfo generate_AdminAuthToken(string user, string password)
        {
            string timestamp = HelperMethods.generate_TimeStamp();

            string SOAPEnvelope = HelperMethods.buildSOAPEnvelope("<AuthRequest xmlns=\"urn:zimbraAdmin\"><name>" + SecurityElement.Escape(user) + "</name><password>" + SecurityElement.Escape(password) + "</password></AuthRequest>");

            XmlDocument docResponse = HelperMethods.POST_SOAP(SOAPEnvelope);

            XmlNodeList authTokenList = docResponse.GetElementsByTagName("authToken");
            authTokenInfo AuthTokenInfo = new authTokenInfo();
            if (authTokenList[0] != null)
            {
                AuthTokenInfo.authToken = authTokenList[0].InnerXml;
            }

            authTokenList = docResponse.GetElementsByTagName("session");
            if (authTokenList[0] != null)
            {
                AuthTokenInfo.sessionId = authTokenList[0].InnerXml;
            }

            return AuthTokenInfo;
        }

        /// <summary>
        /// Posts a file to the upload service as a multipart form, with the token and session id as
        /// cookies, then reads the file id from the text reply. The reply is split on commas. The
        /// item after the first one that equals 'null' (quotes included, after trimming) holds the
        /// id between its first pair of single quotes. For a reply of 200,'null','abc-123', the
        /// match is the second item, index is then 2, and splitting 'abc-123' on quotes yields
        /// abc-123. Returns Error when no such item exists.
        /// </summary>
        public string upload_File(string filePath, authTokenInfo UserAuthToken)
        {
            CookieContainer cookies = new CookieContainer();
            Cookie item;
            // CookieContainer sends a cookie only when the request host matches the cookie's
            // domain. ZimbraWebAddress must therefore point at the host named here for the upload
            // to carry the session.
            item = new Cookie("ZM_AUTH_TOKEN", UserAuthToken.authToken);
            item.Domain = "zimbra.example";
            cookies.Add(item);
            item = new Cookie("JSESSIONID", UserAuthToken.sessionId);
            item.Domain = "zimbra.example";
            cookies.Add(item);

            WebClientWithCookies webclient = new WebClientWithCookies(cookies);
            // UploadFile blocks until the reply arrives and uses POST. A failed request surfaces
            // as a WebException that this method does not catch.
            byte[] fileIDResponse = webclient.UploadFile(this.ZimbraWebAddress + "service/upload", filePath);

            //Convert bytes to string, split and show at index for fileId
            string str = System.Text.Encoding.UTF8.GetString(fileIDResponse);
            string[] fileIDSplit = str.Split(',');
            // index is raised before the comparison, so at a match it already points at the item
            // that follows.
            int index = 0;
            foreach (string fileIDSplitItem in fileIDSplit)
            {
                index++;
                if (fileIDSplitItem.Trim() == "'null'")
                {
                    return fileIDSplit[index].Split('\'')[1];
                }
            }

            return "Error";
        }

        /// <summary>
        /// Starts the same upload without blocking. The result reaches callers only through
        /// AsyncUploadProgressChanged and AsyncUploadCompleted, so they must subscribe before
        /// calling. Each call creates its own WebClient, and completions from concurrent uploads
        /// all arrive on the one event, carrying only the id.
        /// </summary>
        public void upload_FileAsync(string filePath, authTokenInfo UserAuthToken)
        {
            CookieContainer cookies = new CookieContainer();
            Cookie item;
            item = new Cookie("ZM_AUTH_TOKEN", UserAuthToken.authToken);
            item.Domain = "zimbra.example";
            cookies.Add(item);
            item = new Cookie("JSESSIONID", UserAuthToken.sessionId);
            item.Domain = "zimbra.example";
            cookies.Add(item);

            WebClientWithCookies webclient = new WebClientWithCookies(cookies);
            Uri uri = new Uri(this.ZimbraWebAddress + "service/upload");

            // The handlers are in place before the upload starts, so a quick end is not missed.
            webclient.UploadProgressChanged += new UploadProgressChangedEventHandler(WebClientUploadProgressChanged);
            webclient.UploadFileCompleted += new UploadFileCompletedEventHandler(WebClientUploadCompleted);
            // WebClient raises its progress and completion events through the synchronization
            // context captured at this call. In an app with a UI thread, the handlers therefore
            // run on that thread.
            webclient.UploadFileAsync(uri, filePath);

        }

        /// <summary>
        /// Custom accessors route subscriptions to the private delegate field, which the WebClient
        /// handlers invoke.
        /// </summary>
        public event AsyncUploadProgressChangedEventHandler AsyncUploadProgressChanged
        {
            add { this.asyncUploadProgressChanged += value; }
            remove { this.asyncUploadProgressChanged -= value; }
        }

        /// <summary>
        /// Forwards WebClient's percentage unchanged. The null-conditional call does nothing when
        /// no one has subscribed.
        /// </summary>
        void WebClientUploadProgressChanged(object sender, UploadProgressChangedEventArgs e)
        {
            this.asyncUploadProgressChanged?.Invoke(e.ProgressPercentage);
        }

        public event AsyncUploadCompletedEventHandler AsyncUploadCompleted
        {
            add { this.asyncUploadCompleted += value; }
            remove { this.asyncUploadCompleted -= value; }
        }

        /// <summary>
        /// Parses the reply the same way upload_File does and raises AsyncUploadCompleted exactly
        /// once, with either the file id or Error.
        /// </summary>
        void WebClientUploadCompleted(object sender, UploadFileCompletedEventArgs e)
        {
            // A failed or cancelled upload has no Result: it is reported as "Error".
            if (e.Error != null || e.Cancelled)
            {
                this.asyncUploadCompleted?.Invoke("Error");
                return;
            }

            //Convert bytes to string, split and show at index for fileId
            string str = System.Text.Encoding.UTF8.GetString(e.Result);
            string[] fileIDSplit = str.Split(',');
            int index = 0;
            // Set after a successful match, so the fallback Error below is not raised a second
            // time.
            bool found = false;
            foreach (string fileIDSplitItem in fileIDSplit)
            {
                // As in upload_File, index already points past the current item when the test
                // succeeds.
                index++;
                if (fileIDSplitItem.Trim() == "'null'")
                {
                    this.asyncUploadCompleted?.Invoke(fileIDSplit[index].Split('\'')[1]);
                    found = true;
                    break;
                }
            }

            if (!found)
            {
                this.asyncUploadCompleted?.Invoke("Error");
            }
        }


        /// <summary>
        /// Saves a message as a draft and returns a preauth link to the server that opens it, with
        /// the user's auth token as a query value, or returns Error. Unlike send_Email, a null
        /// recipient list still saves a draft, just with no e elements. Recipients with a null
        /// address are skipped.
        /// </summary>
        public string save_Draft(EMailMessageInfo emailMessage, ZimbraAPI.authTokenInfo AuthTokenInfo)
        {
            string emails = "";
            if (emailMessage.emailList != null)
            {
                foreach (EMailMessageInfo.email email in emailMessage.emailList)
                {
                    if (email.address != null)
                    {
                        emails += "<e t=\"" + XML_and_Enum_Helpers.StringValue_FromEnum(email.addressType) + "\" a=\"" + email.address + "\" />";
                    }
                }
            }

            // Each id is followed by a comma, and the Remove below drops the last character. Ids a
            // and b therefore give aid="a,b". When no id is added, the Remove cuts the quote
            // instead, but the first flag is then false and the string is not used.
            string attachment = "<attach aid=\"";
            // Becomes true once at least one id has been added, and selects the envelope that
            // includes the attach element.
            bool first = false;
            // A null attachmentIds array is treated as empty.
            foreach (string fileId in emailMessage.attachmentIds ?? new string[0])
            {
                if (fileId != "" && fileId != null)
                {
                    attachment = attachment + fileId + ",";
                    first = true;
                }
            }
            attachment = attachment.Remove(attachment.Length - 1) + "\"></attach>";

            string envelope;
            if (first)
            {
                envelope = HelperMethods.buildSOAPEnvelope("<SaveDraftRequest xmlns=\"urn:zimbraMail\"><m>" + emails + "<su>" + emailMessage.subject + "</su><mp ct=\"text/plain\" ><content>" + emailMessage.body + "</content></mp>" + attachment + "</m></SaveDraftRequest>", AuthTokenInfo);
            }
            else
            {
                envelope = HelperMethods.buildSOAPEnvelope("<SaveDraftRequest xmlns=\"urn:zimbraMail\"><m>" + emails + "<su>" + emailMessage.subject + "</su><mp ct=\"text/plain\" ><content>" + emailMessage.body + "</content></mp></m></SaveDraftRequest>", AuthTokenInfo);
            }

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            // Any error element anywhere in the reply counts as failure.
            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            string id = "";
            if (errorList[0] != null)
            {
                return "Error";
            }
            else
            {
                // The loop overwrites id for each m element, so the last one in the reply wins.
                // Each m element is expected to carry an id attribute.
                errorList = docResponse.GetElementsByTagName("m");

                foreach (XmlNode errorNode in errorList)
                {
                    id = errorNode.Attributes["id"].InnerText;
                }

                // id stays empty only when the reply had no m element.
                if (id != "")
                {
                    return ZimbraWebAddress + "service/preauth?isredirect=1&redirectURL=/?id=" + id + "&authtoken=" + AuthTokenInfo.authToken;
                }

                return "Error";
            }

        }

        /// <summary>
        /// Creates an account through the admin service and needs the admin token from
        /// generate_AdminAuthToken. Returns false when the reply contains an error element and true
        /// otherwise, so a reply that is neither counts as success.
        /// </summary>
        public bool create_UserAccount(UserInfo User, authTokenInfo AuthTokenInfo)
        {
            // Each a element sets one account attribute by name. A null field produces an empty
            // element, because concatenating null adds no text.
            string envelope = HelperMethods.buildSOAPEnvelope("<CreateAccountRequest xmlns=\"urn:zimbraAdmin\">" +
                                                                "<name>" + SecurityElement.Escape(User.GeneralInfo.emailaddress) + "</name>" +
                                                                "<password>" + SecurityElement.Escape(User.GeneralInfo.password) + "</password>" +

                                                                    "<a n=\"givenName\">" + User.GeneralInfo.firstname + "</a>" +
                                                                    "<a n=\"initials\">" + User.GeneralInfo.initials + "</a>" +
                                                                    "<a n=\"sn\">" + User.GeneralInfo.lastname + "</a>" +
                                                                    "<a n=\"description\">" + User.GeneralInfo.description + "</a>" +
                                                                    "<a n=\"zimbraNotes\">" + User.GeneralInfo.notes + "</a>" +
                                                                    "<a n=\"telephoneNumber\">" + User.ContactInfo.phone + "</a>" +
                                                                    "<a n=\"homePhone\">" + User.ContactInfo.homephone + "</a>" +
                                                                    "<a n=\"mobile\">" + User.ContactInfo.mobilephone + "</a>" +
                                                                    "<a n=\"pager\">" + User.ContactInfo.pagernumber + "</a>" +
                                                                    "<a n=\"facsimileTelephoneNumber\">" + User.ContactInfo.faxnumber + "</a>" +
                                                                    "<a n=\"company\">" + User.ContactInfo.company + "</a>" +
                                                                    "<a n=\"title\">" + User.ContactInfo.jobtitle + "</a>" +
                                                                    "<a n=\"street\">" + User.ContactInfo.address + "</a>" +
                                                                    "<a n=\"l\">" + User.ContactInfo.city + "</a>" +
                                                                    "<a n=\"st\">" + User.ContactInfo.state + "</a>" +
                                                                    "<a n=\"postalCode\">" + User.ContactInfo.postalcode + "</a>" +
                                                                    "<a n=\"co\">" + User.ContactInfo.country + "</a>" +

                                                            "</CreateAccountRequest>", AuthTokenInfo);

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            if (errorList[0] != null)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Fetches all contacts and copies the recognized attributes of each cn element into a
        /// ContactInfo. Unknown attribute names are ignored, and fields whose attribute is absent
        /// stay null. An error reply returns the empty list.
        /// </summary>
        public IList<ContactInfo> get_UserContacts(ZimbraAPI.authTokenInfo AuthTokenInfo)
        {
            IList<ContactInfo> userContactList = new List<ContactInfo>();
            string envelope = HelperMethods.buildSOAPEnvelope("<GetContactsRequest xmlns=\"urn:zimbraMail\"></GetContactsRequest>", AuthTokenInfo);

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            if (errorList[0] != null)
            {
                return userContactList;
            }
            else
            {
                XmlNodeList contactNodes = docResponse.GetElementsByTagName("cn");
                if (contactNodes[0] != null)
                {
                    foreach (XmlElement element in contactNodes)
                    {
                        ContactInfo contactInfo = new ContactInfo();
                        // Each cn element is expected to have an id attribute. It is kept as text
                        // here, and matchContact parses it.
                        contactInfo.contactid = element.Attributes["id"].Value;
                        // Each a child names its field in the n attribute and holds the value as
                        // text.
                        XmlNodeList MList = element.GetElementsByTagName("a");
                        foreach (XmlElement MElement in MList)
                        {
                            // These names must match the ones create_UserContact writes, so the so
                            // fields survive a write followed by a read.
                            switch (MElement.Attributes["n"].Value)
                            {
                                case "firstName":
                                    contactInfo.firstname = MElement.InnerText;
                                    break;
                                case "middleName":
                                    contactInfo.middlename = MElement.InnerText;
                                    break;
                                case "lastName":
                                    contactInfo.lastname = MElement.InnerText;
                                    break;
                                case "email":
                                    contactInfo.email = MElement.InnerText;
                                    break;
                                case "jobTitle":
                                    contactInfo.jobtitle = MElement.InnerText;
                                    break;
                                case "company":
                                    contactInfo.company = MElement.InnerText;
                                    break;
                                case "notes":
                                    contactInfo.notes = MElement.InnerText;
                                    break;
                                case "SO Src Site Name":
                                    contactInfo.sosrcsitename = MElement.InnerText;
                                    break;
                                case "SO Src Site Id":
                                    contactInfo.sosrcsiteid = MElement.InnerText;
                                    break;
                                case "SO Fld Id":
                                    contactInfo.sofldid = MElement.InnerText;
                                    break;
                                case "SO Visible ID":
                                    contactInfo.sovisibleid = MElement.InnerText;
                                    break;
                                default:
                                    break;
                            }
                        }
                        userContactList.Add(contactInfo);
                    }
                }
                return userContactList;
            }
        }

        /// <summary>
        /// Returns the numeric id of the first contact whose source site id and folder id both
        /// equal the given values. Returns 0 when none matches or when the matched id is not an
        /// integer. The full contact list is fetched again on every call.
        /// </summary>
        int matchContact(string sosrcsiteid, string sofldid, ZimbraAPI.authTokenInfo AuthTokenInfo)
        {
            int contactid = 0;
            IList<ContactInfo> allContacts = get_UserContacts(AuthTokenInfo);

            foreach (ContactInfo contact in allContacts)
            {
                if (contact.sosrcsiteid == sosrcsiteid && contact.sofldid == sofldid)
                {
                    // TryParse sets contactid to 0 on failure, and the break keeps that 0 as the
                    // result.
                    int.TryParse(contact.contactid, out contactid);
                    break;
                }
            }
            return contactid;
        }

        /// <summary>
        /// Creates a contact, or updates the one whose sosrcsiteid and sofldid both match. The
        /// lookup runs only when both values are non-empty, so without them a new contact is always
        /// created. The create request sends every field, empty ones included, while the update
        /// request leaves out empty fields. Returns false only when the reply contains an error
        /// element.
        /// </summary>
        public bool create_UserContact(ContactInfo contactInfo, ZimbraAPI.authTokenInfo AuthTokenInfo)
        {
            string envelope;

            int matchedContactid = 0;
            if (!string.IsNullOrEmpty(contactInfo.sosrcsiteid) && !string.IsNullOrEmpty(contactInfo.sofldid)) {
                matchedContactid = matchContact(contactInfo.sosrcsiteid, contactInfo.sofldid, AuthTokenInfo);
            }

            // 0 doubles as "no match", which works because matchContact never returns a real id of
            // 0.
            if (matchedContactid == 0)
            {
                envelope = HelperMethods.buildSOAPEnvelope("<CreateContactRequest xmlns=\"urn:zimbraMail\"><cn>" +
                                                                "<a n=\"firstName\">" + contactInfo.firstname + "</a>" +
                                                                "<a n=\"middleName\">" + contactInfo.middlename + "</a>" +
                                                                "<a n=\"lastName\">" + contactInfo.lastname + "</a>" +
                                                                "<a n=\"email\">" + contactInfo.email + "</a>" +
                                                                "<a n=\"jobTitle\">" + contactInfo.jobtitle + "</a>" +
                                                                "<a n=\"company\">" + contactInfo.company + "</a>" +
                                                                "<a n=\"notes\">" + contactInfo.notes + "</a>" +
                                                                "<a n=\"SO Src Site Name\">" + contactInfo.sosrcsitename + "</a>" +
                                                                "<a n=\"SO Src Site Id\">" + contactInfo.sosrcsiteid + "</a>" +
                                                                "<a n=\"SO Fld Id\">" + contactInfo.sofldid + "</a>" +
                                                                "<a n=\"SO Visible ID\">" + contactInfo.sovisibleid + "</a>" +
                                                           "</cn></CreateContactRequest>", AuthTokenInfo);
            } else
            {
                // The matched id selects the contact to change, and each field is added only when
                // non-empty.
                envelope = HelperMethods.buildSOAPEnvelope("<ModifyContactRequest xmlns=\"urn:zimbraMail\"><cn id=\"" + matchedContactid.ToString() + "\">" +
                                                                (string.IsNullOrEmpty(contactInfo.firstname) ? "" : "<a n=\"firstName\">" + contactInfo.firstname + "</a>" ) +
                                                                (string.IsNullOrEmpty(contactInfo.middlename) ? "" : "<a n=\"middleName\">" + contactInfo.middlename + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.lastname) ? "" : "<a n=\"lastName\">" + contactInfo.lastname + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.email) ? "" : "<a n=\"email\">" + contactInfo.email + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.jobtitle) ? "" : "<a n=\"jobTitle\">" + contactInfo.jobtitle + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.company) ? "" : "<a n=\"company\">" + contactInfo.company + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.notes) ? "" : "<a n=\"notes\">" + contactInfo.notes + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.sosrcsitename) ? "" : "<a n=\"SO Src Site Name\">" + contactInfo.sosrcsitename + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.sosrcsiteid) ? "" : "<a n=\"SO Src Site Id\">" + contactInfo.sosrcsiteid + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.sofldid) ? "" : "<a n=\"SO Fld Id\">" + contactInfo.sofldid + "</a>") +
                                                                (string.IsNullOrEmpty(contactInfo.sovisibleid) ? "" : "<a n=\"SO Visible ID\">" + contactInfo.sovisibleid + "</a>") +
                                                           "</cn></ModifyContactRequest>", AuthTokenInfo);
            }

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            if (errorList[0] != null)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Sends a message built the same way as in save_Draft, with recipients as e elements,
        /// subject, a plain-text part and optional attachments. Returns false immediately when
        /// emailList is null, and otherwise returns the result of the error check.
        /// </summary>
        public bool send_Email(EMailMessageInfo emailMessage, authTokenInfo AuthTokenInfo)
        {
            string emails = "";
            if (emailMessage.emailList != null)
            {
                foreach (EMailMessageInfo.email email in emailMessage.emailList)
                {
                    if (email.address != null)
                    {
                        emails += "<e t=\"" + XML_and_Enum_Helpers.StringValue_FromEnum(email.addressType) + "\" a=\"" + email.address + "\" />";
                    }
                }
            }
            else
            {
                return false;
            }

            // Same attachment joining as in save_Draft: trailing comma, Remove, and the first flag
            // choosing the envelope.
            string attachment = "<attach aid=\"";
            bool first = false;
            foreach (string fileId in emailMessage.attachmentIds ?? new string[0])
            {
                if (fileId != "" && fileId != null)
                {
                    attachment = attachment + fileId + ",";
                    first = true;
                }
            }
            attachment = attachment.Remove(attachment.Length - 1) + "\"></attach>";

            string envelope;
            if (first)
            {
                envelope = HelperMethods.buildSOAPEnvelope("<SendMsgRequest xmlns=\"urn:zimbraMail\"><m>" + emails + "<su>" + emailMessage.subject + "</su><mp ct=\"text/plain\" ><content>" + emailMessage.body + "</content></mp>" + attachment + "</m></SendMsgRequest>", AuthTokenInfo);
            }
            else
            {
                envelope = HelperMethods.buildSOAPEnvelope("<SendMsgRequest xmlns=\"urn:zimbraMail\"><m>" + emails + "<su>" + emailMessage.subject + "</su><mp ct=\"text/plain\" ><content>" + emailMessage.body + "</content></mp></m></SendMsgRequest>", AuthTokenInfo);
            }

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            if (errorList[0] != null)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Creates an appointment and sends invitations. Each attendee with a non-empty address is
        /// written twice: as an at element in the invite, with its role, ptst NE and rsvp 1, and as
        /// an e recipient of type t on the message. A null attendeeList returns false without
        /// sending. The start and end use the ZimbraDateTime strings under one fixed time zone
        /// name. The body is an HTML summary inside CDATA.
        /// </summary>
        public bool create_CalendarAppointment(CalendarAppointmentInfo calendarAppointmentInfo, authTokenInfo AuthTokenInfo)
        {
            string attendee = "";
            string at = "";
            string reqattendee = "";
            string optattendee = "";

            // allDay is sent as "1" or "0".
            string allday = "0";
            if (calendarAppointmentInfo.allday)
            {
                allday = "1";
            }

            if (calendarAppointmentInfo.attendeeList != null)
            {
                foreach (CalendarAppointmentInfo.attendee attended in calendarAppointmentInfo.attendeeList)
                {
                    // Null and empty addresses are both skipped, so they produce neither an at nor
                    // an e element.
                    if (attended.emailaddress != null)
                    {
                        if (attended.emailaddress != "")
                        {
                            attendee += "<at role=\"" + XML_and_Enum_Helpers.StringValue_FromEnum(attended.attendeeimportance) + "\" ptst=\"NE\" rsvp=\"1\" a=\"" + attended.emailaddress + "\" />";
                            at += "<e a=\"" + attended.emailaddress + "\" t=\"t\"/>";
                            if (attended.attendeeimportance == CalendarAppointmentInfo.attendee.AttendeeImportance.required)
                            {
                                reqattendee += attended.emailaddress + "; ";
                            }
                            else
                            {
                                optattendee += attended.emailaddress + "; ";
                            }
                        }
                    }
                    
                }
            }
            else
            {
                return false;
            }

            // The subject inside su is wrapped in literal double quotes, so a subject Plan is sent
            // as "Plan", while the comp name attribute gets it without quotes. POST_SOAP's
            // ampersand rewrite runs on the raw text and so also reaches this CDATA block: an & in
            // the location arrives in the HTML as &amp;, which HTML reads as &.
            string envelope = HelperMethods.buildSOAPEnvelope("<CreateAppointmentRequest xmlns=\"urn:zimbraMail\" >" +
                            "<m xmlns=\"\">" +
                                "<inv>" +
                                    "<comp status=\"CONF\" fb=\"" + XML_and_Enum_Helpers.StringValue_FromEnum(calendarAppointmentInfo.display) + "\" class=\"PUB\" transp=\"O\" draft=\"0\" allDay=\"" + allday + "\" name=\"" + calendarAppointmentInfo.subject + "\" loc=\"" + calendarAppointmentInfo.location + "\">" +
                                        attendee +
                                        "<s tz=\"America/Los_Angeles\" d=\"" + calendarAppointmentInfo.startdatetime.Datetime + "\"/>" +
                                        "<e tz=\"America/Los_Angeles\" d=\"" + calendarAppointmentInfo.enddatetime.Datetime + "\"/>" +
                                        "<or a=\"" + calendarAppointmentInfo.organizer + "\"/>" +
                                        "<alarm action=\"DISPLAY\">" +
                                          "<trigger><rel m=\"" + calendarAppointmentInfo.reminder.ToString() + "\" related=\"START\" neg=\"1\"/></trigger>" +
                                        "</alarm>" +
                                    "</comp>" +
                                "</inv>" +
                                at +
				                "<su>\"" + calendarAppointmentInfo.subject + "\"</su>" +
				                "<mp ct=\"multipart/alternative\">" +
                                    "<mp ct=\"text/html\">" +
                                        "<content><![CDATA[" +
                                            "<html><body id='htmlmode'>" +
                                                "<h3>The following is a new meeting request:</h3>" +
                                                "<table border='0'>" +
                                                    "<tr><th align='left'>Subject:</th><td>" + calendarAppointmentInfo.subject + "</td></tr>" +
                                                    "<tr><th align='left'>Organizer:</th><td>" + calendarAppointmentInfo.organizer + "</td></tr>" +
                                                    "<tr><th align='left'>Location:</th><td>" + calendarAppointmentInfo.location + "</td></tr>" +
                                                "</table>" +
                                                "<br />" +
                                                "<div style='font-family: times new roman, new york, times, serif; font-size: 12pt; color: #000000'>" +
                                                    "<DIV>" +
                                                        "Meeting will be held @ " +
                                                        "<A href='" + calendarAppointmentInfo.location + "'>" + calendarAppointmentInfo.location + "</A>" +
                                                    "</DIV>" +
                                                "</div>" +
                                            "</body></html>]]>" +
                                        "</content>" +
                                    "</mp>" +
                                "</mp>" +
                            "</m>" +
                         "</CreateAppointmentRequest>", AuthTokenInfo);

            // Returns false when the reply holds an error element, true otherwise.
            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList errorList = docResponse.GetElementsByTagName("error");
            if (errorList[0] != null)
            {
                return false;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Searches appointments in pages of 1000 and returns them as one XmlDocument. The
        /// expansion window is sent only when both bounds differ from default(DateTime); if only
        /// one is given, neither is sent. When the reply's SearchResponse says more="1", the method
        /// calls itself with the offset raised by 1000 and merges that later page with this one
        /// through mergeXML. A search with 2500 hits therefore makes requests at offsets 0, 1000
        /// and 2000.
        /// </summary>
        public XmlDocument get_CalendarAppointments(ZimbraAPI.authTokenInfo AuthTokenInfo, DateTime FromDateTime = new DateTime(), DateTime ToDateTime = new DateTime(), int offset = 0)
        {
            string types;
            int limit = 1000;

            if (FromDateTime != new DateTime() && ToDateTime != new DateTime())
            {
                // The bounds are sent as milliseconds from TimeInMSEC_FromEpoch. The string ends
                // with '>', which closes the SearchRequest start tag, so it must stay last in the
                // attribute list in both branches.
                types = "types=\"appointment\" calExpandInstStart=\"" + HelperMethods.TimeInMSEC_FromEpoch(FromDateTime) + "\" calExpandInstEnd=\"" + HelperMethods.TimeInMSEC_FromEpoch(ToDateTime) + "\" offset=\"" + offset + "\"  fetch=\"all\" limit=\"" + limit + "\">";
            }
            else
            {
                types = "types=\"appointment\" offset=\"" + offset + "\" fetch=\"all\" limit=\"" + limit + "\">";
            }

            string envelope = HelperMethods.buildSOAPEnvelope("<SearchRequest xmlns=\"urn:zimbraMail\" " + types + "<query>item:all</query></SearchRequest>", AuthTokenInfo);

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList searchResponseList = docResponse.GetElementsByTagName("SearchResponse");

            string more = "0";
            foreach (XmlNode searchResponseNode in searchResponseList)
            {
                // Only the first SearchResponse is read; the break stops after it. If there is
                // none, more stays "0" and paging ends.
                more = searchResponseNode.Attributes["more"].InnerText;
                break;
            }

            if (more == "1")
            {
                XmlDocument additionalResponse = get_CalendarAppointments(AuthTokenInfo, FromDateTime, ToDateTime, offset + limit);
                docResponse = XML_and_Enum_Helpers.mergeXML(additionalResponse, docResponse);
            }

            return docResponse;
        }

        /// <summary>
        /// Resolves a contact group to its members' addresses in two passes over the contacts. The
        /// first pass finds each cn whose fileAsStr exactly equals groupName. From each of its m
        /// children whose value has exactly one colon, it takes the part after the colon as a
        /// member id and prepends it to a semicolon list. The second pass fills one slot per
        /// collected id with the first email attribute of each contact whose id is in that list.
        /// For members 12 and 15 the list is "15;12;", which gives an array of 2.
        /// </summary>
        public EMailMessageInfo.email[] get_emailListFromGroup(string groupName, authTokenInfo AuthTokenInfo)
        {
            string result = "";

            string envelope = HelperMethods.buildSOAPEnvelope("<GetContactsRequest xmlns=\"urn:zimbraMail\" ></GetContactsRequest>", AuthTokenInfo);

            XmlDocument docResponse = HelperMethods.POST_SOAP(envelope);

            XmlNodeList contactNodes = docResponse.GetElementsByTagName("cn");
            foreach (XmlNode node in contactNodes)
            {
                if (node.Attributes["fileAsStr"].InnerText == groupName)
                {
                    foreach (XmlNode element in node.ChildNodes)
                    {
                        if (element.Name == "m")
                        {
                            string[] emailSplit = element.Attributes["value"].InnerText.Split(':');
                            if (emailSplit.Length == 2)
                            {
                                // Prepending makes the list end in ';', which the size calculation
                                // below depends on.
                                result = element.Attributes["value"].InnerText.Split(':')[1] + ";" + result;
                            }
                        }
                    }
                }
            }

            // Split on the trailing ';' yields one extra empty item, so "15;12;" gives three
            // pieces and a size of 2.
            string[] result2 = new string[result.Split(';').Length - 1];
            
            int index = 0;
            foreach (XmlNode node in contactNodes)
            {
                // The leading ';' makes each id match as a whole item, so a contact with id 2 is
                // not picked up by ";12;".
                if ((";" + result).Contains(";" + node.Attributes["id"].InnerText + ";"))
                {
                    foreach (XmlNode element in node.ChildNodes)
                    {
                        if (element.Attributes["n"].InnerText == "email")
                        {
                            // Slots follow the order of the contacts, not the group. A member
                            // without an email attribute leaves its slot null, and send_Email and
                            // save_Draft skip null addresses.
                            result2[index] = element.InnerText;
                            index++;
                            break;
                        }
                    }
                }
            }

            // Each entry keeps the default addressType, to.
            EMailMessageInfo.email[] email = new EMailMessageInfo.email[result2.Length];
            for(int i=0;i<result2.Length;i++)
            {
                email[i].address = result2[i];
            }
            return email;
        }

        #endregion


        //--------------- method classes ------------------

        public class ZimbraHelpers
        {
            /// <summary>
            /// User-service base address, used by POST_SOAP for every non-admin request.
            /// </summary>
            string ZimbraWebAddress;
            
            string ZimbraAdminWebAddress;
            /// <summary>
            /// Key for generate_preAuthVal, passed in unchanged from ZimbraAPI.
            /// </summary>
            string preAuthKey;

            /// <summary>
            /// Normalizes both addresses to end in '/', as the outer constructor does, so the class
            /// also works when built directly.
            /// </summary>
            public ZimbraHelpers(string ZimbraWebAddress, string ZimbraAdminWebAddress, string preAuthKey = "")
            {
                if (!ZimbraWebAddress.EndsWith("/"))
                {
                    ZimbraWebAddress += "/";
                }
                if (!ZimbraAdminWebAddress.EndsWith("/"))
                {
                    ZimbraAdminWebAddress += "/";
                }

                this.ZimbraWebAddress = ZimbraWebAddress;
                this.ZimbraAdminWebAddress = ZimbraAdminWebAddress;
                this.preAuthKey = preAuthKey;
            }

            #region API Helpers

            /// <summary>
            /// Returns a new array with the first list's entries followed by the second's.
            /// Duplicates are kept, and a null list throws.
            /// </summary>
            public EMailMessageInfo.email[] merge_emailLists(EMailMessageInfo.email[] emailList1, EMailMessageInfo.email[] emailList2)
            {
                EMailMessageInfo.email[] mergedEmaillist = new EMailMessageInfo.email[emailList1.Length + emailList2.Length];
                emailList1.CopyTo(mergedEmaillist, 0);
                emailList2.CopyTo(mergedEmaillist, emailList1.Length);

                return mergedEmaillist;
            }

            /// <summary>
            /// Milliseconds from midnight 1/1/1970 to datetime, as text. The epoch string reads the
            /// same under day-first and month-first cultures. Subtract ignores DateTime.Kind, so
            /// datetime's clock reading is measured as if it were UTC. One hour after the epoch
            /// gives 3600000.
            /// </summary>
            public string TimeInMSEC_FromEpoch(DateTime datetime)
            {
                DateTime epochTime;
                DateTime.TryParse("1/1/1970", out epochTime);
                long result;
                result = (long)datetime.Subtract(epochTime).TotalMilliseconds;
                return result.ToString();
            }

            /// <summary>
            /// Checks a URL in two steps: a TCP connect to its host and port within the timeout,
            /// then a HEAD request. Returns true only for status 200. GetResponse throws for error
            /// statuses, and that exception, like a malformed URL, ends in false.
            /// </summary>
            public static bool IsUrlAlive(string aUrl, int aTimeoutSeconds)
            {
                try
                {
                    var uri = new Uri(aUrl);

                    if (!IsDomainAlive(uri.Host, uri.Port, aTimeoutSeconds))
                        return false;

                    var request = WebRequest.Create(aUrl);
                    request.Method = "HEAD";
                    // The timeout is given in seconds and HttpWebRequest expects milliseconds, so
                    // 5 becomes 5000.
                    request.Timeout = aTimeoutSeconds * 1000;

                    var response = (HttpWebResponse)request.GetResponse();
                    var isUrlAlive = response.StatusCode == HttpStatusCode.OK;
                    return isUrlAlive;
                }
                catch
                {
                    // Any exception will returns false.
                }

                return false;
            }

            /// <summary>
            /// Starts an asynchronous connect and waits on its handle up to the timeout. A connect
            /// that has not finished in time gives false. EndConnect rethrows a refused connection,
            /// which the catch turns into false. The using block closes the client in every case.
            /// </summary>
            static bool IsDomainAlive(string aDomain, int aPort, int aTimeoutSeconds)
            {
                try
                {
                    using (var client = new TcpClient())
                    {
                        var result = client.BeginConnect(aDomain, aPort, null, null);

                        var success = result.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(aTimeoutSeconds));

                        if (!success)
                        {
                            return false;
                        }

                        client.EndConnect(result);
                    }

                    return true;
                }
                catch
                {
                    // Any exception will returns false.
                }

                return false;
            }
            #endregion

            #region SOAP Helpers

            /// <summary>
            /// Sends a SOAP envelope and parses the reply. The target is chosen by text search: any
            /// message containing the admin namespace declaration goes to the admin address,
            /// everything else to the user address. The body is sent as UTF-8 with its byte length.
            /// A WebException is not rethrown; its text is passed to StringToXML instead. Other
            /// exceptions propagate to the caller.
            /// </summary>
            public XmlDocument POST_SOAP(string SOAPMessage)
            {
                try
                {
                    HttpWebRequest request;
                    if (SOAPMessage.Contains("xmlns=\"urn:zimbraAdmin\""))
                    {
                        request = (HttpWebRequest)WebRequest.Create(ZimbraAdminWebAddress + "service/admin/soap/");
                    }
                    else
                    {
                        request = (HttpWebRequest)WebRequest.Create(ZimbraWebAddress + "service/soap/");
                    }

                    // A bare '&' is escaped; the entities of escaped values are kept.
                    string modifiedString = Regex.Replace(SOAPMessage, "&(?!(amp|lt|gt|quot|apos);)", "&amp;");

                    UTF8Encoding encoding = new UTF8Encoding();
                    byte[] data = encoding.GetBytes(modifiedString);

                    request.Method = "POST";
                    // ContentLength must be the byte count, not the character count: é is one
                    // character but two bytes in UTF-8.
                    request.ContentLength = data.Length;
                    request.ContentType = "application/soap+xml; charset=utf-8";

                    using (Stream stream = request.GetRequestStream())
                    {

                        // Write the data to be posted to the Request Stream
                        stream.Write(data, 0, data.Length);
                        // The request stream is closed before GetResponse, which completes the
                        // upload of the body. The using block disposing it again has no further
                        // effect.
                        stream.Close();

                        using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
                        {
                            Stream responseStream = response.GetResponseStream();
                            StreamReader sr = new StreamReader(responseStream);
                            string strResult = sr.ReadToEnd();

                            return (XML_and_Enum_Helpers.StringToXML(strResult));
                        }
                    }
                }
                catch (WebException e)
                {
                    return (XML_and_Enum_Helpers.StringToXML(e.ToString()));
                }
            }

            /// <summary>
            /// Wraps a request body in a SOAP 1.2 envelope whose header carries the session id and
            /// auth token. With the default argument both are null, which writes an empty session
            /// id and an empty authToken element; the two login calls use that form.
            /// </summary>
            public string buildSOAPEnvelope(string Request, authTokenInfo AuthTokenInfo = new authTokenInfo())
            {
                string headers = "<soap:Envelope xmlns:soap=\"http://www.w3.org/2003/05/soap-envelope\"><soap:Header><context xmlns=\"urn:zimbra\"><session id=\"" + AuthTokenInfo.sessionId + "\"/><authToken>" + AuthTokenInfo.authToken + "</authToken></context></soap:Header><soap:Body>";

                string ending = "</soap:Body></soap:Envelope>";

                return (headers + Request + ending);
            }

            #endregion


            //--------------- helper classes ------------------

            public string generate_preAuthVal(string user, string timestamp)
            {
                // The signed text is the account name, then name and 0, then the timestamp, joined
                // by '|'. For example, user1 at timestamp 1000 gives user1|name|0|1000.
                string requestHeader = user + "|name|0|" + timestamp;

                // HMACSHA1 accepts a key of any length. The key is the UTF-8 bytes of preAuthKey.
                HMACSHA1 encoder = new HMACSHA1 { Key = System.Text.Encoding.UTF8.GetBytes(preAuthKey) };
                byte[] hashBytes = encoder.ComputeHash(System.Text.Encoding.UTF8.GetBytes(requestHeader));

                // BitConverter yields "AB-CD-…". Removing the dashes and lowercasing turns the
                // 20-byte hash into 40 lowercase hex digits.
                return (BitConverter.ToString(hashBytes).Replace("-", "").ToLower());
            }

            /// <summary>
            /// Current time in milliseconds since 1/1/1970 UTC, as text. The difference in ticks
            /// between local now and the epoch gives local milliseconds, and the local UTC offset
            /// is then subtracted. At UTC+2, a local reading of 02:00 on the epoch day gives
            /// 7200000 minus 7200000, so 0.
            /// </summary>
            public string generate_TimeStamp()
            {
                DateTime sOrigin = new DateTime(1970, 1, 1);
                DateTime now = DateTime.Now;
                TimeSpan diff = new System.TimeSpan(now.Ticks - sOrigin.Ticks);
                // The offset is taken for the current moment, so daylight saving in effect now is
                // included.
                TimeSpan timezone = System.TimeZone.CurrentTimeZone.GetUtcOffset(now);

                return ((Int64)diff.TotalMilliseconds - (Int64)timezone.TotalMilliseconds).ToString();
            }
        }
    }
}
