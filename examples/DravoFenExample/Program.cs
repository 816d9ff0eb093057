// Example: makes each call of 010_DravoFen (meeting, mail and REST clients) against
// stubs/MeetingServices and prints what comes back. Arguments: the stand-in's address
// (http://127.0.0.1:8090 without one) and its secret ("secret" without one).
using System;
using System.IO;
using System.Linq;
using System.Threading;
using DravoFen;
using Zoom = DravoFen.ZoomAPIDeprecated;

static class Program
{
    /// <summary>
    /// Pads the call name to 28 columns so results line up; a null result prints as nothing.
    /// </summary>
    static void Show(string call, object result) => Console.WriteLine(call.PadRight(28) + " " + result);

    static void Main(string[] args)
    {
        // tag, the current time of day, is added to names and accounts so repeated runs against
        // the same server create distinct users, groups and meetings.
        string site = args.Length > 0 ? args[0] : "http://127.0.0.1:8090", secret = args.Length > 1 ? args[1] : "secret", tag = DateTime.Now.ToString("HHmmss");

        var meeting = new WebExAPI.MeetingInfo { meetingName = "Visit " + tag, schedule = { duration = 30, startDateTime = new WebExAPI.WebExDateTime(DateTime.Now) },
            attendeeList = new[] { new WebExAPI.MeetingInfo.attendee { name = "Ann", emailaddress = "ann@mail" } } };
        // The reply is an XmlDocument. The meeting key and attendees are read with ?. so a reply
        // without them prints empty parts.
        var reply = new WebExAPI(new WebExAPI.SiteInfo { webExID = "host", XMLServiceURL = site + "/xmlservice" }).createMeeting(meeting);
        Show("createMeeting", reply.SelectSingleNode("//result").InnerText + ", key " + reply.SelectSingleNode("//meetingkey")?.InnerText + ", attendees " + reply.SelectSingleNode("//attendees")?.InnerText);

        var mail = new ZimbraAPI(site, site, secret);
        // The admin token is needed only for creating the account below; the later mail calls all
        // use the user token ann.
        var admin = mail.generate_AdminAuthToken("admin", secret);
        Show("generate_AdminAuthToken", admin.authToken);
        string user = "ann" + tag + "@mail";
        Show("create_UserAccount", mail.create_UserAccount(new ZimbraAPI.UserInfo { GeneralInfo = { emailaddress = user, password = "pw" } }, admin));
        Show("generate_UserAuthToken", mail.generate_UserAuthToken(user, "pw").authToken);
        // The second token is requested without a password, and it is the one the remaining mail
        // calls use.
        var ann = mail.generate_UserAuthToken(user);
        Show("generate_UserAuthToken (pre)", ann.authToken);
        // One temporary file holding "report" is uploaded twice, once blocking and once
        // asynchronously, and both ids are attached to the message below.
        string file = Path.GetTempFileName();
        File.WriteAllText(file, "report");
        string fileId = mail.upload_File(file, ann);
        Show("upload_File", fileId);
        // The completion handler must be attached before upload_FileAsync starts. The wait gives
        // up after 10 seconds, leaving asyncId null, which then prints empty and is attached as
        // null.
        var done = new ManualResetEvent(false);
        string asyncId = null;
        mail.AsyncUploadProgressChanged += p => { };
        mail.AsyncUploadCompleted += id => { asyncId = id; done.Set(); };
        mail.upload_FileAsync(file, ann);
        done.WaitOne(10000);
        Show("upload_FileAsync", asyncId);
        var msg = new ZimbraAPI.EMailMessageInfo { subject = "Results", body = "See attached", attachmentIds = new[] { fileId, asyncId },
            emailList = new[] { new ZimbraAPI.EMailMessageInfo.email { address = "doc@mail" } } };
        Show("save_Draft", mail.save_Draft(msg, ann));
        Show("send_Email", mail.send_Email(msg, ann));
        // Two contacts share a name but differ in e-mail; only the second call's result is
        // printed.
        mail.create_UserContact(new ZimbraAPI.ContactInfo { firstname = "Di", lastname = "Lee", email = "di@mail", sosrcsiteid = "1", sofldid = "7" }, ann);
        Show("create_UserContact", mail.create_UserContact(new ZimbraAPI.ContactInfo { firstname = "Di", lastname = "Lee", email = "di@clinic", sosrcsiteid = "1", sofldid = "7" }, ann));
        var contacts = mail.get_UserContacts(ann);
        Show("get_UserContacts", string.Join(", ", contacts.Select(c => c.contactid + " " + c.firstname + " " + c.email)));
        // A raw SOAP request creates a group contact nicknamed Team that references every fetched
        // contact id; get_emailListFromGroup then looks the group up by that nickname. The reply
        // is ignored.
        mail.HelperMethods.POST_SOAP(mail.HelperMethods.buildSOAPEnvelope("<CreateContactRequest xmlns=\"urn:zimbraMail\"><cn><a n=\"nickname\">Team</a>" +
            string.Concat(contacts.Select(c => "<m type=\"C\" value=\"ann:" + c.contactid + "\"/>")) + "</cn></CreateContactRequest>", ann));
        Show("get_emailListFromGroup", string.Join(", ", mail.get_emailListFromGroup("Team", ann).Select(e => e.address)));
        var appt = new ZimbraAPI.CalendarAppointmentInfo { subject = "Check-up", location = "room 2", organizer = user,
            startdatetime = new ZimbraAPI.ZimbraDateTime(DateTime.Now.AddDays(1)), enddatetime = new ZimbraAPI.ZimbraDateTime(DateTime.Now.AddDays(1).AddMinutes(30)),
            attendeeList = new[] { new ZimbraAPI.CalendarAppointmentInfo.attendee { emailaddress = "doc@mail" } } };
        Show("create_CalendarAppointment", mail.create_CalendarAppointment(appt, ann));
        // Appointments come back as XML; each appt element's name and s attributes are printed.
        Show("get_CalendarAppointments", string.Join(", ", mail.get_CalendarAppointments(ann).GetElementsByTagName("appt").Cast<System.Xml.XmlElement>().Select(a => a.GetAttribute("name") + " at " + a.GetAttribute("s"))));
        Show("IsUrlAlive", ZimbraAPI.ZimbraHelpers.IsUrlAlive(site, 2));

        var jwt = new ZoomJWTGenerator("key", secret);
        // Each generator checks a token it has just issued, so this prints the result of its own
        // validation.
        Show("ZoomJWTGenerator", jwt.IsValidToken(jwt.GetToken()));
        var sdk = new ZoomJWTGeneratorSDK("key", secret);
        Show("ZoomJWTGeneratorSDK", sdk.IsValidToken(sdk.GetToken()));
        var zoom = new Zoom(new Zoom.APIInfo { apiSite = site, apiKey = "key", apiSecret = secret, AccountId = "clinic" });
        // This user later gets the assistant, joins the group, receives the meeting's host, and is
        // queried by bTest.
        var auto = zoom.User_Create_Auto(Zoom.UserType.Pro, "clinic.test");
        Show("User_Create_Auto", auto.UserID + " " + auto.Email + " host key " + auto.HostKey);
        var nurse = zoom.User_Create(Zoom.UserType.Basic, "clinic.test", "nurse" + tag, "654321");
        Show("User_Create", nurse.UserID + " " + nurse.Email);
        Show("User_Get", zoom.User_Get(auto.UserID).HostKey);
        Show("User_List", zoom.User_List().Users.Count + " users");
        // Switches the client's current user, so GetCurrentUserHostKey reads the nurse's key, and
        // again after User_SetHostKey to show the change.
        zoom.ChangeHostUserID(nurse.UserID);
        Show("GetCurrentUserHostKey", zoom.GetCurrentUserHostKey());
        Show("User_SetHostKey", zoom.User_SetHostKey(nurse.UserID, "123123") + " -> " + zoom.GetCurrentUserHostKey());
        Show("User_Assistant_Add", zoom.User_Assistant_Add(auto.UserID, nurse));
        Show("User_Assistant_List", string.Join(", ", zoom.User_Assistant_List(auto.UserID).Users.Select(u => u.UserID)));
        // Single throws unless the reply lists exactly one group.
        string group = zoom.Group_Create("Nurses " + tag).Groups.Single().GroupID;
        Show("Group_Create", group);
        Show("Group_List", string.Join(", ", zoom.Group_List().Groups.Select(g => g.Name)));
        Show("Group_Members_Add", zoom.Group_Members_Add(group, new[] { nurse, auto }.ToList()));
        Show("Group_Members_List", string.Join(", ", zoom.Group_Members_List(group).Users.Select(u => u.Email)));
        var instant = zoom.Meeting_Create_Instant("Now " + tag, "111", Zoom.StartType.Video);
        Show("Meeting_Create_Instant", instant.Id + " " + instant.StartURL);
        var scheduled = zoom.Meeting_Create_Scheduled("Round " + tag, "222", Zoom.StartType.Video, DateTime.Now.AddHours(1), 30, Zoom.TimeZone.GMT_00_00, true);
        Show("Meeting_Create_Scheduled", scheduled.Id + " " + scheduled.JoinURL + " pass " + scheduled.Password);
        Show("Meeting_List", string.Join(", ", zoom.Meeting_List().Meetings.Select(m => m.id)));
        // A null Error means the call succeeded.
        Show("Meeting_Update_Scheduled", zoom.Meeting_Update_Scheduled(scheduled.Id, "Round", "222", Zoom.StartType.Video, DateTime.Now.AddHours(2), 45, Zoom.TimeZone.GMT_00_00, true).Error ?? "ok");
        Show("Meeting_Change_Host", zoom.Meeting_Change_Host(scheduled.Id, auto.UserID));
        var info = zoom.Meeting_Info(scheduled.Id).Meetings.Single();
        Show("Meeting_Info", info.id + " " + info.duration + " min, host " + info.host_id);
        Show("Report_User", string.Join(", ", zoom.Report_User(nurse.UserID, DateTime.Today, DateTime.Today.AddDays(1)).Meetings.Select(m => m.topic + " ends " + m.end_time)));
        Show("metrics_meeting_list", zoom.metrics_meeting_list(DateTime.Today, DateTime.Today.AddDays(1)).Meetings.Count + " meetings");
        // Deleted last among the meeting calls so the update, host change and info calls can still
        // use it.
        Show("Meeting_Delete_Scheduled", zoom.Meeting_Delete_Scheduled(scheduled.Id).Error ?? "deleted " + scheduled.Id);
        // Only the token's length is printed; the token itself goes to the next two calls.
        string access = zoom.GetServerToServerAuthToken();
        Show("GetServerToServerAuthToken", access.Length + " characters");
        Show("Account_GetAccountSettings", zoom.Account_GetAccountSettings(access, ""));
        // A reply without a user id prints the placeholder instead of nothing.
        Show("bTest", zoom.bTest(auto.UserID, access).UserID ?? "(answers nothing)");
        Show("getSecurityContext", zoom.getSecurityContext());
    }
}
