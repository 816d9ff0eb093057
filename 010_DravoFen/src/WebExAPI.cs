/*
 * Builds a WebEx XML service request that creates a meeting, posts it over HTTP and returns the
 * reply as an XmlDocument. The constructor escapes the site credentials into a securityContext
 * fragment once. Every message built later embeds that same fragment in its header. createMeeting
 * turns a MeetingInfo value into the message body and hands the finished string to POST_XML, which
 * encodes it, sends it to the site's XMLServiceURL and parses what comes back. The nested structs
 * and enums carry the meeting settings, and the enums' StringValue attributes supply the text
 * written into the schedule.
 */
using System;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using System.Net;
using System.IO;
using System.Security;
using System.Globalization;

namespace DravoFen
{
    /// <summary>
    /// Each instance is bound to one site: both fields are private and set only in the constructor,
    /// so every request goes to one endpoint with one set of credentials.
    /// </summary>
    public class WebExAPI
    {
        /// <summary>
        /// Kept so POST_XML can read XMLServiceURL on each call; SiteInfo is a struct, so this is a
        /// copy taken at construction and later changes to the caller's value do not reach it.
        /// </summary>
        private SiteInfo _siteInfo;
        /// <summary>
        /// Prebuilt XML text, not a DOM node: createMeeting splices it between the header tags
        /// verbatim, so it must already be escaped and well formed.
        /// </summary>
        private string _securityContext;

    /// <summary>
    /// Each credential passes through SecurityElement.Escape, which replaces the five XML special
    /// characters with entities, so a password such as a&lt;b&amp;c is written as
    /// a&amp;lt;b&amp;amp;c and cannot break the element structure.
    /// </summary>
    public WebExAPI(SiteInfo siteInfo)
        {
            _siteInfo = siteInfo;

            // XML Object to Pass to API
            _securityContext =
            "<securityContext>" +
            "<webExID>" + SecurityElement.Escape(siteInfo.webExID) + "</webExID>" +
            "<password>" + SecurityElement.Escape(siteInfo.webExIDPassword) + "</password>" +
            "<siteName>" + SecurityElement.Escape(siteInfo.siteName) + "</siteName>" +
            "<partnerID>" + SecurityElement.Escape(siteInfo.partnerID) + "</partnerID>" +
            "</securityContext>";
        }

        /// <summary>
        /// Builds the whole message by string concatenation rather than through an XML writer, so
        /// every free-text field goes through SecurityElement.Escape, while numbers, booleans and
        /// enum strings are inserted directly. A boolean option is written as true or false because
        /// bool.ToString gives True or False and ToLower lowers it.
        /// </summary>
        public XmlDocument createMeeting(MeetingInfo meetingInfo)
        {
            // Collects one attendee element per usable entry; stays empty when there are none,
            // which leaves an empty attendees element in the message.
            string attendees = "";
            // A null attendeeList is accepted and simply yields no attendees.
            if (meetingInfo.attendeeList != null)
            {
                foreach (MeetingInfo.attendee attendee in meetingInfo.attendeeList)
                {
                    // Entries with a null or empty email are dropped, so a list of three where one
                    // has no email sends two attendee elements; the name is not checked.
                    if (attendee.emailaddress != null && attendee.emailaddress != "")
                        attendees += "<attendee><person><name>" + SecurityElement.Escape(attendee.name) +
                            "</name><email>" + SecurityElement.Escape(attendee.emailaddress) + "</email></person></attendee>";
                }
            }

            // The declaration names ISO-8859-1, the encoding POST_XML sends the body in.
            string XMLMessage = @"" +
            @"<?xml version=""1.0"" encoding=""ISO-8859-1""?>" +
            @"<serv:message xmlns:serv=""http://www.webex.com/schemas/2002/06/service"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">" +
    	        @"<header>" +
    	        _securityContext +
	            @"</header>" +
	            @"<body>" +
	                @"<bodyContent " +
                        @"xsi:type=""java:com.webex.service.binding.meeting.CreateMeeting"">" +

	                    @"<accessControl>" +
		                    @"<meetingPassword>" +
                            SecurityElement.Escape(meetingInfo.meetingPassword) +
		                    @"</meetingPassword>" +
	                    @"</accessControl>" +

	                    @"<metaData>" +
		                    @"<confName>" + SecurityElement.Escape(meetingInfo.meetingName) + "</confName>" +
		                    @"<agenda>" + SecurityElement.Escape(meetingInfo.agenda) + "</agenda>" +
		                    @"<status>NOT_INPROGRESS</status>" +
	                    @"</metaData>" +

	                   @"<participants>" +
		                    @"<maxUserNumber>" + meetingInfo.maxusernumber + "</maxUserNumber>" +
		                    @"<attendees>" +
                            attendees +
		                    @"</attendees>" +
	                    @"</participants>" +

	                    @"<enableOptions>" +
		                    @"<chat>" + meetingInfo.enableOptions.chat.ToString().ToLower() + "</chat>" +
		                    @"<poll>" + meetingInfo.enableOptions.poll.ToString().ToLower() + "</poll>" +
		                    @"<audioVideo>" + meetingInfo.enableOptions.audiovideo.ToString().ToLower() + "</audioVideo>" +
	                    @"</enableOptions>" +

	                    @"<schedule>" +
		                    @"<startDate>" + meetingInfo.schedule.startDateTime.Datetime + "</startDate>" +
		                    @"<openTime>" + XML_and_Enum_Helpers.StringValue_FromEnum(meetingInfo.schedule.openTime) + "</openTime>" +
		                    @"<duration>" + meetingInfo.schedule.duration + "</duration>" +
		                    @"<timeZoneID>" + XML_and_Enum_Helpers.StringValue_FromEnum(meetingInfo.schedule.timeZone) + "</timeZoneID>" +
	                    @"</schedule>" +

                    @"</bodyContent>" +
	            @"</body>" +
            @"</serv:message>";

            // schedule.startDateTime must be non-null, because its Datetime field is read while
            // the string is built; that read happens here, before POST_XML and its exception
            // handling are reached.
            return POST_XML(XMLMessage);
        }

        /// <summary>
        /// Public, so any prebuilt message string can be sent the same way; the caller must supply
        /// a complete XML document, since the string is encoded and posted without being checked.
        /// </summary>
        public XmlDocument POST_XML(string XMLMessage)
        {
            try
            {
                // WebRequest.Create returns the HTTP implementation only for an http or https URL;
                // for another scheme the cast throws InvalidCastException, which the catch below
                // does not handle.
                HttpWebRequest HTTPRequest = (HttpWebRequest)WebRequest.Create(_siteInfo.XMLServiceURL);
                String XMLString = XMLMessage;
                // The code page is looked up by name; Latin-1 maps each character from 0 to 255 to
                // exactly one byte.
                Encoding Latin1Encoding = Encoding.GetEncoding("ISO-8859-1");
                // ISO-8859-1 turns any character above 255 into '?'. The length is taken from
                // this byte buffer, not from the string.
                Byte[] Buffer = Latin1Encoding.GetBytes(XMLString);
                // ContentLength must be set before GetRequestStream is called and must equal the
                // number of bytes written, otherwise the request fails; using Buffer.Length keeps
                // the two equal.
                HTTPRequest.Method = "POST";
                HTTPRequest.ContentLength = Buffer.Length;
                HTTPRequest.ContentType = @"application/x-www-form-urlencoded";
                // Closing the request stream completes the body; this has to happen before
                // GetResponse, which sends the request and waits for the reply.
                Stream HTTPRequestStreamWrite = HTTPRequest.GetRequestStream();
                HTTPRequestStreamWrite.Write(Buffer, 0, Buffer.Length);
                HTTPRequestStreamWrite.Close();
                // GetResponse throws WebException for an error HTTP status as well as for
                // connection failures, so both reach the catch below.
                HttpWebResponse HTTPRespone = (HttpWebResponse)HTTPRequest.GetResponse();
                Stream HTTPResponseStream = HTTPRespone.GetResponseStream();
                // StreamReader without an explicit encoding reads UTF-8, switching only if the
                // body starts with a byte order mark, so the reply is not decoded as Latin-1 like
                // the request.
                StreamReader XMLResponseRecieved = new StreamReader(HTTPResponseStream);
                string XMLResponse = XMLResponseRecieved.ReadToEnd();
                // The whole body is read into one string before StringToXML turns it into the
                // returned document.
                XmlDocument ResponseXML = XML_and_Enum_Helpers.StringToXML(XMLResponse);
                return ResponseXML;
            }
            catch (WebException ex)
            {
                // The exception's ToString text (type, message and stack trace) is passed to
                // StringToXML in place of a reply, so callers must inspect the returned document
                // to tell an error from a response; exceptions of other types still propagate.
                return XML_and_Enum_Helpers.StringToXML(ex.ToString());
            }
        }

        /// <summary>
        /// Wraps a point in time as the preformatted text that createMeeting writes into startDate.
        /// </summary>
        public class WebExDateTime
        {
            public string Datetime;
            public WebExDateTime(System.DateTime datetime)
            {
                // Two-digit month, then day, then four-digit year, and a 24-hour clock with
                // seconds; InvariantCulture keeps the separators as / and : whatever the machine's
                // culture. The format has no offset specifier, so the DateTime's Kind is ignored
                // and the wall-clock value is written as given.
                Datetime = datetime.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
            }

            /// <summary>
            /// Leaves Datetime null; concatenating a null string adds nothing, so such an instance
            /// used as startDateTime gives an empty startDate element.
            /// </summary>
            public WebExDateTime()
            {
            }
        }


        /// <summary>
        /// A struct whose reference members are the strings, attendeeList and
        /// schedule.startDateTime; copying a MeetingInfo copies those references, so copies share
        /// the same attendee array and WebExDateTime object.
        /// </summary>
        public struct MeetingInfo
        {
            public string meetingPassword;
            public string meetingName;
            public string agenda;
            public int maxusernumber;
            public attendee[] attendeeList;

            /// <summary>
            /// Name and email of one invitee; createMeeting sends only entries whose emailaddress
            /// is non-empty.
            /// </summary>
            public struct attendee
            {
                public string emailaddress;
                public string name;
            }


            public EnableOptions enableOptions;

            /// <summary>
            /// Each flag becomes the text true or false in the enableOptions element.
            /// </summary>
            public struct EnableOptions
            {
                public bool chat;
                public bool poll;
                public bool audiovideo;
            }

            public Schedule schedule;

            /// <summary>
            /// duration is inserted as a plain integer, while openTime and timeZone are converted
            /// by StringValue_FromEnum rather than written as their numeric values.
            /// </summary>
            public struct Schedule {
                public int duration;
                public OpenTime openTime;
                public TimeZone timeZone;
                public WebExDateTime startDateTime;


                /// <summary>
                /// Each member's StringValue text equals its numeric value, so the attribute and
                /// the number give the same string for every member listed here.
                /// </summary>
                public enum OpenTime : int
                {
                    [StringValue("0")]
                    Zero = 0,
                    [StringValue("300")]
                    Five_Minutes = 300,
                    [StringValue("600")]
                    Ten_Minutes = 600,
                    [StringValue("900")]
                    Fifteen_Minutes = 900
                }

                /// <summary>
                /// Inside Schedule this nested enum hides System.TimeZone, so TimeZone here means
                /// this type. Each StringValue equals the member's number, and no member has 24 or
                /// 27, so casting either of those integers to this enum gives a value that carries
                /// no StringValue attribute.
                /// </summary>
                public enum TimeZone : int
                {
                    [StringValue("0")]
                    GMT_neg12_00_Dateline_Eniwetok = 0,
                    [StringValue("1")]
                    GMT_neg11_00_Samoa_Samoa = 1,
                    [StringValue("2")]
                    GMT_neg10_00_Hawaii_Honolulu = 2,
                    [StringValue("3")]
                    GMT_neg09_00_Alaska_Anchorage = 3,
                    [StringValue("4")]
                    GMT_neg08_00_Pacific_San_Jose = 4,
                    [StringValue("5")]
                    GMT_neg07_00_Mountain_Arizona = 5,
                    [StringValue("6")]
                    GMT_neg07_00_Mountain_Denver = 6,
                    [StringValue("7")]
                    GMT_neg06_00_Central_Chicago = 7,
                    [StringValue("8")]
                    GMT_neg06_00_Mexico_Mexico_City_Tegucigalpa = 8,
                    [StringValue("9")]
                    GMT_neg06_00_Central_Regina = 9,
                    [StringValue("10")]
                    GMT_neg05_00_S_America_Pacific_Bogota = 10,
                    [StringValue("11")]
                    GMT_neg05_00_Eastern_New_York = 11,
                    [StringValue("12")]
                    GMT_neg05_00_Eastern_Indiana = 12,
                    [StringValue("13")]
                    GMT_neg04_00_Atlantic_Halifax = 13,
                    [StringValue("14")]
                    GMT_neg04_00_S_America_Western_Caracas = 14,
                    [StringValue("15")]
                    GMT_neg03_30_Newfoundland_Newfoundland = 15,
                    [StringValue("16")]
                    GMT_neg03_00_S_America_Eastern_Brasilia = 16,
                    [StringValue("17")]
                    GMT_neg03_00_S_America_Eastern_Buenos_Aires = 17,
                    [StringValue("18")]
                    GMT_neg02_00_MidnegAtlantic_MidnegAtlantic = 18,
                    [StringValue("19")]
                    GMT_neg01_00_Azores_Azores = 19,
                    [StringValue("20")]
                    GMT_pos00_00_Greenwich_Casablanca = 20,
                    [StringValue("21")]
                    GMT_pos00_00_GMT_London = 21,
                    [StringValue("22")]
                    GMT_pos01_00_Europe_Amsterdam = 22,
                    [StringValue("23")]
                    GMT_pos01_00_Europe_Paris = 23,
                    [StringValue("25")]
                    GMT_pos01_00_Europe_Berlin = 25,
                    [StringValue("26")]
                    GMT_pos02_00_Greece_Athens = 26,
                    [StringValue("28")]
                    GMT_pos02_00_Egypt_Cairo = 28,
                    [StringValue("29")]
                    GMT_pos02_00_South_Africa_Pretoria = 29,
                    [StringValue("30")]
                    GMT_pos02_00_Northern_Europe_Helsinki = 30,
                    [StringValue("31")]
                    GMT_pos02_00_Israel_Tel_Aviv = 31,
                    [StringValue("32")]
                    GMT_pos03_00_Saudi_Arabia_Baghdad = 32,
                    [StringValue("33")]
                    GMT_pos03_00_Russian_Moscow = 33,
                    [StringValue("34")]
                    GMT_pos03_00_Nairobi_Nairobi = 34,
                    [StringValue("35")]
                    GMT_pos03_30_Iran_Tehran = 35,
                    [StringValue("36")]
                    GMT_pos04_00_Arabian_Abu_Dhabi_Muscat = 36,
                    [StringValue("37")]
                    GMT_pos04_00_Baku_Baku = 37,
                    [StringValue("38")]
                    GMT_pos04_30_Afghanistan_Kabul = 38,
                    [StringValue("39")]
                    GMT_pos05_00_West_Asia_Ekaterinburg = 39,
                    [StringValue("40")]
                    GMT_pos05_00_West_Asia_Islamabad = 40,
                    [StringValue("41")]
                    GMT_pos05_30_India_Bombay = 41,
                    [StringValue("42")]
                    GMT_pos06_00_Columbo_Columbo = 42,
                    [StringValue("43")]
                    GMT_pos06_00_Central_Asia_Almaty = 43,
                    [StringValue("44")]
                    GMT_pos07_00_Bangkok_Bangkok = 44,
                    [StringValue("45")]
                    GMT_pos08_00_China_Beijing = 45,
                    [StringValue("46")]
                    GMT_pos08_00_Australia_Western_Perth = 46,
                    [StringValue("47")]
                    GMT_pos08_00_Singapore_Singapore = 47,
                    [StringValue("48")]
                    GMT_pos08_00_Taipei_Hong_Kong = 48,
                    [StringValue("49")]
                    GMT_pos09_00_Tokyo_Tokyo = 49,
                    [StringValue("50")]
                    GMT_pos09_00_Korea_Seoul = 50,
                    [StringValue("51")]
                    GMT_pos09_00_Yakutsk_Yakutsk = 51,
                    [StringValue("52")]
                    GMT_pos09_30_Australia_Central_Adelaide = 52,
                    [StringValue("53")]
                    GMT_pos09_30_Australia_Central_Darwin = 53,
                    [StringValue("54")]
                    GMT_pos10_00_Australia_Eastern_Brisbane = 54,
                    [StringValue("55")]
                    GMT_pos10_00_Australia_Eastern_Sydney = 55,
                    [StringValue("56")]
                    GMT_pos10_00_West_Pacific_Guam = 56,
                    [StringValue("57")]
                    GMT_pos10_00_Tasmania_Hobart = 57,
                    [StringValue("58")]
                    GMT_pos10_00_Vladivostok_Vladivostok = 58,
                    [StringValue("59")]
                    GMT_pos11_00_Central_Pacific_Solomon_Is = 59,
                    [StringValue("60")]
                    GMT_pos12_00_New_Zealand_Wellington = 60,
                    [StringValue("61")]
                    GMT_pos12_00_Fiji_Fiji = 61,
                }
            }
        }

        //Set up Info for Site
        public struct SiteInfo
        {
            /// <summary>
            /// siteName and partnerID go into every request's securityContext, together with the
            /// two login fields below.
            /// </summary>
            public string siteName;
            public string siteID;
            public string partnerID;
            /// <summary>
            /// The full endpoint address that POST_XML posts every message to.
            /// </summary>
            public string XMLServiceURL;
            /// <summary>
            /// webExID and webExIDPassword are escaped into the securityContext at construction, so
            /// changing them afterwards does not affect an existing WebExAPI.
            /// </summary>
            public string webExID;
            public string webExIDPassword;
        }
    }
}
