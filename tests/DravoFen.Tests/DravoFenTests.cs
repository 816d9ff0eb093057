using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography;
using System.Text;
using System.Xml;
using DravoFen;
using Xunit;
using Zoom = DravoFen.ZoomAPIDeprecated;

public class StandIn : IDisposable
{
    public static int FreePort() { var l = new TcpListener(IPAddress.Loopback, 0); l.Start(); int p = ((IPEndPoint)l.LocalEndpoint).Port; l.Stop(); return p; }
    /// <summary>
    /// Field initialisers run before the constructor body, so Site already holds the port when the
    /// constructor starts the server on it.
    /// </summary>
    public readonly string Site = "http://127.0.0.1:" + FreePort();
    readonly HttpListener listener;
    /// <summary>
    /// The tests expect "secret" to be accepted as the Zoom API secret and the Zimbra key, and they
    /// use "other" to get refusals.
    /// </summary>
    public StandIn() { listener = MeetingServices.Start(new Uri(Site).Port, "secret"); }
    public void Dispose() => listener.Close();
}

public class DravoFenTests : IClassFixture<StandIn>
{
    readonly string site;
    readonly ZimbraAPI mail;
    /// <summary>
    /// This one client is shared by the Zimbra tests, with the fixture's address for both URLs and
    /// the accepted key; a test that needs a failing client builds its own.
    /// </summary>
    public DravoFenTests(StandIn s) { site = s.Site; mail = new ZimbraAPI(site, site, "secret"); }

    /// <summary>
    /// With the defaults the client has no host user, the accepted secret and account "clinic";
    /// tests pass a host to keep their meetings apart, and pass a wrong secret or an empty account
    /// to get refusals.
    /// </summary>
    Zoom Api(string host = "", string secret = "secret", string account = "clinic") => new Zoom(new Zoom.APIInfo { apiSite = site, apiKey = "key", apiSecret = secret, HostUserId = host, AccountId = account });

    ZimbraAPI.authTokenInfo User(string name)
    {
        // The admin token is made fresh for each call; a test calls this once per address, because
        // creating an address that already exists returns false.
        mail.create_UserAccount(new ZimbraAPI.UserInfo { GeneralInfo = { emailaddress = name, password = "pw" } }, mail.generate_AdminAuthToken("admin", "secret"));
        return mail.generate_UserAuthToken(name, "pw");
    }

    [Fact]
    public void WebExMeetingIsCreated()
    {
        var info = new WebExAPI.SiteInfo { webExID = "host", XMLServiceURL = site + "/xmlservice" };
        // The "<" and ">" in the name check escaping on the way out and back; of the two attendees
        // only the first has an address, and the count of 1 below rests on that.
        var meeting = new WebExAPI.MeetingInfo { meetingName = "Visit <1>", schedule = { startDateTime = new WebExAPI.WebExDateTime(new DateTime(2024, 3, 5, 14, 7, 9)) },
            attendeeList = new[] { new WebExAPI.MeetingInfo.attendee { name = "Ann", emailaddress = "ann@x" }, new WebExAPI.MeetingInfo.attendee { name = "no mail" } } };
        var doc = new WebExAPI(info).createMeeting(meeting);
        Assert.Equal("SUCCESS", doc.SelectSingleNode("//result").InnerText);
        // The start date is expected as month/day/year with a 24-hour time: 5 March 2024 14:07:09
        // comes back as 03/05/2024 14:07:09.
        Assert.Equal("Visit <1>|03/05/2024 14:07:09|1", string.Join("|", new[] { "confName", "startDate", "attendees" }.Select(n => doc.SelectSingleNode("//" + n).InnerText)));
        meeting.meetingName = "Réunion";
        Assert.Equal("Réunion", new WebExAPI(info).createMeeting(meeting).SelectSingleNode("//confName").InnerText);
        meeting.meetingName = "";
        // An empty name gives no exception; it gives a result whose text starts with FAILURE.
        Assert.StartsWith("FAILURE", new WebExAPI(info).createMeeting(meeting).SelectSingleNode("//result").InnerText);
    }

    [Fact]
    public void ZimbraAuthAndAccounts()
    {
        var admin = mail.generate_AdminAuthToken("admin", "secret");
        Assert.NotNull(admin.authToken);
        Assert.Null(mail.generate_AdminAuthToken("admin", "wrong").authToken);
        var ann = new ZimbraAPI.UserInfo { GeneralInfo = { emailaddress = "ann@mail", password = "pw" } };
        Assert.True(mail.create_UserAccount(ann, admin));
        // Creating the same address a second time is refused.
        Assert.False(mail.create_UserAccount(ann, admin));
        Assert.NotNull(mail.generate_UserAuthToken("ann@mail", "pw").sessionId);
        // Without a password the client is expected to get a token from its key alone; the next
        // check shows that a client built with another key gets none.
        Assert.NotNull(mail.generate_UserAuthToken("ann@mail").authToken);
        Assert.Null(mail.generate_UserAuthToken("ann@mail", "wrong").authToken);
        Assert.Null(new ZimbraAPI(site, site, "other key").generate_UserAuthToken("ann@mail").authToken);
        // The quote, ampersand and angle brackets in both the address and the password check
        // escaping in the password login and in the key-only login.
        var eve = new ZimbraAPI.UserInfo { GeneralInfo = { emailaddress = "o'neil&co@mail", password = "p<w>&\"'" } };
        Assert.True(mail.create_UserAccount(eve, admin));
        Assert.NotNull(mail.generate_UserAuthToken("o'neil&co@mail", "p<w>&\"'").authToken);
        Assert.NotNull(mail.generate_UserAuthToken("o'neil&co@mail").authToken);
    }

    [Fact]
    public void ZimbraMailWithUpload()
    {
        var bob = User("bob@mail");
        string file = Path.GetTempFileName();
        File.WriteAllText(file, "report");
        string id = mail.upload_File(file, bob);
        Assert.Matches("^[0-9a-f]{32}$", id);
        var msg = new ZimbraAPI.EMailMessageInfo { subject = "s", body = "b", attachmentIds = new[] { id }, emailList = new[] { new ZimbraAPI.EMailMessageInfo.email { address = "ann@mail" } } };
        // The draft URL is expected as a preauth redirect to the new message id, carrying bob's
        // own token.
        Assert.Matches("service/preauth\\?isredirect=1&redirectURL=/\\?id=\\d+&authtoken=" + bob.authToken, mail.save_Draft(msg, bob));
        Assert.True(mail.send_Email(msg, bob));
        msg.attachmentIds = null;
        Assert.StartsWith(site, mail.save_Draft(msg, bob));
        Assert.True(mail.send_Email(msg, bob));
        // Uploads without a progress handler; the second one's server is down.
        var uploaded = new System.Collections.Concurrent.BlockingCollection<string>();
        // The event hands over the upload id, or "Error"; the BlockingCollection lets the test
        // wait up to 5 s for each background upload.
        mail.AsyncUploadCompleted += uploaded.Add;
        mail.upload_FileAsync(file, bob);
        Assert.True(uploaded.TryTake(out id, 5000));
        Assert.Matches("^[0-9a-f]{32}$", id);
        // The first address of this client is a port with nothing listening, so its upload fails
        // and the event carries "Error" instead of an id.
        var down = new ZimbraAPI("http://127.0.0.1:" + StandIn.FreePort(), site, "secret");
        down.AsyncUploadCompleted += uploaded.Add;
        down.upload_FileAsync(file, bob);
        Assert.True(uploaded.TryTake(out id, 5000));
        Assert.Equal("Error", id);
        msg.attachmentIds = new[] { "unknown" };
        // An attachment id the server doesn't know makes save_Draft return "Error", not a URL.
        Assert.Equal("Error", mail.save_Draft(msg, bob));
        Assert.False(mail.send_Email(msg, new ZimbraAPI.authTokenInfo()));
    }

    [Fact]
    public void ZimbraContactsAndGroups()
    {
        var cy = User("cy@mail");
        var contact = new ZimbraAPI.ContactInfo { firstname = "Di", lastname = "Lee", email = "di@x", sosrcsiteid = "1", sofldid = "7" };
        Assert.True(mail.create_UserContact(contact, cy));
        contact.email = "di@y";
        // Both Di calls carry sosrcsiteid 1 and sofldid 7, and the list below expects only two
        // contacts with Di at di@y, so this call must change Di instead of adding a contact.
        Assert.True(mail.create_UserContact(contact, cy));
        Assert.True(mail.create_UserContact(new ZimbraAPI.ContactInfo { firstname = "Ed", email = "ed@x" }, cy));
        var all = mail.get_UserContacts(cy);
        // Trim drops the trailing space left by Ed, who has no last name; the expected order is
        // Di, then Ed.
        Assert.Equal("di@y Lee|ed@x", string.Join("|", all.Select(c => (c.email + " " + c.lastname).Trim())));
        // Each group member is written as a type C reference to a contact id.
        string refs = string.Concat(all.Select(c => "<m type=\"C\" value=\"cy:" + c.contactid + "\"/>"));
        mail.HelperMethods.POST_SOAP(mail.HelperMethods.buildSOAPEnvelope("<CreateContactRequest xmlns=\"urn:zimbraMail\"><cn><a n=\"nickname\">Team</a>" + refs + "</cn></CreateContactRequest>", cy));
        // The addresses are sorted because the order of group members isn't part of the check.
        Assert.Equal(new[] { "di@y", "ed@x" }, mail.get_emailListFromGroup("Team", cy).Select(e => e.address).OrderBy(a => a));
        // A contact with two addresses gives its first.
        string fay = mail.HelperMethods.POST_SOAP(mail.HelperMethods.buildSOAPEnvelope("<CreateContactRequest xmlns=\"urn:zimbraMail\"><cn><a n=\"firstName\">Fay</a><a n=\"email\">fay@x</a><a n=\"email\">fay@y</a></cn></CreateContactRequest>", cy))
            .GetElementsByTagName("cn")[0].Attributes["id"].Value;
        // The apostrophe in the group name checks that the name is quoted when the group is looked
        // up; the one member is Fay's id, read from the create response.
        mail.HelperMethods.POST_SOAP(mail.HelperMethods.buildSOAPEnvelope("<CreateContactRequest xmlns=\"urn:zimbraMail\"><cn><a n=\"nickname\">Fay's</a><m type=\"C\" value=\"cy:" + fay + "\"/></cn></CreateContactRequest>", cy));
        Assert.Equal("fay@x", mail.get_emailListFromGroup("Fay's", cy).Single().address);
    }

    [Fact]
    public void ZimbraCalendar()
    {
        var dee = User("dee@mail");
        var appt = new ZimbraAPI.CalendarAppointmentInfo { subject = "Check-up", location = "room 2", startdatetime = new ZimbraAPI.ZimbraDateTime(new DateTime(2024, 5, 1, 9, 0, 0)),
            enddatetime = new ZimbraAPI.ZimbraDateTime(new DateTime(2024, 5, 1, 9, 30, 0)),
            attendeeList = new[] { new ZimbraAPI.CalendarAppointmentInfo.attendee { emailaddress = "ann@mail" } } };
        Assert.True(mail.create_CalendarAppointment(appt, dee));
        var found = (XmlElement)mail.get_CalendarAppointments(dee).GetElementsByTagName("appt")[0];
        // The start is expected in yyyyMMddTHHmmss form: 1 May 2024 09:00 gives 20240501T090000.
        Assert.Equal("Check-up room 2 20240501T090000", found.GetAttribute("name") + " " + found.GetAttribute("loc") + " " + found.GetAttribute("s"));
        appt.subject = "Contrôle";
        appt.startdatetime = new ZimbraAPI.ZimbraDateTime(new DateTime(2024, 5, 20, 9, 0, 0));
        Assert.True(mail.create_CalendarAppointment(appt, dee));
        // The range starts on 10 May, which leaves out the 1 May appointment, so only the 20 May
        // one should match.
        var inRange = mail.get_CalendarAppointments(dee, new DateTime(2024, 5, 10), new DateTime(2024, 5, 31).AddTicks(5000)).GetElementsByTagName("appt");
        Assert.Equal("Contrôle", ((XmlElement)inRange.Cast<XmlNode>().Single()).GetAttribute("name"));
        appt.attendeeList = null;
        // An appointment without an attendee list is refused.
        Assert.False(mail.create_CalendarAppointment(appt, dee));
    }

    [Fact]
    public void ZoomMeetingLifecycle()
    {
        var zoom = Api("host1");
        var created = zoom.Meeting_Create_Scheduled("Visit", "123", Zoom.StartType.Video, new DateTime(2024, 6, 1, 10, 0, 0, DateTimeKind.Utc), 30, Zoom.TimeZone.GMT_00_00, true);
        // The join URL is expected as the site, then /j/, then the meeting id; the password comes
        // back unchanged.
        Assert.Equal(site + "/j/" + created.Id + " 123", created.JoinURL + " " + created.Password);
        Assert.NotNull(zoom.Meeting_Create_Instant("Now", "", Zoom.StartType.Screen_Share).StartURL);
        // Both meetings were made in this test; the count of 2 holds only while no other test uses
        // host1 on the shared server.
        Assert.Equal(2, zoom.Meeting_List().Meetings.Count);
        Assert.Null(zoom.Meeting_Update_Scheduled(created.Id, "Visit", "123", Zoom.StartType.Video, DateTime.UtcNow, 45, Zoom.TimeZone.GMT_00_00, true).Error);
        Assert.True(zoom.Meeting_Change_Host(created.Id, "host2"));
        var info = zoom.Meeting_Info(created.Id).Meetings.Single();
        // The update set the duration to 45 minutes, and the host change set host2.
        Assert.Equal("45 host2", info.duration + " " + info.host_id);
        Assert.Null(zoom.Meeting_Delete_Scheduled(created.Id).Error);
        // Once the meeting is deleted, Meeting_Info throws a plain Exception with this message
        // rather than returning an error field.
        Assert.Equal("Could not recover from error", Assert.Throws<Exception>(() => zoom.Meeting_Info(created.Id)).Message);
        Assert.False(zoom.Meeting_Change_Host(created.Id, "host1"));
    }

    [Fact]
    public void ZoomUsersWithHostKeyAndAssistants()
    {
        var zoom = Api();
        var auto = zoom.User_Create_Auto(Zoom.UserType.Pro, "clinic.test");
        // The automatic address is "soe-" plus 32 hex digits at the given domain, and the host key
        // is six digits.
        Assert.Matches("^soe-[0-9a-f]{32}@clinic.test$", auto.Email);
        Assert.Matches("^[0-9]{6}$", auto.HostKey);
        Assert.Equal(auto.HostKey, zoom.User_Get(auto.UserID).HostKey);
        var nurse = zoom.User_Create(Zoom.UserType.Basic, "clinic.test", "nurse", "654321");
        Assert.Equal("654321", nurse.HostKey);
        Assert.Equal("User already existed. Did not create.", zoom.User_Create(Zoom.UserType.Basic, "clinic.test", "nurse", "1").Error);
        // Switching the client's host user makes GetCurrentUserHostKey read the nurse's key.
        zoom.ChangeHostUserID(nurse.UserID);
        Assert.Equal("654321", zoom.GetCurrentUserHostKey());
        Assert.True(zoom.User_Assistant_Add(auto.UserID, nurse));
        Assert.Equal(nurse.UserID, zoom.User_Assistant_List(auto.UserID).Users.Single().UserID);
        // The assistant link runs one way: the nurse is listed under the automatic user, and
        // nothing is listed under the nurse.
        Assert.Empty(zoom.User_Assistant_List(nurse.UserID).Users);
        // The address is the given name at the given domain.
        Assert.Contains(zoom.User_List().Users, u => u.Email == "nurse@clinic.test");
    }

    [Fact]
    public void ZoomGroups()
    {
        var zoom = Api();
        var user = zoom.User_Create(Zoom.UserType.Basic, "groups.test", "gus", "111111");
        string group = zoom.Group_Create("Nurses").Groups.Single().GroupID;
        Assert.Contains(zoom.Group_List().Groups, g => g.GroupID == group && g.Name == "Nurses");
        // Creating a second group with the same name throws.
        Assert.Throws<Exception>(() => zoom.Group_Create("Nurses"));
        Assert.True(zoom.Group_Members_Add(group, new[] { user }.ToList()));
        Assert.Equal("gus@groups.test", zoom.Group_Members_List(group).Users.Single().Email);
        Assert.Throws<Exception>(() => zoom.Group_Members_Add("none", new[] { user }.ToList()));
    }

    [Fact]
    public void ZoomReportComputesEndTimes()
    {
        var zoom = Api("rep");
        zoom.Meeting_Create_Scheduled("Round", "", Zoom.StartType.Video, new DateTime(2023, 1, 2, 23, 40, 0, DateTimeKind.Utc), 50, Zoom.TimeZone.GMT_00_00, false);
        var row = zoom.Report_User("rep", new DateTime(2023, 1, 1), new DateTime(2023, 1, 3)).Meetings.Single();
        // The meeting starts at 23:40 and lasts 50 minutes, so the end time must cross midnight:
        // 2023-01-03T00:30:00Z.
        Assert.Equal("Round 2023-01-03T00:30:00Z", row.topic + " " + row.end_time);
        Assert.Empty(zoom.Report_User("other", new DateTime(2023, 1, 1), new DateTime(2023, 1, 3)).Meetings);
        Assert.Empty(zoom.metrics_meeting_list(new DateTime(2023, 2, 1), new DateTime(2023, 2, 3)).Meetings);
    }

    [Fact]
    public void JwtTokensValidExpiredTampered()
    {
        var gen = new ZoomJWTGenerator("key", "secret");
        string token = gen.GetToken();
        Assert.True(gen.IsValidToken(token));
        // Adding an "x" before each dot changes the header and the payload, so the signature no
        // longer matches.
        Assert.False(gen.IsValidToken(token.Replace(".", "x.")));
        Assert.False(new ZoomJWTGenerator("key", "other").IsValidToken(token));
        var sdk = new ZoomJWTGeneratorSDK("key", "secret");
        Assert.True(sdk.IsValidToken(sdk.GetToken()));
        // Both generators are expected to use base64url without "=" padding.
        Assert.DoesNotContain("=", token + sdk.GetToken());
        string expired = token.Split('.')[0] + "." + Convert.ToBase64String(Encoding.UTF8.GetBytes("{\"exp\":1}"));
        // The token keeps the real header and gets a correct HMAC-SHA256 signature in base64url;
        // {"exp":1} is 9 bytes, so its Base64 has 12 characters and no padding. The signature
        // holds, so only the long-past expiry can make the check fail.
        expired += "." + Convert.ToBase64String(new HMACSHA256(Encoding.UTF8.GetBytes("secret")).ComputeHash(Encoding.UTF8.GetBytes(expired))).TrimEnd('=').Replace('/', '_').Replace('+', '-');
        Assert.False(gen.IsValidToken(expired));
        // A client with the wrong secret has its call refused, and Meeting_List throws.
        Assert.Throws<Exception>(() => Api("", "other").Meeting_List());
    }

    [Fact]
    public void ServerToServerTokenFromTheApiInfosAccountAndCredentials()
    {
        var zoom = Api();
        string access = zoom.GetServerToServerAuthToken();
        // The settings call accepts the token that was issued and refuses it once the token is
        // changed.
        Assert.True(zoom.Account_GetAccountSettings(access, ""));
        Assert.False(zoom.Account_GetAccountSettings(access + "x", ""));
        Assert.Equal("", Api("", "other").GetServerToServerAuthToken());
        // A wrong secret or an empty account gives an empty string instead of an exception.
        Assert.Equal("", Api("", "secret", "").GetServerToServerAuthToken());
    }

    [Fact]
    public void RefusedConnection()
    {
        // This port was just released, so connections to it are refused.
        string closed = "http://127.0.0.1:" + StandIn.FreePort();
        var doc = new WebExAPI(new WebExAPI.SiteInfo { XMLServiceURL = closed }).createMeeting(new WebExAPI.MeetingInfo { schedule = { startDateTime = new WebExAPI.WebExDateTime() } });
        // WebEx reports the failure as a document whose root element, error, holds the exception
        // text.
        Assert.Contains("WebException", doc.SelectSingleNode("/error").InnerText);
        Assert.Null(new ZimbraAPI(closed, closed).generate_AdminAuthToken("admin", "secret").authToken);
        // This Zoom client is built from a key=value&… string instead of an APIInfo; it fails with
        // the same message as a deleted meeting.
        Assert.Equal("Could not recover from error", Assert.Throws<Exception>(() => new Zoom("api_site=" + closed + "&api_key=k&api_secret=s&host_id=h").Meeting_List()).Message);
        Assert.False(ZimbraAPI.ZimbraHelpers.IsUrlAlive(closed, 2));
        Assert.True(ZimbraAPI.ZimbraHelpers.IsUrlAlive(site, 2));
    }
}
