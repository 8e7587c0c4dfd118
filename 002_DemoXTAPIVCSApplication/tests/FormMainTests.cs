/*
 * Drives FormMain end to end, one job per test, through the FormTest helpers. Buttons are clicked
 * by name, list rows are chosen by their second column, and answers are queued beforehand: Zenity
 * lines for zenity dialogs, Box answers for message and input boxes, both consumed in the order
 * the dialogs appear. Every test starts on a fresh database file, so users, clients and projects
 * are numbered from 1 and the administrator is the only user. The helpers at the top create
 * records through the form and return the new row's first-column key. Later steps feed that key
 * back as a zenity answer, or pass it to XTAPI calls that read fields the form does not show.
 */
using System;
using System.Windows.Forms;
using NUnit.Framework;
using XTAPI = DemoXTAPIVB.xtapi;

namespace DemoXTAPIVCSApplication {
    /// <summary>The jobs of the C# program, driven through its FormMain, and the rules they rest on.</summary>
    public class FormMainTests : FormTest {
        /// <summary>
        /// Queues the name for the dialog that New opens, then selects the new row and returns its
        /// first column, the client's GUID; Choose matches by substring and takes the first hit.
        /// </summary>
        string NewClient(string name) {
            Zenity(name);
            Click("btnClientNew");
            return Choose("lvClients", name);
        }

        string NewProject(string name) {
            Zenity(name);
            Click("btnProjectNew");
            return Choose("lvProjects", name);
        }

        /// <summary>
        /// Refreshes the user list and selects the administrator's row; the returned key is what
        /// Login, the select dialogs and AddProject expect as a zenity answer.
        /// </summary>
        string Admin() {
            Click("btnGetUsers");
            return Choose("lvUsers", "System");
        }

        /// <summary>A manual timestamp of 90 minutes on project, for the logged-in user.</summary>
        string NewTimestamp(string project) {
            // The zenity queue gets the project key, then one line of start, end and comment
            // separated by "|"; 08:00 to 09:30 gives the 90 minutes asserted elsewhere.
            Zenity(project, "2026-01-05 08:00|2026-01-05 09:30|Meeting");
            Click("btnTimestampNew");
            return Choose("lvTimes", "2026-01-05 08:00");
        }

        /// <summary>
        /// Reads the stored record straight through XTAPI into a default struct filled by ref, so
        /// tests can check fields such as blinking or minutesneeded that no memo shows.
        /// </summary>
        XTAPI.XTProjectdata Project(string guid) {
            var data = default(XTAPI.XTProjectdata);
            XTAPI.XTProjectGetData(guid, ref data);
            return data;
        }

        /// <summary>
        /// The Shown handler has already connected to the file named by XTAPI_DB and logged in the
        /// administrator; "Running Project =  " ends in a space because no project runs. Exactly
        /// one modal box appears at start-up, and with no Box answer queued the harness closes it.
        /// </summary>
        [Test] public void StartLogsInAndShowsTheStatus() {
            StringAssert.Contains("Connected to database.", Status());
            StringAssert.Contains("CurrentUser = System Administrator | Users = 1 | MaxUsers = 0", Status());
            StringAssert.Contains("Running Project =  ", Status());
            StringAssert.Contains("PatchlevelDB = 1 | PatchlevelApplication = 1 | DLL-Version: 1.0 stand-in | DLL-Revision: 7", Status());
            StringAssert.Contains("ConnectionIniFilename = " + Environment.GetEnvironmentVariable("XTAPI_DB"), Status());
            Assert.AreEqual(1, BoxesShown.Count, "the OLE DB error box");
            Assert.IsNull(Find<DataGridView>("dbgrSQL").DataSource);
            Assert.IsFalse(Find<Button>("btnLogin").Enabled);
            Assert.IsTrue(Find<Button>("btnLogout").Enabled);
            Assert.AreEqual("sizeof(XTTododata)= 1484 bytes", Find<Label>("lbSizeOfTask").Text);
        }

        /// <summary>
        /// Reconnecting opens the same database file, so the client made before the disconnect is
        /// listed again; closing the form leaves XTAPI reporting no connection.
        /// </summary>
        [Test] public void DisconnectConnectAndClose() {
            NewClient("Acme");
            Click("btnDisconnect");
            Assert.AreEqual("XTAPI.DLL loaded. Not connected to database.", Status());
            Assert.IsFalse(Find<Button>("btnGetTasks").Enabled);
            Click("btnConnect");
            StringAssert.Contains("CurrentUser = System Administrator", Status());
            CollectionAssert.AreEqual(new[] { "Acme" }, Rows("lvClients"));
            Form.Close();
            Assert.AreEqual(0, XTAPI.XTDatabaseIsConnected());
        }

        /// <summary>
        /// Four input boxes are answered in order; the answer "other" ends up as the database file
        /// name, and that new file holds none of the clients stored in the first one.
        /// </summary>
        [Test] public void ConnectMSSQLOpensTheNamedDatabase() {
            NewClient("Acme");
            Box("server", "other", "sa", "secret");
            Click("btnConnectMSSQL");
            StringAssert.EndsWith("other.sqlite", Status());
            Click("btnGetClients");
            CollectionAssert.IsEmpty(Rows("lvClients"));
        }

        /// <summary>
        /// The status afterwards reads not connected, so the start-up connection does not survive a
        /// click whose answers are all empty.
        /// </summary>
        [Test] public void ConnectMSSQLWithEmptyAnswersStaysUnconnected() {
            Box("", "", "", "");
            Click("btnConnectMSSQL");
            Assert.AreEqual("XTAPI.DLL loaded. Not connected to database.", Status());
        }

        /// <summary>
        /// The admin key is read while still logged in, then handed to the Login dialog; the Users
        /// count goes 1, 0, 1 and the two buttons are always enabled opposite to each other.
        /// </summary>
        [Test] public void LogoutAndLoginSwap() {
            string admin = Admin();
            Click("btnLogout");
            StringAssert.Contains("CurrentUser =  | Users = 0", Status());
            Assert.IsTrue(Find<Button>("btnLogin").Enabled);
            Zenity(admin);
            Click("btnLogin");
            StringAssert.Contains("CurrentUser = System Administrator | Users = 1", Status());
            Assert.IsFalse(Find<Button>("btnLogin").Enabled);
            Assert.IsTrue(Find<Button>("btnLogout").Enabled);
        }

        [Test] public void ClientsAreListedWithDetails() {
            NewClient("Acme");
            NewClient("Beta");
            Click("btnGetClients");
            CollectionAssert.AreEqual(new[] { "Acme", "Beta" }, Rows("lvClients"));
            string guid = Choose("lvClients", "Beta");
            // Braced, uppercase 8-4-4-4-12 hex; Beta is the second client in a fresh database,
            // hence ClientId 2.
            StringAssert.IsMatch(@"^\{[0-9A-F]{8}-([0-9A-F]{4}-){3}[0-9A-F]{12}\}$", guid);
            Assert.AreEqual("Client Name = Beta" + Environment.NewLine + "ClientId = 2", Find<TextBox>("memClientdata").Text);
        }

        [Test] public void NewEditAndDeleteClient() {
            NewClient("Acme");
            // Edit renames the client NewClient left selected; Choose "Acme" still finds "Acme
            // Ltd" because it matches by substring.
            Zenity("Acme Ltd");
            Click("btnClientEdit");
            CollectionAssert.AreEqual(new[] { "Acme Ltd" }, Rows("lvClients"));
            Choose("lvClients", "Acme");
            Box("Yes");
            Click("btnClientDelete");
            CollectionAssert.IsEmpty(Rows("lvClients"));
            // With nothing selected, Delete and Edit are disabled and the detail memo is cleared.
            Assert.IsFalse(Find<Button>("btnClientDelete").Enabled || Find<Button>("btnClientEdit").Enabled);
            Assert.AreEqual("", Find<TextBox>("memClientdata").Text);
        }

        [Test] public void DeleteAnsweredNoKeepsTheClient() {
            NewClient("Acme");
            Box("No");
            Click("btnClientDelete");
            // Refreshing proves the client is still in the database, not just left in the list.
            Click("btnGetClients");
            CollectionAssert.AreEqual(new[] { "Acme" }, Rows("lvClients"));
        }

        [Test] public void CancelAndEmptyFieldsChangeNothing() {
            NewClient("Acme");
            // A CANCEL line makes the New dialog cancel and an empty line leaves Edit without a
            // name; neither call may change the stored client.
            Zenity("CANCEL");
            Click("btnClientNew");
            Zenity("");
            Click("btnClientEdit");
            Click("btnGetClients");
            CollectionAssert.AreEqual(new[] { "Acme" }, Rows("lvClients"));
        }

        [Test] public void AddContactWritesItAndOpensTheClientEdit() {
            NewClient("Acme");
            // The contact is written first; the client edit that follows takes this line as the
            // new client name.
            Zenity("Acme with contact");
            Click("btnClientAddContact");
            CollectionAssert.AreEqual(new[] { "Acme with contact" }, Rows("lvClients"));
        }

        [Test] public void ProjectsAreListedWithDetails() {
            NewProject("Alpha");
            NewProject("Beta");
            Click("btnGetProjects");
            CollectionAssert.AreEqual(new[] { "Alpha", "Beta" }, Rows("lvProjects"));
            Choose("lvProjects", "Beta");
            Assert.AreEqual("Project name = Beta" + Environment.NewLine + "Projectnumber = 2", Find<TextBox>("memProjectdata").Text);
        }

        [Test] public void NewEditAndDeleteProject() {
            NewProject("Alpha");
            Zenity("Alpha 2");
            Click("btnProjectEdit");
            CollectionAssert.AreEqual(new[] { "Alpha 2" }, Rows("lvProjects"));
            Choose("lvProjects", "Alpha 2");
            Box("Yes");
            Click("btnProjectDelete");
            CollectionAssert.IsEmpty(Rows("lvProjects"));
        }

        /// <summary>
        /// Acts on the project NewProject left selected: " - Changed" is appended to its name,
        /// blinking becomes 1 and addtimestampmode 2.
        /// </summary>
        [Test] public void ProjectGetSetChangesNameAndModes() {
            string guid = NewProject("Alpha");
            Click("btnProjectGetSet");
            CollectionAssert.AreEqual(new[] { "Alpha - Changed" }, Rows("lvProjects"));
            Assert.AreEqual(1, Project(guid).blinking);
            Assert.AreEqual(2, Project(guid).addtimestampmode);
        }

        [Test] public void ProjectGetSetFailsOnATakenName() {
            string guid = NewProject("Alpha");
            // The second project already owns the name the first would get; Choose "Alpha" takes
            // the first matching row, which must be the plain "Alpha".
            NewProject("Alpha - Changed");
            Choose("lvProjects", "Alpha");
            Click("btnProjectGetSet");
            CollectionAssert.AreEqual(new[] { "Alpha", "Alpha - Changed" }, Rows("lvProjects"));
            // blinking stays 0, so the modes are not written either when the rename is refused.
            Assert.AreEqual(0, Project(guid).blinking);
        }

        [Test] public void UsersAreListedWhenTheirTabIsSelected() {
            // Choose brings the users tab to the front, and selecting that tab alone fills the
            // list, without btnGetUsers.
            Choose("lvUsers", "System");
            CollectionAssert.AreEqual(new[] { "1 System" }, Rows("lvUsers"));
            Assert.AreEqual("User name = XTADMIN" + Environment.NewLine + "Pers.No. = 1", Find<TextBox>("memuserdata").Text);
        }

        [Test] public void NewEditAndDeleteUser() {
            // The two parts separated by "|" are first and last name; the new user gets number 2,
            // hence the row "2 Max".
            Zenity("Max|Muster");
            Click("btnUserNew");
            Choose("lvUsers", "2 Max");
            Zenity("mmuster");
            Click("btnUserEdit");
            Choose("lvUsers", "2 Max");
            Assert.AreEqual("User name = mmuster" + Environment.NewLine + "Pers.No. = 2", Find<TextBox>("memuserdata").Text);
            Box("Yes");
            Click("btnUserDelete");
            CollectionAssert.AreEqual(new[] { "1 System" }, Rows("lvUsers"));
        }

        [Test] public void TimestampsAreListedWithDetails() {
            NewTimestamp(NewProject("Alpha"));
            Click("btnGetTimes");
            // The row text is start - end = minutes; 09:30 minus 08:00 gives 90.
            CollectionAssert.AreEqual(new[] { "2026-01-05 08:00 - 2026-01-05 09:30 = 90 min" }, Rows("lvTimes"));
            string guid = Choose("lvTimes", "08:00");
            string nl = Environment.NewLine;
            // Times_Nr equals the GUID shown in the row's first column; Manualentry is 1 because
            // the time was entered by hand, and the memo ends with a newline.
            Assert.AreEqual("Times_Nr = " + guid + nl + "Minutesneeded = 90" + nl + "State = 0" + nl + "Manualentry = 1" + nl + "Comment = Meeting" + nl,
                Find<TextBox>("memTimestampdata").Text);
        }

        [Test] public void NewEditAndDeleteTimestamp() {
            NewTimestamp(NewProject("Alpha"));
            Zenity("Workshop");
            Click("btnTimestampEdit");
            Choose("lvTimes", "08:00");
            StringAssert.Contains("Comment = Workshop", Find<TextBox>("memTimestampdata").Text);
            Box("Yes");
            Click("btnTimestampDelete");
            CollectionAssert.IsEmpty(Rows("lvTimes"));
        }

        [Test] public void SelectDialogsShowTheChosenNames() {
            string client = NewClient("Acme");
            string project = NewProject("Alpha");
            // The three lines answer the user, client and project select dialogs in click order;
            // the user label reads full name then number in brackets.
            Zenity(Admin(), client, project);
            Click("btnSelectUser");
            Click("btnSelectClient");
            Click("btnSelectProject");
            Assert.AreEqual("System Administrator (1)", Find<Label>("lbSelectUsername").Text);
            Assert.AreEqual("Acme", Find<Label>("lbSelectClientname").Text);
            Assert.AreEqual("Alpha", Find<Label>("lbSelectProjectname").Text);
        }

        [Test] public void FindByNumberShowsTheName() {
            NewClient("Acme");
            NewProject("Alpha");
            // One input box per Find click; in a fresh database the administrator, Acme and Alpha
            // all have number 1.
            Box("1", "1", "1");
            Click("btnFindUser");
            Click("btnFindClient");
            Click("btnFindProject");
            Assert.AreEqual("System Administrator (1)", Find<Label>("lbFindUsername").Text);
            Assert.AreEqual("Acme", Find<Label>("lbFindClientname").Text);
            Assert.AreEqual("Alpha", Find<Label>("lbFindProjectname").Text);
        }

        [Test] public void FindWithAnEmptyOrNonNumericAnswerDoesNothing() {
            // The first FindUser gets an empty answer, the second "abc", FindClient "abc"; the
            // labels keep their design-time texts.
            Box("", "abc", "abc");
            Click("btnFindUser");
            Click("btnFindUser");
            Click("btnFindClient");
            Assert.AreEqual("Username", Find<Label>("lbFindUsername").Text);
            Assert.AreEqual("Clientname", Find<Label>("lbFindClientname").Text);
        }

        [Test] public void CalcShowsTheHoursOfTheChosenUser() {
            NewTimestamp(NewProject("Alpha"));
            Zenity(Admin());
            Click("btnCalcTimestampTotal");
            // 90 minutes / 60 = 1.5 hours, formatted with the current culture, so the decimal
            // separator follows the machine's settings.
            Assert.AreEqual((1.5).ToString() + " Stunden", Find<Label>("lbMinutesNeeded").Text);
        }

        [Test] public void RecalcSetsProjectMinutesFromTimestamps() {
            string project = NewProject("Alpha");
            NewTimestamp(project);
            // minutesneeded becomes the sum of the project's timestamps, here the single 90-minute
            // one.
            Click("btnRecalcProjectTotals");
            Assert.AreEqual(90, Project(project).minutesneeded);
        }

        [Test] public void NewEditAndDeleteTask() {
            NewProject("Alpha");
            // A new task needs a selected project and a selected user, so both are chosen before
            // the click; the zenity line holds subject and text separated by "|".
            Admin();
            Zenity("Fix bug|Details");
            Click("btnTaskNew");
            CollectionAssert.AreEqual(new[] { "Fix bug" }, Rows("lvTasks"));
            Choose("lvTasks", "Fix bug");
            StringAssert.Contains("Subject = Fix bug" + Environment.NewLine + "Text = Details", Find<TextBox>("memTaskdata").Text);
            Zenity("Fix more");
            Click("btnTaskEdit");
            CollectionAssert.AreEqual(new[] { "Fix more" }, Rows("lvTasks"));
            Choose("lvTasks", "Fix more");
            Box("Yes");
            Click("btnTaskDelete");
            CollectionAssert.IsEmpty(Rows("lvTasks"));
        }

        [Test] public void TaskGetSetWritesStateCommentAndEstimate() {
            NewProject("Alpha");
            Admin();
            Zenity("Fix bug|Details");
            Click("btnTaskNew");
            Choose("lvTasks", "Fix bug");
            // Writes estimate 154, state 2 and the comment to the selected task, then refreshes
            // the memo, whose last three lines are checked.
            Click("btnGetSetTaskdata");
            string nl = Environment.NewLine;
            StringAssert.EndsWith("MinutesEstimated = 154" + nl + "TaskState = 2" + nl + "TaskstateComment = This is a Test" + nl, Find<TextBox>("memTaskdata").Text);
        }

        [Test] public void AddUserCreatesAndChangesTestuser() {
            // Creates user number 2 with login TESTUSER and then changes it, so the row shows the
            // changed first name; the other fields are read back through XTUserGetData.
            Click("btnUserAdd");
            Click("btnGetUsers");
            CollectionAssert.AreEqual(new[] { "1 System", "2 Max changed" }, Rows("lvUsers"));
            var user = default(XTAPI.XTUserdata);
            XTAPI.XTUserGetData(Choose("lvUsers", "Max"), ref user);
            Assert.AreEqual("TESTUSER", user.loginname);
            Assert.AreEqual("Muster", user.lastname);
            Assert.AreEqual("12345", user.costcenter);
        }

        [Test] public void AddProjectCreatesItForTheClientAndOpensTheClientEdit() {
            string client = NewClient("Acme");
            string admin = Admin();
            Choose("lvClients", "Acme");
            // The admin key ends up as the project's incharge_nr, and the second line renames the
            // client in the edit dialog that follows.
            Zenity(admin, "Acme edited");
            Click("btnClientAddProject");
            CollectionAssert.AreEqual(new[] { "Acme edited" }, Rows("lvClients"));
            Click("btnGetProjects");
            // "TESTPROJECTNAME" still finds the renamed row by substring; the project is tied to
            // Acme through client_nr.
            var project = Project(Choose("lvProjects", "TESTPROJECTNAME"));
            Assert.AreEqual("TESTPROJECTNAME changed", project.projectname);
            Assert.AreEqual(client, project.client_nr);
            Assert.AreEqual(50, project.progress);
            Assert.AreEqual(1, project.teamproject);
            Assert.AreEqual(1, project.hastimeaccount);
            Assert.AreEqual(admin, project.incharge_nr);
        }

        [Test] public void TimerStartPauseAndStopBookTimestamps() {
            NewProject("Alpha");
            Click("btnStartProject");
            StringAssert.Contains("Running Project = Alpha ", Status());
            Assert.IsTrue(Find<Button>("btnStopProject").Enabled);
            Assert.IsTrue(Find<Button>("btnPauseProject").Enabled);
            // Pause books one timestamp but keeps the project shown as running; starting again and
            // stopping books a second one and clears the running project.
            Click("btnPauseProject");
            Click("btnGetTimes");
            Assert.AreEqual(1, Rows("lvTimes").Count);
            StringAssert.Contains("Running Project = Alpha ", Status());
            Click("btnStartProject");
            Click("btnStopProject");
            StringAssert.Contains("Running Project =  ", Status());
            Assert.IsFalse(Find<Button>("btnStopProject").Enabled);
            Click("btnGetTimes");
            Assert.AreEqual(2, Rows("lvTimes").Count);
        }
    }
}
