using System;
using System.Windows.Forms;
using XTAPI = DemoXTAPIVB.xtapi;

namespace DemoXTAPIVCSApplication {
    public partial class FormMain : Form {
        #region "Form related functions"
        public FormMain() {
            InitializeComponent();
        }

        /// <summary>
        /// Connecting starts on its own once the form is first shown, by reusing the Connect
        /// button's handler. The sender is not read there.
        /// </summary>
        private void FormMain_Shown(object sender, System.EventArgs e) {
            btnConnect_Click(btnConnect, e);
        }

        #endregion

        /// <summary>
        /// The disconnect is done only while connected, but XTFinalize is always called, pairing
        /// with the XTInitialize done in btnConnect_Click.
        /// </summary>
        private void FormMain_FormClosed(object sender, FormClosedEventArgs e) {
            if (XTAPI.XTDatabaseIsConnected() != 0) XTAPI.XTDatabaseDisconnect();
            XTAPI.XTFinalize();
        }

        #region "Database"
        /// <summary>
        /// The order matters. XTInitialize must succeed before anything else, then connect, then
        /// the revision check, then login. Clients are loaded and the direct query runs only after
        /// a successful login. DisplayStatus runs whenever initialization succeeded, even if
        /// connect or login failed.
        /// </summary>
        private void btnConnect_Click(object sender, System.EventArgs e) {
            //Initialize the DLL
            //Important: before anything else, call XTInitialize!!
            if (XTAPI.XTInitialize() == 1) { //If DLL has been intialized successfully
                if (XTAPI.XTDatabaseConnect(XTAPI.XTC_FALSE, XTAPI.XTC_FALSE, XTAPI.XTC_FALSE) == 1) { //Connect to Database with standard dialog
                    XTAPI.XTSystemdata Systemdata = default(XTAPI.XTSystemdata);
                    //Get version of DLL
                    if (XTAPI.XTSystemGetData(ref Systemdata) != 0) {
                        // XTC_REVISION is the structure revision this application's struct layouts were built
                        // for, and DisplayStatus shows it again as DLL-Header-Revision. A mismatch
                        // only warns; connecting and logging in still go on.
                        if (Systemdata.Revision != XTAPI.XTC_REVISION) {
                            MessageBox.Show("Your applications DLL structure revision number does not match the DLLs structure revision number." + Environment.NewLine
                                + Environment.NewLine + "This application: " + Systemdata.AppFilename + Environment.NewLine
                                + " Revision: v" + XTAPI.XTC_REVISION + Environment.NewLine
                                + Environment.NewLine + "XTAPI.DLL: " + Systemdata.DLLFilename + Environment.NewLine
                                + " Revision: v" + Systemdata.Revision + Environment.NewLine + Environment.NewLine
                                + "This might lead to complications."
                            ,"DLL-Version differs", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1);
                        }
                        // The clients list and direct data are loaded only after this login
                        // succeeds; otherwise they stay as they were.
                        if (XTAPI.XTLogin("XTADMIN", XTAPI.XTC_TRUE) == 1) { //Login with same name as windows-user
                            btnGetClients_Click(btnConnect, e);
                            // ReadDirectData needs the open connection made above to obtain its
                            // connection string.
                            ReadDirectData();
                        }
                    }
                }
                DisplayStatus();
            }
        }

        /// <summary>
        /// Disconnect also finalizes the DLL, so the next Connect goes through XTInitialize again
        /// instead of reusing the old session.
        /// </summary>
        private void btnDisconnect_Click(object sender, EventArgs e) {
            XTAPI.XTDatabaseDisconnect();
            XTAPI.XTFinalize();
            DisplayStatus();
        }

        /// <summary>
        /// The StringBuilder capacities set how much text each native call can write back. The same
        /// pattern is used wherever a name, number or GUID is returned.
        /// </summary>
        private void DisplayStatus() {
            XTAPI.XTSystemdata SystemInfo = default(XTAPI.XTSystemdata);
            System.Text.StringBuilder Username = new System.Text.StringBuilder(80);
            System.Text.StringBuilder ProjectName = new System.Text.StringBuilder(500);
            System.Text.StringBuilder ProjectNr = new System.Text.StringBuilder(38);

            //Display DLL loaded first
            lbStatus.Text = "XTAPI.DLL Loaded.";

            if (XTAPI.XTDatabaseIsConnected() != 0) { //Connected to demo database
                XTAPI.XTSystemGetData(ref SystemInfo);
                XTAPI.XTCurrentUserGetName(Username);
                XTAPI.XTCurrentUserGetRunningProjectNr(ProjectNr);
                XTAPI.XTProjectGetName(ProjectName, ProjectNr.ToString(), XTAPI.XTC_TRUE);
                // The placeholders are not in argument order. {9} is ProjectName but appears
                // second in the text, and {7} is XTC_REVISION. A new value should go at the end
                // with the next free number, not between existing arguments.
                lbStatus.Text = string.Format("Connected to database." + Environment.NewLine + "CurrentUser = {0} | Users = {1} | MaxUsers = {2}"
                      + Environment.NewLine + "Running Project = {9} "
                      + Environment.NewLine + "PatchlevelDB = {3} | PatchlevelApplication = {4} | DLL-Version: {5} | DLL-Revision: {6} | DLL-Header-Revision: {7}"
                      + Environment.NewLine + "ConnectionIniFilename = {8}", //Display properties
                    Username, SystemInfo.CurrentUserCount, SystemInfo.LicenceUserCount, SystemInfo.PatchlevelDB, SystemInfo.PatchlevelApplication, SystemInfo.Version, SystemInfo.Revision, XTAPI.XTC_REVISION, SystemInfo.ConnectionIniFilename, ProjectName);
            } else {
                lbStatus.Text = "XTAPI.DLL loaded. Not connected to database.";
                // An empty name keeps the login rule below consistent, although every button
                // needing a connection is already off here.
                Username.Clear();
            }

            //We enable/disable controls depending on the connection status to the database        
            btnConnect.Enabled = XTAPI.XTDatabaseIsConnected() == 0;
            btnDisconnect.Enabled = XTAPI.XTDatabaseIsConnected() != 0;
            // An empty current user name is taken to mean "connected but not logged in". Login is
            // offered only then, and Logout is its exact complement while connected.
            btnLogin.Enabled = btnDisconnect.Enabled && Username.ToString().Equals("");
            btnLogout.Enabled = btnDisconnect.Enabled && !btnLogin.Enabled; //not connected OR not logged-in
            btnGetClients.Enabled = btnDisconnect.Enabled;
            btnGetProjects.Enabled = btnDisconnect.Enabled;
            btnGetUsers.Enabled = btnDisconnect.Enabled;
            btnGetTimes.Enabled = btnDisconnect.Enabled;
            btnGetTasks.Enabled = btnDisconnect.Enabled;
            //Button states on clients
            btnClientNew.Enabled = btnDisconnect.Enabled;
            // These enable states are what keep the edit, delete and add handlers from running
            // without a selection. Those handlers read SelectedItems[0] without checking Count, so
            // any new per-record button needs the same selection condition.
            btnClientEdit.Enabled = lvClients.SelectedIndices.Count > 0 && btnDisconnect.Enabled;
            btnClientDelete.Enabled = btnClientEdit.Enabled;
            btnClientAddContact.Enabled = btnClientEdit.Enabled;
            btnClientAddProject.Enabled = btnClientEdit.Enabled;
            //Button states on projects        
            btnProjectNew.Enabled = btnDisconnect.Enabled;
            btnProjectEdit.Enabled = lvProjects.SelectedIndices.Count > 0 && btnDisconnect.Enabled;
            btnProjectDelete.Enabled = btnProjectEdit.Enabled;
            btnProjectGetSet.Enabled = btnProjectEdit.Enabled;
            //Button states on user      
            btnUserNew.Enabled = btnDisconnect.Enabled;
            btnUserEdit.Enabled = lvUsers.SelectedIndices.Count > 0 && btnDisconnect.Enabled;
            btnUserDelete.Enabled = btnUserEdit.Enabled;
            //Button states on timestamp        
            btnTimestampNew.Enabled = btnDisconnect.Enabled;
            btnTimestampEdit.Enabled = lvTimes.SelectedIndices.Count > 0 && btnDisconnect.Enabled;
            btnTimestampDelete.Enabled = btnTimestampEdit.Enabled;
            //Button states on task
            btnTaskNew.Enabled = btnDisconnect.Enabled && lvProjects.SelectedIndices.Count > 0 && lvUsers.SelectedIndices.Count > 0;
            btnTaskEdit.Enabled = lvTasks.SelectedIndices.Count > 0 && btnDisconnect.Enabled;
            btnTaskDelete.Enabled = btnTaskEdit.Enabled;
            btnGetSetTaskdata.Enabled = btnTaskEdit.Enabled;
            //Button states on control
            btnStartProject.Enabled = btnDisconnect.Enabled && lvProjects.SelectedIndices.Count > 0;
            // Stop and Pause are enabled only when XTCurrentUserGetRunningProjectNr wrote back a
            // non-empty number, meaning a timer is running for the current user.
            btnStopProject.Enabled = btnDisconnect.Enabled && !ProjectNr.ToString().Equals("");
            btnPauseProject.Enabled = btnStopProject.Enabled;

            //Display structure sizes
            lbSizeOfClient.Text = string.Format("sizeof(XTClientdata)= {0} bytes", System.Runtime.InteropServices.Marshal.SizeOf(typeof(XTAPI.XTClientdata)));
            lbSizeOfProject.Text = string.Format("sizeof(XTProjectdata)= {0} bytes", System.Runtime.InteropServices.Marshal.SizeOf(typeof(XTAPI.XTProjectdata)));
            lbSizeOfUser.Text = string.Format("sizeof(XTUserdata)= {0} bytes", System.Runtime.InteropServices.Marshal.SizeOf(typeof(XTAPI.XTUserdata)));
            lbSizeOfTimestamp.Text = string.Format("sizeof(XTTimestampdata)= {0} bytes", System.Runtime.InteropServices.Marshal.SizeOf(typeof(XTAPI.XTTimestampdata)));
            lbSizeOfTask.Text = string.Format("sizeof(XTTododata)= {0} bytes", System.Runtime.InteropServices.Marshal.SizeOf(typeof(XTAPI.XTTododata)));
        }
        #endregion

        #region "Direct Database access"
        private void ReadDirectData() {
            System.Text.StringBuilder SQLConnectionString = new System.Text.StringBuilder(2000);
            string SQLString;
            string ConnectionString = "";

            // The connection string comes from the DLL, so this only gives a usable string after a
            // successful connect. It is then used unchanged for OLE DB.
            XTAPI.XTDatabaseGetConnectionString(SQLConnectionString);
            ConnectionString = SQLConnectionString.ToString();

            SQLString = "select * from times"; //Open Times for demo
            // Any failure while building, opening or filling is shown as the full exception text,
            // and the grid keeps whatever it showed before. DisplayStatus still runs afterwards.
            try {
                //Build OLEDB-Connection
                using (System.Data.OleDb.OleDbConnection MyConnection = new System.Data.OleDb.OleDbConnection(ConnectionString))
                using (System.Data.OleDb.OleDbCommand MyCommand = new System.Data.OleDb.OleDbCommand(SQLString, MyConnection))
                using (System.Data.OleDb.OleDbDataAdapter MyAdapter = new System.Data.OleDb.OleDbDataAdapter(MyCommand)) {
                    System.Data.DataSet MyDataset = new System.Data.DataSet();
                    MyConnection.Open();
                    MyAdapter.Fill(MyDataset, "times");
                    // The DataSet is new on each call, so Tables[0] is the "times" table just filled.
                    dbgrSQL.DataSource = MyDataset.Tables[0];
                }
            } catch (System.Exception ex) {
                MessageBox.Show(ex.ToString());
            }
            DisplayStatus();
        }
        #endregion

        #region "Reading of data"
        /// <summary>
        /// Selecting a tab reloads its list. Mono raises a tab page's Enter at every focus change
        /// inside the page, which reloaded the list under a selection before its buttons could use it.
        /// </summary>
        private void TabControl_SelectedIndexChanged(object sender, System.EventArgs e) {
            if (TabControl.SelectedTab == tsClients) btnGetClients_Click(sender, e);
            if (TabControl.SelectedTab == tsProjects) btnGetProjects_Click(sender, e);
            if (TabControl.SelectedTab == tsUsers) btnGetUsers_Click(sender, e);
            if (TabControl.SelectedTab == tsTimestamps) btnGetTimes_Click(sender, e);
            if (TabControl.SelectedTab == tsTasks) btnGetTasks_Click(sender, e);
        }

        /// <summary>
        /// Every list keeps the record GUID, token 1, as the item Text. All the detail, edit,
        /// delete and task handlers read SelectedItems[0].Text back as that key, so the first
        /// column must stay the GUID.
        /// </summary>
        private void btnGetClients_Click(object sender, System.EventArgs e) { //GetClients as >LIST<
            System.Text.StringBuilder ClientList = new System.Text.StringBuilder(100000);
            System.Collections.Generic.List<string> Clients = new System.Collections.Generic.List<string>();
            // The list is cleared before the call, so a failed call leaves it empty.
            lvClients.Items.Clear();
            lvClients_SelectedIndexChanged(sender, e); // Mono's Items.Clear() raises no SelectedIndexChanged, Windows does
            if (XTAPI.XTClientGetList(ref ClientList) != 0) { //Get Clientdata
                Clients = XTAPI.XTBuildStringlistFromString(ClientList.ToString()); //Build the list for displaying
                foreach (var Client in Clients) {
                    ListViewItem Item = new ListViewItem(XTAPI.XTGetToken(Client, 1), 0); //Return first value as GUID
                    Item.SubItems.Add(XTAPI.XTGetToken(Client, 2)); //Return second value as Clientname
                    lvClients.Items.Add(Item);
                }
                DisplayStatus();
            }
        }

        private void btnGetProjects_Click(object sender, System.EventArgs e) { //GetProjects as >LIST<
            System.Text.StringBuilder ProjectList = new System.Text.StringBuilder(1000000);
            System.Collections.Generic.List<string> Projects = new System.Collections.Generic.List<string>();
            lvProjects.Items.Clear();
            lvClients_SelectedIndexChanged(sender, e); // Mono's Items.Clear() raises no SelectedIndexChanged, Windows does
            if (XTAPI.XTProjectGetList(ref ProjectList, "", "", "") != 0) { //Get Projects
                // The same token layout as clients applies: GUID first, then the name.
                Projects = XTAPI.XTBuildStringlistFromString(ProjectList.ToString()); //Build the list for displaying
                foreach (var Project in Projects) {
                    ListViewItem Item = new ListViewItem(XTAPI.XTGetToken(Project, 1), 0); //Return first value as GUID
                    Item.SubItems.Add(XTAPI.XTGetToken(Project, 2)); //Return second value as Projectname
                    lvProjects.Items.Add(Item);
                }
                DisplayStatus();
            }
        }

        private void btnGetUsers_Click(object sender, System.EventArgs e) { //GetUsers as >LIST<
            System.Text.StringBuilder UserList = new System.Text.StringBuilder(1000000);
            System.Collections.Generic.List<string> Users = new System.Collections.Generic.List<string>();
            lvUsers.Items.Clear();
            lvClients_SelectedIndexChanged(sender, e); // Mono's Items.Clear() raises no SelectedIndexChanged, Windows does
            if (XTAPI.XTUserGetList(ref UserList) != 0) { //Get Users
                Users = XTAPI.XTBuildStringlistFromString(UserList.ToString()); //Build the list for displaying
                foreach (var User in Users) {
                    ListViewItem Item = new ListViewItem(XTAPI.XTGetToken(User, 1), 0); //Return first value as GUID
                    // Tokens 2 and 3 are joined with one space into the single User name column.
                    Item.SubItems.Add(XTAPI.XTGetToken(User, 2) + " " + XTAPI.XTGetToken(User, 3)); //Return second and third value as User
                    lvUsers.Items.Add(Item);
                }
                DisplayStatus();
            }
        }

        private void btnGetTimes_Click(object sender, System.EventArgs e) { //GetTimestamps as >LIST<
            System.IntPtr TimestampList = System.IntPtr.Zero;
            System.Collections.Generic.List<string> Timestamps = new System.Collections.Generic.List<string>();
            XTAPI.SYSTEMTIME st; XTAPI.SYSTEMTIME ft;
            st = default(XTAPI.SYSTEMTIME); ft = default(XTAPI.SYSTEMTIME); //For demo we initialize with zero
            lvTimes.Items.Clear();
            lvClients_SelectedIndexChanged(sender, e); // Mono's Items.Clear() raises no SelectedIndexChanged, Windows does
            if (XTAPI.XTTimestampGetList(ref TimestampList, "", "", "", "", -1, st, ft) != 0) { //Get Timestamps
                Timestamps = XTAPI.XTBuildStringlistFromString(System.Runtime.InteropServices.Marshal.PtrToStringAnsi(TimestampList)); //Build the list for displaying
                XTAPI.XTFreeString(ref TimestampList); //The list is the DLL's own text
                foreach (var Timestamp in Timestamps) {
                    ListViewItem Item = new ListViewItem(XTAPI.XTGetToken(Timestamp, 1), 0); //Return first value as GUID
                    // Token positions count from 1, so 5, 6 and 7 are the fifth to seventh fields
                    // of each record. Their values are joined as "from - till = minutes min".
                    Item.SubItems.Add(XTAPI.XTGetToken(Timestamp, 5) + " - " + XTAPI.XTGetToken(Timestamp, 6) + " = " + XTAPI.XTGetToken(Timestamp, 7) + " min"); //Return 5/6/7 as From/Till
                    lvTimes.Items.Add(Item);
                }
                DisplayStatus();
            }
        }

        private void btnGetTasks_Click(object sender, System.EventArgs e) { //GetTasks as >LIST<
            System.Text.StringBuilder TaskList = new System.Text.StringBuilder(10000000);
            System.Collections.Generic.List<string> Tasks = new System.Collections.Generic.List<string>();
            XTAPI.SYSTEMTIME st; XTAPI.SYSTEMTIME ft;
            st = default(XTAPI.SYSTEMTIME); ft = default(XTAPI.SYSTEMTIME); //For demo we initialize with zero
            lvTasks.Items.Clear();
            lvClients_SelectedIndexChanged(sender, e); // Mono's Items.Clear() raises no SelectedIndexChanged, Windows does
            if (XTAPI.XTTaskGetList(ref TaskList, "", "", "", -1, st, ft) != 0) { //Get tasks
                Tasks = XTAPI.XTBuildStringlistFromString(TaskList.ToString()); //Build the list for displaying
                foreach (var Task in Tasks) {
                    ListViewItem Item = new ListViewItem(XTAPI.XTGetToken(Task, 1), 0); //Return first value as GUID
                    // Token 11, counted from 1, fills the Subject column.
                    Item.SubItems.Add(XTAPI.XTGetToken(Task, 11)); //Return 11th value as subject
                    lvTasks.Items.Add(Item);
                }
                DisplayStatus();
            }
        }
        #endregion

        #region "Logging in/out"
        //Connecting to a SQL database on any server
        private void btnConnectMSSQL_Click(object sender, System.EventArgs e) {
            // Each value is asked for in turn. Cancelling one leaves it empty, and the connect
            // call is still made with all four. DisplayStatus then shows whether a connection
            // exists.
            string SQLServer = Microsoft.VisualBasic.Interaction.InputBox("Servername:", "", "", -1, -1);
            string SQLDatabase = Microsoft.VisualBasic.Interaction.InputBox("Databasename:", "", "", -1, -1);
            string SQLLogin, SQLPass;
            SQLLogin = Microsoft.VisualBasic.Interaction.InputBox("Username:", "", "", -1, -1);
            SQLPass = Microsoft.VisualBasic.Interaction.InputBox("Password:", "", "", -1, -1);
            XTAPI.XTDatabaseConnectMSSQL(SQLServer, SQLDatabase, SQLLogin, SQLPass, XTAPI.XTC_TRUE, XTAPI.XTC_TRUE, XTAPI.XTC_FALSE, XTAPI.XTC_TRUE);
            DisplayStatus();
        }

        /// <summary>
        /// Login happens only if the selection dialog returns a user, and it uses the chosen GUID.
        /// </summary>
        private void btnLogin_Click(object sender, EventArgs e) {
            System.Text.StringBuilder userguid = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (XTAPI.XTSelectUser(userguid, "", "Mitarbeiter für Login wählen", "Bitte wählen Sie einen Mitarbeiter für den Sie sich einloggen wollen.") != 0) {
                XTAPI.XTLoginByUserNr(userguid.ToString(), XTAPI.XTC_TRUE);
                DisplayStatus();
            }
        }

        private void btnLogout_Click(object sender, EventArgs e) {
            XTAPI.XTLogout();
            DisplayStatus();
        }
        #endregion

        #region "List/Getdata-Views"
        /// <summary>
        /// One handler serves SelectedIndexChanged on all five list views, so any selection change
        /// rebuilds all five detail boxes, not just the one that changed. It ends with
        /// DisplayStatus so the per-list buttons follow the new selection.
        /// </summary>
        private void lvClients_SelectedIndexChanged(object sender, System.EventArgs e) {
            string ClientGUID; //Guid of client
            XTAPI.XTClientdata Client = default(XTAPI.XTClientdata); //Structure for Client-Data
            XTAPI.XTProjectdata Project = default(XTAPI.XTProjectdata); //Structure for Project-Data            
            XTAPI.XTUserdata User = default(XTAPI.XTUserdata); //Structure for User-Data
            XTAPI.XTTimestampdata Timestamp = default(XTAPI.XTTimestampdata); //Structure for Timestamp-Data
            XTAPI.XTTododata Task = default(XTAPI.XTTododata); //Structure for task-data

            memClientdata.Text = "";
            //Display client data        
            if (lvClients.SelectedIndices.Count > 0) {
                // The Text of the selected item is the client GUID, as stored by
                // btnGetClients_Click.
                ClientGUID = lvClients.SelectedItems[0].Text;
                if (XTAPI.XTClientGetData(ClientGUID, ref Client) != 0) { //Success                    
                    memClientdata.Text = string.Format("Client Name = {0}" + Environment.NewLine + "ClientId = {1}", Client.clientname.ToString(), Client.clientid);
                }
            }
            //Display project data
            memProjectdata.Text = "";
            if (lvProjects.SelectedIndices.Count > 0) {
                if (XTAPI.XTProjectGetData(lvProjects.SelectedItems[0].Text, ref Project) != 0) { //Success
                    memProjectdata.Text = string.Format("Project name = {0}" + Environment.NewLine + "Projectnumber = {1}", Project.projectname.ToString(), Project.projectnumber.ToString());
                }
            }

            memuserdata.Text = "";
            //Display user data          
            if (lvUsers.SelectedIndices.Count > 0) {
                if (XTAPI.XTUserGetData(lvUsers.SelectedItems[0].Text, ref User) != 0) { //Success
                    memuserdata.Text = string.Format("User name = {0}" + Environment.NewLine + "Pers.No. = {1}", User.loginname.ToString(), User.persnr);
                }
            }

            memTimestampdata.Text = "";
            if (lvTimes.SelectedIndices.Count > 0) {
                if (XTAPI.XTTimestampGetData(lvTimes.SelectedItems[0].Text, ref Timestamp) != 0) {
                    memTimestampdata.Text = string.Format("Times_Nr = {0}" + Environment.NewLine + "Minutesneeded = {1}" + Environment.NewLine + "State = {2}" + Environment.NewLine + "Manualentry = {3}" + Environment.NewLine + "Comment = {4}" + Environment.NewLine,
                        Timestamp.times_nr.ToString(), Timestamp.minutesneeded, Timestamp.state, Timestamp.manualentry, Timestamp.comment.ToString());
                }
            }

            memTaskdata.Text = "";
            if (lvTasks.SelectedIndices.Count > 0) {
                if (XTAPI.XTTaskGetData(lvTasks.SelectedItems[0].Text, ref Task) != 0) {
                    memTaskdata.Text = string.Format("Todo_Nr = {0}" + Environment.NewLine + "Subject = {1}" + Environment.NewLine + "Text = {2}" + Environment.NewLine + "MinutesEstimated = {3}"
                        + Environment.NewLine + "TaskState = {4}" + Environment.NewLine + "TaskstateComment = {5}" + Environment.NewLine,
                        Task.todo_nr.ToString(), Task.subject.ToString(), Task.text.ToString(), Task.minutesestimated.ToString(), Task.taskstate.ToString(), Task.taskstatecomment.ToString());
                }
            }

            DisplayStatus();
        }
        #endregion

        #region "Selection dialogs/other Functions"
        private void btnSelectUser_Click(object sender, System.EventArgs e) { //Select user and return some user data
            System.Text.StringBuilder UserName = new System.Text.StringBuilder(80);
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            // A non-zero return means the dialog gave back a GUID, and only then is the name
            // looked up.
            if (XTAPI.XTSelectUser(UserGUID, "", "", "") != 0) { //User pressed OK, else canceled Dialog
                XTAPI.XTUserGetName(UserName, UserGUID.ToString(), XTAPI.XTC_TRUE); //Return First_Lastname                
                lbSelectUsername.Text = UserName.ToString();
                DisplayStatus();
            }
        }

        private void btnSelectClient_Click(object sender, System.EventArgs e) { //Select client and return some client data
            System.Text.StringBuilder ClientName = new System.Text.StringBuilder(80);
            System.Text.StringBuilder ClientGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (XTAPI.XTSelectClient(ClientGUID, "", "", "") != 0) { //user pressed OK, else canceled Dialog
                XTAPI.XTClientGetName(ClientName, ClientGUID.ToString());
                lbSelectClientname.Text = ClientName.ToString();
                DisplayStatus();
            }
        }

        private void btnSelectProject_Click(object sender, System.EventArgs e) { //Select project and return some project data
            System.Text.StringBuilder ProjectName = new System.Text.StringBuilder(255);
            System.Text.StringBuilder ClientGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            System.Text.StringBuilder ProjectGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (XTAPI.XTSelectProject(ProjectGUID, UserGUID, ClientGUID, "", "", "") != 0) { //user pressed OK, else canceled Dialog
                XTAPI.XTProjectGetName(ProjectName, ProjectGUID.ToString(), XTAPI.XTC_TRUE); //Return Of_projectnumber                
                lbSelectProjectname.Text = ProjectName.ToString();
                DisplayStatus();
            }
        }

        private void btnFindUser_Click(object sender, System.EventArgs e) { //Find user by personel number
            string sPersNr = Microsoft.VisualBasic.Interaction.InputBox("PersNr:", "", "", -1, -1);
            System.Text.StringBuilder UserName = new System.Text.StringBuilder(80);
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            // An empty entry returns early. This includes a cancelled InputBox, which returns an
            // empty string.
            if (sPersNr.Equals("")) return;
            if (!Int32.TryParse(sPersNr, out int nPersNr)) return;
            if (XTAPI.XTFindUserGUIDByNr(UserGUID, nPersNr) != 0) { //user pressed OK, else canceled Dialog
                XTAPI.XTUserGetName(UserName, UserGUID.ToString(), XTAPI.XTC_TRUE); //Return First_Lastname                
                lbFindUsername.Text = UserName.ToString();
                DisplayStatus();
            }
        }

        private void btnFindProject_Click(object sender, System.EventArgs e) { //Find project by project number
            string sProjectNumber = Microsoft.VisualBasic.Interaction.InputBox("Projektnummer:", "", "", -1, -1);
            System.Text.StringBuilder ProjectName = new System.Text.StringBuilder(255);
            System.Text.StringBuilder ProjectGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (sProjectNumber.Equals("")) return;
            if (XTAPI.XTFindProjectGUIDByNr(ProjectGUID, sProjectNumber) != 0) { //user pressed OK, else canceled Dialog
                XTAPI.XTProjectGetName(ProjectName, ProjectGUID.ToString(), XTAPI.XTC_TRUE); //Return Of_projectnumber                
                lbFindProjectname.Text = ProjectName.ToString();
                DisplayStatus();
            }
        }

        private void btnFindClient_Click(object sender, System.EventArgs e) { //Find client by customer number
            string sCustomerNr = Microsoft.VisualBasic.Interaction.InputBox("Kundennummer:", "", "", -1, -1);
            System.Text.StringBuilder ClientName = new System.Text.StringBuilder(255);
            System.Text.StringBuilder ClientGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (sCustomerNr.Equals("")) return;
            if (!System.Int32.TryParse(sCustomerNr, out int nCustomerNr)) return;
            if (XTAPI.XTFindClientGUIDByNr(ClientGUID, nCustomerNr) != 0) { //user pressed OK, else canceled Dialog
                XTAPI.XTClientGetName(ClientName, ClientGUID.ToString());
                lbFindClientname.Text = ClientName.ToString();
                DisplayStatus();
            }
        }

        private void btnCalcTimestampTotal_Click(object sender, EventArgs e) {
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            XTAPI.SYSTEMTIME st; //From
            st = default(XTAPI.SYSTEMTIME); //zero
            if (XTAPI.XTSelectUser(UserGUID, "", "", "") != 0) { //User pressed OK, else canceled Dialog
                // The total is computed for the chosen user only, with all other filters left
                // empty and both times zeroed.
                int nMinutesNeeded = XTAPI.XTCalcTotalMinutes(UserGUID.ToString(), "", "", "", -1, st, default(XTAPI.SYSTEMTIME));
                lbMinutesNeeded.Text = (nMinutesNeeded / 60.0).ToString() + " Stunden"; //As we store minutes we need to divide by 60 so display hours
                DisplayStatus();
            }
        }

        private void btnRecalcProjectTotals_Click(object sender, EventArgs e) {
            // Projects are reloaded only when the recalculation succeeds.
            if (XTAPI.XTRecalcProjectTotalsAll("") != 0) btnGetProjects_Click(btnGetProjects, e);
        }
        #endregion

        #region "New etc."

        private void btnClientNew_Click(object sender, System.EventArgs e) {
            System.Text.StringBuilder ResultGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            // The list is reloaded only when the dialog reports success; the new GUID in
            // ResultGUID is not read.
            if (XTAPI.XTDialogClientNew(ResultGUID) != 0) btnGetClients_Click(btnGetClients, e);
        }

        private void btnClientDelete_Click(object sender, System.EventArgs e) {
            // The GUID is read before the confirmation. A "No" answer leaves the record and the
            // list untouched.
            string ClientGUID = lvClients.SelectedItems[0].Text;
            if (MessageBox.Show("Ausgewählten Kunden wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                if (XTAPI.XTClientDelete(ClientGUID) != 0) btnGetClients_Click(btnGetClients, e);
            }
        }

        private void btnClientEdit_Click(object sender, System.EventArgs e) {
            string ClientGUID = lvClients.SelectedItems[0].Text;
            if (XTAPI.XTDialogClientEdit(ClientGUID) != 0) btnGetClients_Click(btnGetClients, e);
        }

        private void btnProjectNew_Click(object sender, System.EventArgs e) {
            System.Text.StringBuilder ResultGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (XTAPI.XTDialogProjectNew(ResultGUID, "", "") != 0) btnGetProjects_Click(btnGetProjects, e);
        }

        private void btnProjectDelete_Click(object sender, System.EventArgs e) {
            if (MessageBox.Show("Ausgewähltes Projekt wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, 
                MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                if (XTAPI.XTProjectDelete(lvProjects.SelectedItems[0].Text) != 0) btnGetProjects_Click(btnGetProjects, e);
            }
        }

        private void btnProjectEdit_Click(object sender, System.EventArgs e) {
            if (XTAPI.XTDialogProjectEdit(lvProjects.SelectedItems[0].Text) != 0) btnGetProjects_Click(btnGetProjects, e);
        }

        private void btnProjectGetSet_Click(object sender, System.EventArgs e) {
            XTAPI.XTProjectdata Project;
            Project = default(XTAPI.XTProjectdata);
            if (XTAPI.XTProjectGetData(lvProjects.SelectedItems[0].Text, ref Project) != 0) {
                // The other fields keep the values XTProjectGetData filled in; only these three
                // are overwritten before writing back.
                Project.blinking = XTAPI.XTC_TRUE;
                Project.addtimestampmode = 2;
                // Each run appends again, so "Alpha" becomes "Alpha - Changed" and then "Alpha -
                // Changed - Changed".
                Project.projectname = Project.projectname + " - Changed"; //Warning! Projectname must be unique else fails
                // The result of XTProjectSetData is not checked, and the list is reloaded either
                // way.
                XTAPI.XTProjectSetData(ref Project);
                btnGetProjects_Click(btnGetTimes, e);
            }
        }

        private void btnUserNew_Click(object sender, System.EventArgs e) {
            System.Text.StringBuilder ResultGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (XTAPI.XTDialogUserNew(ResultGUID, "NewUser") != 0) btnGetUsers_Click(btnGetUsers, e); //Login set to NewUser automatically (could lead to double login if 2 clients such as this running)
        }

        private void btnUserDelete_Click(object sender, System.EventArgs e) {
            if (MessageBox.Show("Ausgewählten Benutzer wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, 
                MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                if (XTAPI.XTUserDelete(lvUsers.SelectedItems[0].Text) != 0) btnGetUsers_Click(btnGetUsers, e);
            }
        }

        private void btnUserEdit_Click(object sender, System.EventArgs e) {
            if (XTAPI.XTDialogUserEdit(lvUsers.SelectedItems[0].Text) != 0) btnGetUsers_Click(btnGetUsers, e);
        }

        private void btnTimestampNew_Click(object sender, System.EventArgs e) {
            if (XTAPI.XTDialogTimestampManualEntry("", "") != 0) btnGetTimes_Click(btnGetTimes, e);
        }

        private void btnTimestampDelete_Click(object sender, System.EventArgs e) {
            string TimeGUID = lvTimes.SelectedItems[0].Text;
            if (MessageBox.Show("Ausgewählten Zeitstempel wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, 
                MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                if (XTAPI.XTTimestampDelete(TimeGUID) != 0) btnGetTimes_Click(btnGetTimes, e);
            }
        }

        private void btnTimestampEdit_Click(object sender, System.EventArgs e) {
            string TimeGUID = lvTimes.SelectedItems[0].Text;
            if (XTAPI.XTDialogTimestampEdit(TimeGUID) != 0) btnGetTimes_Click(btnGetTimes, e);
        }

        private void btnClientAddContact_Click(object sender, EventArgs e) {
            System.Text.StringBuilder ContactGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            string ClientGUID = lvClients.SelectedItems[0].Text;
            // The new contact's id is returned in ContactGUID. It is then read back, changed and
            // written with XTClientContactSetData, so the changes go to the record just added.
            if (XTAPI.XTClientContactAdd(ContactGUID, ClientGUID, "TESTLASTNAME", "TESTFIRSTNAME", "TESTKONTAKT", XTAPI.XTC_ContactType_Contact) != 0) {
                XTAPI.XTClientContactdata ContactData;
                ContactData = default(XTAPI.XTClientContactdata);
                if (XTAPI.XTClientContactGetData(ContactGUID.ToString(), ref ContactData) != 0) {
                    ContactData.lastname = ContactData.lastname + " changed";
                    ContactData.title = "Dr.";
                    ContactData.contacttype = XTAPI.XTC_ContactType_Invoice;
                    ContactData.active = XTAPI.XTC_TRUE;
                    XTAPI.XTClientContactSetData(ref ContactData);
                    // The edit dialog works on the client still selected in lvClients, which is
                    // where the contact was added.
                    btnClientEdit_Click(btnClientEdit, e); //We call into edit dialog to see contact added/changed
                }
            }
        }

        private void btnClientAddProject_Click(object sender, EventArgs e) {
            System.Text.StringBuilder ProjectGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            string ClientGUID = lvClients.SelectedItems[0].Text;
            // The project is created under the selected client. The GUID returned in ProjectGUID
            // is the one used for the user assignment and the later get/set.
            if (XTAPI.XTProjectAdd(ProjectGUID, "TESTPROJECTNAME", ClientGUID, null) != 0) {
                XTAPI.XTSelectUser(UserGUID, null, "Suche", "Mitarbeiter"); //Let the user pick the person to assign
                if (XTAPI.XTUserAssignProject(UserGUID.ToString(), ProjectGUID.ToString(), null) != 0) {
                    XTAPI.XTProjectdata ProjectData;
                    ProjectData = default(XTAPI.XTProjectdata);
                    if (XTAPI.XTProjectGetData(ProjectGUID.ToString(), ref ProjectData) != 0) {
                        ProjectData.projectname = ProjectData.projectname + " changed";
                        ProjectData.progress = 50;
                        ProjectData.teamproject = XTAPI.XTC_TRUE;
                        ProjectData.hastimeaccount = XTAPI.XTC_TRUE;
                        // incharge_nr is given the GUID string returned by the user selection
                        // dialog.
                        ProjectData.incharge_nr = UserGUID.ToString();
                        XTAPI.XTProjectSetData(ref ProjectData);
                        btnClientEdit_Click(btnClientEdit, e);      //We call into edit dialog to see project added/changed
                    }
                }
            }
        }

        private void btnTaskEdit_Click(object sender, EventArgs e) {
            // Unlike the other edit handlers, this one checks the selection itself, so it does
            // nothing when no task is selected.
            if (lvTasks.SelectedIndices.Count > 0) {
                string TaskGUID = lvTasks.SelectedItems[0].Text;
                if (XTAPI.XTDialogTaskEdit(TaskGUID) != 0) btnGetTasks_Click(btnGetTasks, e);
            }
        }

        private void btnTaskDelete_Click(object sender, EventArgs e) {
            string TaskGUID = lvTasks.SelectedItems[0].Text;
            if (MessageBox.Show("Ausgewählte Aufgabe wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, 
                MessageBoxDefaultButton.Button1) == DialogResult.Yes) {
                if (XTAPI.XTTaskDelete(TaskGUID) != 0) btnGetTasks_Click(btnGetTasks, e);
            }
        }

        private void btnTaskNew_Click(object sender, EventArgs e) {
            System.Text.StringBuilder ResultGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH);
            if (lvProjects.SelectedIndices.Count > 0 && lvUsers.SelectedIndices.Count > 0) { //We need a project and a user selected            
                string ProjectGUID = lvProjects.SelectedItems[0].Text;
                string UserGUID = lvUsers.SelectedItems[0].Text;
                if (XTAPI.XTDialogTaskNew(ResultGUID, UserGUID, ProjectGUID) != 0) btnGetTasks_Click(btnGetTasks, e);
            }
        }

        private void btnGetSetTaskdata_Click(object sender, EventArgs e) { //Get/Set Task               
            if (lvTasks.SelectedIndices.Count > 0) {
                XTAPI.XTTododata Taskdata;
                Taskdata = default(XTAPI.XTTododata); //Defaultvalues
                if (XTAPI.XTTaskGetData(lvTasks.SelectedItems[0].Text, ref Taskdata) != 0) {
                    Taskdata.taskstate = XTAPI.XTC_Taskstate_InProgress;
                    Taskdata.taskstatecomment = "This is a Test";
                    Taskdata.minutesestimated = 154;
                    // A failed write shows an error. A successful one calls the shared selection
                    // handler so the task details box shows the values just written.
                    if (XTAPI.XTTaskSetData(ref Taskdata) == 0) MessageBox.Show("Error writing task.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);
                    else lvClients_SelectedIndexChanged(sender, e);
                } else MessageBox.Show("Task not found.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1);
            }
        }

        /// <summary>
        /// A user is created and then updated through a get/set round trip. lvUsers is not reloaded
        /// here.
        /// </summary>
        private void btnUserAdd_Click(object sender, EventArgs e) {
            System.Text.StringBuilder UserGUID = new System.Text.StringBuilder(XTAPI.GUID_LENGTH); //detect new user               
            if (XTAPI.XTUserAdd(UserGUID, "TESTUSER", "Max", "Muster") != 0) { //Write new user succeeded                   
                XTAPI.XTUserdata Userdata;
                Userdata = default(XTAPI.XTUserdata); //Defaultvalues
                if (XTAPI.XTUserGetData(UserGUID.ToString(), ref Userdata) != 0) {
                    Userdata.firstname = Userdata.firstname + " changed";
                    Userdata.costcenter = "12345";
                    XTAPI.XTUserSetData(ref Userdata); //Write it back
                }
            }
        }

        /// <summary>
        /// Only start passes a project GUID; stop and pause send an empty string. DisplayStatus
        /// runs afterwards so Stop and Pause follow the running project.
        /// </summary>
        private void btnStartProject_Click(object sender, EventArgs e) {
            if (lvProjects.SelectedIndices.Count > 0) {
                XTAPI.XTSendCommand(XTAPI.XTCMD_START, lvProjects.SelectedItems[0].Text); //Start selected projec
                DisplayStatus();
            }
        }

        private void btnStopProject_Click(object sender, EventArgs e) {
            XTAPI.XTSendCommand(XTAPI.XTCMD_STOP, ""); //Stop timer from curent project
            DisplayStatus();
        }

        private void btnPauseProject_Click(object sender, EventArgs e) {
            XTAPI.XTSendCommand(XTAPI.XTCMD_PAUSE, ""); //Pause timer from curent project
            DisplayStatus();
        }
        #endregion
    }
}
