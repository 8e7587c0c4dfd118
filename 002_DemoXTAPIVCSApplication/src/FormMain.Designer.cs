using System;
using System.Windows.Forms;
namespace DemoXTAPIVCSApplication {
    public partial class FormMain : System.Windows.Forms.Form {
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        internal System.Windows.Forms.FlowLayoutPanel FlowLayoutPanel3;
        internal System.Windows.Forms.Button btnConnect;
        internal System.Windows.Forms.Button btnConnectMSSQL;
        internal System.Windows.Forms.Button btnDisconnect;
        internal System.Windows.Forms.Button btnLogin;
        internal System.Windows.Forms.Button btnLogout;
        internal System.Windows.Forms.Button btnGetClients;
        internal System.Windows.Forms.Button btnGetProjects;
        internal System.Windows.Forms.Button btnGetUsers;
        internal System.Windows.Forms.Button btnGetTimes;
        internal System.Windows.Forms.GroupBox gbStatus;
        internal System.Windows.Forms.Label lbStatus;
        internal System.Windows.Forms.TabControl TabControl;
        internal System.Windows.Forms.TabPage tsClients;
        internal System.Windows.Forms.GroupBox gbClientdata;
        internal System.Windows.Forms.TextBox memClientdata;
        internal System.Windows.Forms.FlowLayoutPanel paButtonsClient;
        internal System.Windows.Forms.Button btnClientNew;
        internal System.Windows.Forms.Button btnClientDelete;
        internal System.Windows.Forms.Button btnClientEdit;
        internal System.Windows.Forms.ListView lvClients;
        internal System.Windows.Forms.ColumnHeader chClientID;
        internal System.Windows.Forms.ColumnHeader chClientname;
        internal System.Windows.Forms.TabPage tsProjects;
        internal System.Windows.Forms.GroupBox gbProjectdata;
        internal System.Windows.Forms.TextBox memProjectdata;
        internal System.Windows.Forms.FlowLayoutPanel FlowLayoutPanel1;
        internal System.Windows.Forms.Button btnProjectNew;
        internal System.Windows.Forms.Button btnProjectDelete;
        internal System.Windows.Forms.Button btnProjectEdit;
        internal System.Windows.Forms.Button btnProjectGetSet;
        internal System.Windows.Forms.ListView lvProjects;
        internal System.Windows.Forms.ColumnHeader ColumnHeader1;
        internal System.Windows.Forms.ColumnHeader ColumnHeader2;
        internal System.Windows.Forms.TabPage tsUsers;
        internal System.Windows.Forms.GroupBox gbUserdata;
        internal System.Windows.Forms.TextBox memuserdata;
        internal System.Windows.Forms.FlowLayoutPanel FlowLayoutPanel2;
        internal System.Windows.Forms.Button btnUserNew;
        internal System.Windows.Forms.Button btnUserDelete;
        internal System.Windows.Forms.Button btnUserEdit;
        internal System.Windows.Forms.ListView lvUsers;
        internal System.Windows.Forms.ColumnHeader ColumnHeader3;
        internal System.Windows.Forms.ColumnHeader ColumnHeader4;
        internal System.Windows.Forms.TabPage tsTimestamps;
        internal System.Windows.Forms.FlowLayoutPanel FlowLayoutPanel4;
        internal System.Windows.Forms.Button btnTimestampNew;
        internal System.Windows.Forms.Button btnTimestampDelete;
        internal System.Windows.Forms.Button btnTimestampEdit;
        internal System.Windows.Forms.GroupBox gbTimes;
        internal System.Windows.Forms.TextBox memTimestampdata;
        internal System.Windows.Forms.ListView lvTimes;
        internal System.Windows.Forms.ColumnHeader ColumnHeader5;
        internal System.Windows.Forms.ColumnHeader ColumnHeader6;
        internal System.Windows.Forms.TabPage tsFunctions;
        internal System.Windows.Forms.GroupBox GroupBox2;
        internal System.Windows.Forms.Label lbFindProjectname;
        internal System.Windows.Forms.Button btnFindProject;
        internal System.Windows.Forms.Label lbFindClientname;
        internal System.Windows.Forms.Button btnFindClient;
        internal System.Windows.Forms.Label lbFindUsername;
        internal System.Windows.Forms.Button btnFindUser;
        internal System.Windows.Forms.GroupBox GroupBox1;
        internal System.Windows.Forms.Label lbSelectProjectname;
        internal System.Windows.Forms.Button btnSelectProject;
        internal System.Windows.Forms.Label lbSelectClientname;
        internal System.Windows.Forms.Button btnSelectClient;
        internal System.Windows.Forms.Label lbSelectUsername;
        internal System.Windows.Forms.Button btnSelectUser;
        internal System.Windows.Forms.GroupBox gbCalc;
        internal System.Windows.Forms.Button btnRecalcProjectTotals;
        internal System.Windows.Forms.Label lbMinutesNeeded;
        internal System.Windows.Forms.Button btnCalcTimestampTotal;
        internal System.Windows.Forms.TabPage tsADO;
        internal System.Windows.Forms.Label lbOLEDB_Demo;
        internal System.Windows.Forms.DataGridView dbgrSQL;
        internal System.Windows.Forms.Button btnClientAddContact;
        private System.Windows.Forms.TabPage tsTasks;
        internal System.Windows.Forms.FlowLayoutPanel flowLayoutPanel5;
        internal System.Windows.Forms.Button btnTaskNew;
        internal System.Windows.Forms.Button btnTaskDelete;
        internal System.Windows.Forms.Button btnTaskEdit;
        internal System.Windows.Forms.GroupBox gbTasks;
        internal System.Windows.Forms.TextBox memTaskdata;
        internal System.Windows.Forms.ListView lvTasks;
        internal System.Windows.Forms.ColumnHeader columnHeader7;
        internal System.Windows.Forms.ColumnHeader columnHeader8;
        internal System.Windows.Forms.Button btnGetTasks;
        internal System.Windows.Forms.Button btnGetSetTaskdata;
        internal System.Windows.Forms.Button btnClientAddProject;
        internal System.Windows.Forms.Button btnUserAdd;
        internal System.Windows.Forms.Button btnStartProject;
        internal System.Windows.Forms.Button btnStopProject;
        internal System.Windows.Forms.Button btnPauseProject;
        internal System.Windows.Forms.Label lbSizeOfClient;
        internal System.Windows.Forms.Label lbSizeOfProject;
        internal System.Windows.Forms.Label lbSizeOfUser;
        internal System.Windows.Forms.Label lbSizeOfTimestamp;
        internal System.Windows.Forms.Label lbSizeOfTask;
        ////Required by the Windows Form Designer
        private System.ComponentModel.IContainer components = null;
        ////NOTE: The following procedure is required by the Windows Form Designer
        ////It can be modified using the Windows Form Designer.  
        ////Do not modify it using the code editor.
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent() {
            this.FlowLayoutPanel3 = new System.Windows.Forms.FlowLayoutPanel();
            this.btnConnect = new System.Windows.Forms.Button();
            this.btnConnectMSSQL = new System.Windows.Forms.Button();
            this.btnDisconnect = new System.Windows.Forms.Button();
            this.btnLogin = new System.Windows.Forms.Button();
            this.btnLogout = new System.Windows.Forms.Button();
            this.btnGetClients = new System.Windows.Forms.Button();
            this.btnGetProjects = new System.Windows.Forms.Button();
            this.btnGetUsers = new System.Windows.Forms.Button();
            this.btnGetTimes = new System.Windows.Forms.Button();
            this.btnGetTasks = new System.Windows.Forms.Button();
            this.btnStartProject = new System.Windows.Forms.Button();
            this.btnStopProject = new System.Windows.Forms.Button();
            this.btnPauseProject = new System.Windows.Forms.Button();
            this.gbStatus = new System.Windows.Forms.GroupBox();
            this.lbStatus = new System.Windows.Forms.Label();
            this.TabControl = new System.Windows.Forms.TabControl();
            this.tsClients = new System.Windows.Forms.TabPage();
            this.gbClientdata = new System.Windows.Forms.GroupBox();
            this.memClientdata = new System.Windows.Forms.TextBox();
            this.paButtonsClient = new System.Windows.Forms.FlowLayoutPanel();
            this.btnClientNew = new System.Windows.Forms.Button();
            this.btnClientDelete = new System.Windows.Forms.Button();
            this.btnClientEdit = new System.Windows.Forms.Button();
            this.btnClientAddContact = new System.Windows.Forms.Button();
            this.btnClientAddProject = new System.Windows.Forms.Button();
            this.lvClients = new System.Windows.Forms.ListView();
            this.chClientID = new System.Windows.Forms.ColumnHeader();
            this.chClientname = new System.Windows.Forms.ColumnHeader();
            this.tsProjects = new System.Windows.Forms.TabPage();
            this.gbProjectdata = new System.Windows.Forms.GroupBox();
            this.memProjectdata = new System.Windows.Forms.TextBox();
            this.FlowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.btnProjectNew = new System.Windows.Forms.Button();
            this.btnProjectDelete = new System.Windows.Forms.Button();
            this.btnProjectEdit = new System.Windows.Forms.Button();
            this.btnProjectGetSet = new System.Windows.Forms.Button();
            this.lvProjects = new System.Windows.Forms.ListView();
            this.ColumnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.tsUsers = new System.Windows.Forms.TabPage();
            this.gbUserdata = new System.Windows.Forms.GroupBox();
            this.memuserdata = new System.Windows.Forms.TextBox();
            this.FlowLayoutPanel2 = new System.Windows.Forms.FlowLayoutPanel();
            this.btnUserNew = new System.Windows.Forms.Button();
            this.btnUserDelete = new System.Windows.Forms.Button();
            this.btnUserEdit = new System.Windows.Forms.Button();
            this.btnUserAdd = new System.Windows.Forms.Button();
            this.lvUsers = new System.Windows.Forms.ListView();
            this.ColumnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.tsTimestamps = new System.Windows.Forms.TabPage();
            this.FlowLayoutPanel4 = new System.Windows.Forms.FlowLayoutPanel();
            this.btnTimestampNew = new System.Windows.Forms.Button();
            this.btnTimestampDelete = new System.Windows.Forms.Button();
            this.btnTimestampEdit = new System.Windows.Forms.Button();
            this.gbTimes = new System.Windows.Forms.GroupBox();
            this.memTimestampdata = new System.Windows.Forms.TextBox();
            this.lvTimes = new System.Windows.Forms.ListView();
            this.ColumnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.ColumnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.tsTasks = new System.Windows.Forms.TabPage();
            this.flowLayoutPanel5 = new System.Windows.Forms.FlowLayoutPanel();
            this.btnTaskNew = new System.Windows.Forms.Button();
            this.btnTaskDelete = new System.Windows.Forms.Button();
            this.btnTaskEdit = new System.Windows.Forms.Button();
            this.btnGetSetTaskdata = new System.Windows.Forms.Button();
            this.gbTasks = new System.Windows.Forms.GroupBox();
            this.memTaskdata = new System.Windows.Forms.TextBox();
            this.lvTasks = new System.Windows.Forms.ListView();
            this.columnHeader7 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
            this.tsFunctions = new System.Windows.Forms.TabPage();
            this.GroupBox2 = new System.Windows.Forms.GroupBox();
            this.lbFindProjectname = new System.Windows.Forms.Label();
            this.btnFindProject = new System.Windows.Forms.Button();
            this.lbFindClientname = new System.Windows.Forms.Label();
            this.btnFindClient = new System.Windows.Forms.Button();
            this.lbFindUsername = new System.Windows.Forms.Label();
            this.btnFindUser = new System.Windows.Forms.Button();
            this.GroupBox1 = new System.Windows.Forms.GroupBox();
            this.lbSelectProjectname = new System.Windows.Forms.Label();
            this.btnSelectProject = new System.Windows.Forms.Button();
            this.lbSelectClientname = new System.Windows.Forms.Label();
            this.btnSelectClient = new System.Windows.Forms.Button();
            this.lbSelectUsername = new System.Windows.Forms.Label();
            this.btnSelectUser = new System.Windows.Forms.Button();
            this.gbCalc = new System.Windows.Forms.GroupBox();
            this.btnRecalcProjectTotals = new System.Windows.Forms.Button();
            this.lbMinutesNeeded = new System.Windows.Forms.Label();
            this.btnCalcTimestampTotal = new System.Windows.Forms.Button();
            this.tsADO = new System.Windows.Forms.TabPage();
            this.lbOLEDB_Demo = new System.Windows.Forms.Label();
            this.dbgrSQL = new System.Windows.Forms.DataGridView();
            this.lbSizeOfClient = new System.Windows.Forms.Label();
            this.lbSizeOfProject = new System.Windows.Forms.Label();
            this.lbSizeOfUser = new System.Windows.Forms.Label();
            this.lbSizeOfTimestamp = new System.Windows.Forms.Label();
            this.lbSizeOfTask = new System.Windows.Forms.Label();
            this.FlowLayoutPanel3.SuspendLayout();
            this.gbStatus.SuspendLayout();
            this.TabControl.SuspendLayout();
            this.tsClients.SuspendLayout();
            this.gbClientdata.SuspendLayout();
            this.paButtonsClient.SuspendLayout();
            this.tsProjects.SuspendLayout();
            this.gbProjectdata.SuspendLayout();
            this.FlowLayoutPanel1.SuspendLayout();
            this.tsUsers.SuspendLayout();
            this.gbUserdata.SuspendLayout();
            this.FlowLayoutPanel2.SuspendLayout();
            this.tsTimestamps.SuspendLayout();
            this.FlowLayoutPanel4.SuspendLayout();
            this.gbTimes.SuspendLayout();
            this.tsTasks.SuspendLayout();
            this.flowLayoutPanel5.SuspendLayout();
            this.gbTasks.SuspendLayout();
            this.tsFunctions.SuspendLayout();
            this.GroupBox2.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.gbCalc.SuspendLayout();
            this.tsADO.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dbgrSQL)).BeginInit();
            this.SuspendLayout();
            //
            //FlowLayoutPanel3
            //
            this.FlowLayoutPanel3.Controls.Add(this.btnConnect);
            this.FlowLayoutPanel3.Controls.Add(this.btnConnectMSSQL);
            this.FlowLayoutPanel3.Controls.Add(this.btnDisconnect);
            this.FlowLayoutPanel3.Controls.Add(this.btnLogin);
            this.FlowLayoutPanel3.Controls.Add(this.btnLogout);
            this.FlowLayoutPanel3.Controls.Add(this.btnGetClients);
            this.FlowLayoutPanel3.Controls.Add(this.btnGetProjects);
            this.FlowLayoutPanel3.Controls.Add(this.btnGetUsers);
            this.FlowLayoutPanel3.Controls.Add(this.btnGetTimes);
            this.FlowLayoutPanel3.Controls.Add(this.btnGetTasks);
            this.FlowLayoutPanel3.Controls.Add(this.btnStartProject);
            this.FlowLayoutPanel3.Controls.Add(this.btnStopProject);
            this.FlowLayoutPanel3.Controls.Add(this.btnPauseProject);
            this.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Right;
            this.FlowLayoutPanel3.Location = new System.Drawing.Point(632, 0);
            this.FlowLayoutPanel3.Name = "FlowLayoutPanel3";
            this.FlowLayoutPanel3.Padding = new System.Windows.Forms.Padding(0, 8, 0, 0);
            this.FlowLayoutPanel3.Size = new System.Drawing.Size(113, 569);
            this.FlowLayoutPanel3.TabIndex = 18;
            //
            //btnConnect
            //
            this.btnConnect.Location = new System.Drawing.Point(3, 11);
            this.btnConnect.Name = "btnConnect";
            this.btnConnect.Size = new System.Drawing.Size(98, 23);
            this.btnConnect.TabIndex = 18;
            this.btnConnect.Text = "Connect";
            this.btnConnect.UseVisualStyleBackColor = true;
            this.btnConnect.Click += new System.EventHandler(this.btnConnect_Click);
            //
            //btnConnectMSSQL
            //
            this.btnConnectMSSQL.Location = new System.Drawing.Point(3, 40);
            this.btnConnectMSSQL.Name = "btnConnectMSSQL";
            this.btnConnectMSSQL.Size = new System.Drawing.Size(98, 23);
            this.btnConnectMSSQL.TabIndex = 25;
            this.btnConnectMSSQL.Text = "Connect MSSQL";
            this.btnConnectMSSQL.UseVisualStyleBackColor = true;
            this.btnConnectMSSQL.Click += new System.EventHandler(this.btnConnectMSSQL_Click);
            //
            //btnDisconnect
            //
            this.btnDisconnect.Location = new System.Drawing.Point(3, 69);
            this.btnDisconnect.Name = "btnDisconnect";
            this.btnDisconnect.Size = new System.Drawing.Size(98, 23);
            this.btnDisconnect.TabIndex = 19;
            this.btnDisconnect.Text = "Disconnect";
            this.btnDisconnect.UseVisualStyleBackColor = true;
            this.btnDisconnect.Click += new System.EventHandler(this.btnDisconnect_Click);
            //
            //btnLogin
            //
            this.btnLogin.Location = new System.Drawing.Point(3, 98);
            this.btnLogin.Name = "btnLogin";
            this.btnLogin.Size = new System.Drawing.Size(98, 23);
            this.btnLogin.TabIndex = 23;
            this.btnLogin.Text = "Login";
            this.btnLogin.UseVisualStyleBackColor = true;
            this.btnLogin.Click += new System.EventHandler(this.btnLogin_Click);
            //
            //btnLogout
            //
            this.btnLogout.Location = new System.Drawing.Point(3, 127);
            this.btnLogout.Name = "btnLogout";
            this.btnLogout.Size = new System.Drawing.Size(98, 23);
            this.btnLogout.TabIndex = 24;
            this.btnLogout.Text = "Logout";
            this.btnLogout.UseVisualStyleBackColor = true;
            this.btnLogout.Click += new System.EventHandler(this.btnLogout_Click);
            //
            //btnGetClients
            //
            this.btnGetClients.Location = new System.Drawing.Point(3, 156);
            this.btnGetClients.Name = "btnGetClients";
            this.btnGetClients.Size = new System.Drawing.Size(98, 23);
            this.btnGetClients.TabIndex = 20;
            this.btnGetClients.Text = "GetClients";
            this.btnGetClients.UseVisualStyleBackColor = true;
            this.btnGetClients.Click += new System.EventHandler(this.btnGetClients_Click);
            //
            //btnGetProjects
            //
            this.btnGetProjects.Location = new System.Drawing.Point(3, 185);
            this.btnGetProjects.Name = "btnGetProjects";
            this.btnGetProjects.Size = new System.Drawing.Size(98, 23);
            this.btnGetProjects.TabIndex = 21;
            this.btnGetProjects.Text = "GetProjects";
            this.btnGetProjects.UseVisualStyleBackColor = true;
            this.btnGetProjects.Click += new System.EventHandler(this.btnGetProjects_Click);
            //
            //btnGetUsers
            //
            this.btnGetUsers.Location = new System.Drawing.Point(3, 214);
            this.btnGetUsers.Name = "btnGetUsers";
            this.btnGetUsers.Size = new System.Drawing.Size(98, 23);
            this.btnGetUsers.TabIndex = 22;
            this.btnGetUsers.Text = "GetUsers";
            this.btnGetUsers.UseVisualStyleBackColor = true;
            this.btnGetUsers.Click += new System.EventHandler(this.btnGetUsers_Click);
            //
            //btnGetTimes
            //
            this.btnGetTimes.Location = new System.Drawing.Point(3, 243);
            this.btnGetTimes.Name = "btnGetTimes";
            this.btnGetTimes.Size = new System.Drawing.Size(98, 23);
            this.btnGetTimes.TabIndex = 26;
            this.btnGetTimes.Text = "GetTimes";
            this.btnGetTimes.UseVisualStyleBackColor = true;
            this.btnGetTimes.Click += new System.EventHandler(this.btnGetTimes_Click);
            //
            //btnGetTasks
            //
            this.btnGetTasks.Location = new System.Drawing.Point(3, 272);
            this.btnGetTasks.Name = "btnGetTasks";
            this.btnGetTasks.Size = new System.Drawing.Size(98, 23);
            this.btnGetTasks.TabIndex = 27;
            this.btnGetTasks.Text = "GetTasks";
            this.btnGetTasks.UseVisualStyleBackColor = true;
            this.btnGetTasks.Click += new System.EventHandler(this.btnGetTasks_Click);
            //
            //btnStartProject
            //
            this.btnStartProject.Location = new System.Drawing.Point(3, 308);
            this.btnStartProject.Margin = new System.Windows.Forms.Padding(3, 10, 3, 3);
            this.btnStartProject.Name = "btnStartProject";
            this.btnStartProject.Size = new System.Drawing.Size(98, 23);
            this.btnStartProject.TabIndex = 28;
            this.btnStartProject.Text = "Start Project";
            this.btnStartProject.UseVisualStyleBackColor = true;
            this.btnStartProject.Click += new System.EventHandler(this.btnStartProject_Click);
            //
            //btnStopProject
            //
            this.btnStopProject.Location = new System.Drawing.Point(3, 337);
            this.btnStopProject.Name = "btnStopProject";
            this.btnStopProject.Size = new System.Drawing.Size(98, 23);
            this.btnStopProject.TabIndex = 29;
            this.btnStopProject.Text = "Stop Project";
            this.btnStopProject.UseVisualStyleBackColor = true;
            this.btnStopProject.Click += new System.EventHandler(this.btnStopProject_Click);
            //
            //btnPauseProject
            //
            this.btnPauseProject.Location = new System.Drawing.Point(3, 366);
            this.btnPauseProject.Name = "btnPauseProject";
            this.btnPauseProject.Size = new System.Drawing.Size(98, 23);
            this.btnPauseProject.TabIndex = 30;
            this.btnPauseProject.Text = "Pause Project";
            this.btnPauseProject.UseVisualStyleBackColor = true;
            this.btnPauseProject.Click += new System.EventHandler(this.btnPauseProject_Click);
            //
            //gbStatus
            //
            this.gbStatus.Anchor = (((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
            this.gbStatus.Controls.Add(this.lbStatus);
            this.gbStatus.Location = new System.Drawing.Point(1, 474);
            this.gbStatus.Name = "gbStatus";
            this.gbStatus.Size = new System.Drawing.Size(625, 95);
            this.gbStatus.TabIndex = 20;
            this.gbStatus.TabStop = false;
            this.gbStatus.Text = "Status";
            //
            //lbStatus
            //
            this.lbStatus.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lbStatus.AutoSize = true;
            this.lbStatus.Location = new System.Drawing.Point(9, 16);
            this.lbStatus.Name = "lbStatus";
            this.lbStatus.Size = new System.Drawing.Size(37, 13);
            this.lbStatus.TabIndex = 0;
            this.lbStatus.Text = "Status";
            //
            //TabControl
            //
            this.TabControl.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.TabControl.Controls.Add(this.tsClients);
            this.TabControl.Controls.Add(this.tsProjects);
            this.TabControl.Controls.Add(this.tsUsers);
            this.TabControl.Controls.Add(this.tsTimestamps);
            this.TabControl.Controls.Add(this.tsTasks);
            this.TabControl.Controls.Add(this.tsFunctions);
            this.TabControl.Controls.Add(this.tsADO);
            this.TabControl.Location = new System.Drawing.Point(1, 1);
            this.TabControl.Name = "TabControl";
            this.TabControl.SelectedIndex = 0;
            this.TabControl.Size = new System.Drawing.Size(629, 471);
            this.TabControl.TabIndex = 19;
            this.TabControl.SelectedIndexChanged += new System.EventHandler(this.TabControl_SelectedIndexChanged);
            //
            //tsClients
            //
            this.tsClients.Controls.Add(this.gbClientdata);
            this.tsClients.Controls.Add(this.paButtonsClient);
            this.tsClients.Controls.Add(this.lvClients);
            this.tsClients.Location = new System.Drawing.Point(4, 22);
            this.tsClients.Name = "tsClients";
            this.tsClients.Padding = new System.Windows.Forms.Padding(3);
            this.tsClients.Size = new System.Drawing.Size(621, 445);
            this.tsClients.TabIndex = 0;
            this.tsClients.Text = "Clients";
            this.tsClients.UseVisualStyleBackColor = true;
            //
            //gbClientdata
            //
            this.gbClientdata.Controls.Add(this.memClientdata);
            this.gbClientdata.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.gbClientdata.Location = new System.Drawing.Point(3, 331);
            this.gbClientdata.Name = "gbClientdata";
            this.gbClientdata.Padding = new System.Windows.Forms.Padding(6, 3, 6, 6);
            this.gbClientdata.Size = new System.Drawing.Size(615, 81);
            this.gbClientdata.TabIndex = 2;
            this.gbClientdata.TabStop = false;
            this.gbClientdata.Text = "Client data";
            //
            //memClientdata
            //
            this.memClientdata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.memClientdata.Location = new System.Drawing.Point(6, 16);
            this.memClientdata.Multiline = true;
            this.memClientdata.Name = "memClientdata";
            this.memClientdata.Size = new System.Drawing.Size(603, 59);
            this.memClientdata.TabIndex = 0;
            //
            //paButtonsClient
            //
            this.paButtonsClient.Controls.Add(this.btnClientNew);
            this.paButtonsClient.Controls.Add(this.btnClientDelete);
            this.paButtonsClient.Controls.Add(this.btnClientEdit);
            this.paButtonsClient.Controls.Add(this.btnClientAddContact);
            this.paButtonsClient.Controls.Add(this.btnClientAddProject);
            this.paButtonsClient.Controls.Add(this.lbSizeOfClient);
            this.paButtonsClient.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.paButtonsClient.Location = new System.Drawing.Point(3, 412);
            this.paButtonsClient.Name = "paButtonsClient";
            this.paButtonsClient.Size = new System.Drawing.Size(615, 30);
            this.paButtonsClient.TabIndex = 1;
            //
            //btnClientNew
            //
            this.btnClientNew.Location = new System.Drawing.Point(3, 3);
            this.btnClientNew.Name = "btnClientNew";
            this.btnClientNew.Size = new System.Drawing.Size(75, 23);
            this.btnClientNew.TabIndex = 0;
            this.btnClientNew.Text = "New Client";
            this.btnClientNew.UseVisualStyleBackColor = true;
            this.btnClientNew.Click += new System.EventHandler(this.btnClientNew_Click);
            //
            //btnClientDelete
            //
            this.btnClientDelete.Location = new System.Drawing.Point(84, 3);
            this.btnClientDelete.Name = "btnClientDelete";
            this.btnClientDelete.Size = new System.Drawing.Size(75, 23);
            this.btnClientDelete.TabIndex = 1;
            this.btnClientDelete.Text = "Delete Client";
            this.btnClientDelete.UseVisualStyleBackColor = true;
            this.btnClientDelete.Click += new System.EventHandler(this.btnClientDelete_Click);
            //
            //btnClientEdit
            //
            this.btnClientEdit.Location = new System.Drawing.Point(165, 3);
            this.btnClientEdit.Name = "btnClientEdit";
            this.btnClientEdit.Size = new System.Drawing.Size(75, 23);
            this.btnClientEdit.TabIndex = 2;
            this.btnClientEdit.Text = "Edit Client";
            this.btnClientEdit.UseVisualStyleBackColor = true;
            this.btnClientEdit.Click += new System.EventHandler(this.btnClientEdit_Click);
            //
            //btnClientAddContact
            //
            this.btnClientAddContact.Location = new System.Drawing.Point(246, 3);
            this.btnClientAddContact.Name = "btnClientAddContact";
            this.btnClientAddContact.Size = new System.Drawing.Size(75, 23);
            this.btnClientAddContact.TabIndex = 3;
            this.btnClientAddContact.Text = "Add Contact";
            this.btnClientAddContact.UseVisualStyleBackColor = true;
            this.btnClientAddContact.Click += new System.EventHandler(this.btnClientAddContact_Click);
            //
            //btnClientAddProject
            //
            this.btnClientAddProject.Location = new System.Drawing.Point(327, 3);
            this.btnClientAddProject.Name = "btnClientAddProject";
            this.btnClientAddProject.Size = new System.Drawing.Size(75, 23);
            this.btnClientAddProject.TabIndex = 4;
            this.btnClientAddProject.Text = "Add Project";
            this.btnClientAddProject.UseVisualStyleBackColor = true;
            this.btnClientAddProject.Click += new System.EventHandler(this.btnClientAddProject_Click);
            //
            //lvClients
            //
            this.lvClients.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lvClients.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.chClientID,
				this.chClientname
			});
            this.lvClients.FullRowSelect = true;
            this.lvClients.GridLines = true;
            this.lvClients.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvClients.HideSelection = false;
            this.lvClients.Location = new System.Drawing.Point(3, 3);
            this.lvClients.Name = "lvClients";
            this.lvClients.Size = new System.Drawing.Size(612, 310);
            this.lvClients.TabIndex = 0;
            this.lvClients.UseCompatibleStateImageBehavior = false;
            this.lvClients.View = System.Windows.Forms.View.Details;
            this.lvClients.SelectedIndexChanged += new System.EventHandler(this.lvClients_SelectedIndexChanged);
            //
            //chClientID
            //
            this.chClientID.Text = "Client GUID";
            this.chClientID.Width = 250;
            //
            //chClientname
            //
            this.chClientname.Text = "Client name";
            this.chClientname.Width = 294;
            //
            //tsProjects
            //
            this.tsProjects.Controls.Add(this.gbProjectdata);
            this.tsProjects.Controls.Add(this.FlowLayoutPanel1);
            this.tsProjects.Controls.Add(this.lvProjects);
            this.tsProjects.Location = new System.Drawing.Point(4, 22);
            this.tsProjects.Name = "tsProjects";
            this.tsProjects.Padding = new System.Windows.Forms.Padding(3);
            this.tsProjects.Size = new System.Drawing.Size(621, 445);
            this.tsProjects.TabIndex = 1;
            this.tsProjects.Text = "Projects";
            this.tsProjects.UseVisualStyleBackColor = true;
            //
            //gbProjectdata
            //
            this.gbProjectdata.Controls.Add(this.memProjectdata);
            this.gbProjectdata.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.gbProjectdata.Location = new System.Drawing.Point(3, 331);
            this.gbProjectdata.Name = "gbProjectdata";
            this.gbProjectdata.Padding = new System.Windows.Forms.Padding(6, 3, 6, 6);
            this.gbProjectdata.Size = new System.Drawing.Size(615, 81);
            this.gbProjectdata.TabIndex = 3;
            this.gbProjectdata.TabStop = false;
            this.gbProjectdata.Text = "Project data";
            //
            //memProjectdata
            //
            this.memProjectdata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.memProjectdata.Location = new System.Drawing.Point(6, 16);
            this.memProjectdata.Multiline = true;
            this.memProjectdata.Name = "memProjectdata";
            this.memProjectdata.Size = new System.Drawing.Size(603, 59);
            this.memProjectdata.TabIndex = 0;
            //
            //FlowLayoutPanel1
            //
            this.FlowLayoutPanel1.Controls.Add(this.btnProjectNew);
            this.FlowLayoutPanel1.Controls.Add(this.btnProjectDelete);
            this.FlowLayoutPanel1.Controls.Add(this.btnProjectEdit);
            this.FlowLayoutPanel1.Controls.Add(this.btnProjectGetSet);
            this.FlowLayoutPanel1.Controls.Add(this.lbSizeOfProject);
            this.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.FlowLayoutPanel1.Location = new System.Drawing.Point(3, 412);
            this.FlowLayoutPanel1.Name = "FlowLayoutPanel1";
            this.FlowLayoutPanel1.Size = new System.Drawing.Size(615, 30);
            this.FlowLayoutPanel1.TabIndex = 2;
            //
            //btnProjectNew
            //
            this.btnProjectNew.Location = new System.Drawing.Point(3, 3);
            this.btnProjectNew.Name = "btnProjectNew";
            this.btnProjectNew.Size = new System.Drawing.Size(75, 23);
            this.btnProjectNew.TabIndex = 0;
            this.btnProjectNew.Text = "New Project";
            this.btnProjectNew.UseVisualStyleBackColor = true;
            this.btnProjectNew.Click += new System.EventHandler(this.btnProjectNew_Click);
            //
            //btnProjectDelete
            //
            this.btnProjectDelete.Location = new System.Drawing.Point(84, 3);
            this.btnProjectDelete.Name = "btnProjectDelete";
            this.btnProjectDelete.Size = new System.Drawing.Size(84, 23);
            this.btnProjectDelete.TabIndex = 1;
            this.btnProjectDelete.Text = "Delete Project";
            this.btnProjectDelete.UseVisualStyleBackColor = true;
            this.btnProjectDelete.Click += new System.EventHandler(this.btnProjectDelete_Click);
            //
            //btnProjectEdit
            //
            this.btnProjectEdit.Location = new System.Drawing.Point(174, 3);
            this.btnProjectEdit.Name = "btnProjectEdit";
            this.btnProjectEdit.Size = new System.Drawing.Size(75, 23);
            this.btnProjectEdit.TabIndex = 2;
            this.btnProjectEdit.Text = "Edit Project";
            this.btnProjectEdit.UseVisualStyleBackColor = true;
            this.btnProjectEdit.Click += new System.EventHandler(this.btnProjectEdit_Click);
            //
            //btnProjectGetSet
            //
            this.btnProjectGetSet.Location = new System.Drawing.Point(255, 3);
            this.btnProjectGetSet.Name = "btnProjectGetSet";
            this.btnProjectGetSet.Size = new System.Drawing.Size(120, 23);
            this.btnProjectGetSet.TabIndex = 3;
            this.btnProjectGetSet.Text = "Get/Set Projectdata";
            this.btnProjectGetSet.UseVisualStyleBackColor = true;
            this.btnProjectGetSet.Click += new System.EventHandler(this.btnProjectGetSet_Click);
            //
            //lvProjects
            //
            this.lvProjects.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lvProjects.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.ColumnHeader1,
				this.ColumnHeader2
			});
            this.lvProjects.FullRowSelect = true;
            this.lvProjects.GridLines = true;
            this.lvProjects.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvProjects.HideSelection = false;
            this.lvProjects.Location = new System.Drawing.Point(5, 6);
            this.lvProjects.Name = "lvProjects";
            this.lvProjects.Size = new System.Drawing.Size(605, 321);
            this.lvProjects.TabIndex = 1;
            this.lvProjects.UseCompatibleStateImageBehavior = false;
            this.lvProjects.View = System.Windows.Forms.View.Details;
            this.lvProjects.SelectedIndexChanged += new System.EventHandler(this.lvClients_SelectedIndexChanged);
            //
            //ColumnHeader1
            //
            this.ColumnHeader1.Text = "Project GUID";
            this.ColumnHeader1.Width = 250;
            //
            //ColumnHeader2
            //
            this.ColumnHeader2.Text = "Project name";
            this.ColumnHeader2.Width = 294;
            //
            //tsUsers
            //
            this.tsUsers.Controls.Add(this.gbUserdata);
            this.tsUsers.Controls.Add(this.FlowLayoutPanel2);
            this.tsUsers.Controls.Add(this.lvUsers);
            this.tsUsers.Location = new System.Drawing.Point(4, 22);
            this.tsUsers.Name = "tsUsers";
            this.tsUsers.Padding = new System.Windows.Forms.Padding(3);
            this.tsUsers.Size = new System.Drawing.Size(621, 445);
            this.tsUsers.TabIndex = 3;
            this.tsUsers.Text = "Users";
            this.tsUsers.UseVisualStyleBackColor = true;
            //
            //gbUserdata
            //
            this.gbUserdata.Controls.Add(this.memuserdata);
            this.gbUserdata.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.gbUserdata.Location = new System.Drawing.Point(3, 331);
            this.gbUserdata.Name = "gbUserdata";
            this.gbUserdata.Padding = new System.Windows.Forms.Padding(6, 3, 6, 6);
            this.gbUserdata.Size = new System.Drawing.Size(615, 81);
            this.gbUserdata.TabIndex = 4;
            this.gbUserdata.TabStop = false;
            this.gbUserdata.Text = "User data";
            //
            //memuserdata
            //
            this.memuserdata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.memuserdata.Location = new System.Drawing.Point(6, 16);
            this.memuserdata.Multiline = true;
            this.memuserdata.Name = "memuserdata";
            this.memuserdata.Size = new System.Drawing.Size(603, 59);
            this.memuserdata.TabIndex = 0;
            //
            //FlowLayoutPanel2
            //
            this.FlowLayoutPanel2.Controls.Add(this.btnUserNew);
            this.FlowLayoutPanel2.Controls.Add(this.btnUserDelete);
            this.FlowLayoutPanel2.Controls.Add(this.btnUserEdit);
            this.FlowLayoutPanel2.Controls.Add(this.btnUserAdd);
            this.FlowLayoutPanel2.Controls.Add(this.lbSizeOfUser);
            this.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.FlowLayoutPanel2.Location = new System.Drawing.Point(3, 412);
            this.FlowLayoutPanel2.Name = "FlowLayoutPanel2";
            this.FlowLayoutPanel2.Size = new System.Drawing.Size(615, 30);
            this.FlowLayoutPanel2.TabIndex = 2;
            //
            //btnUserNew
            //
            this.btnUserNew.Location = new System.Drawing.Point(3, 3);
            this.btnUserNew.Name = "btnUserNew";
            this.btnUserNew.Size = new System.Drawing.Size(75, 23);
            this.btnUserNew.TabIndex = 0;
            this.btnUserNew.Text = "New User";
            this.btnUserNew.UseVisualStyleBackColor = true;
            this.btnUserNew.Click += new System.EventHandler(this.btnUserNew_Click);
            //
            //btnUserDelete
            //
            this.btnUserDelete.Location = new System.Drawing.Point(84, 3);
            this.btnUserDelete.Name = "btnUserDelete";
            this.btnUserDelete.Size = new System.Drawing.Size(75, 23);
            this.btnUserDelete.TabIndex = 1;
            this.btnUserDelete.Text = "Delete User";
            this.btnUserDelete.UseVisualStyleBackColor = true;
            this.btnUserDelete.Click += new System.EventHandler(this.btnUserDelete_Click);
            //
            //btnUserEdit
            //
            this.btnUserEdit.Location = new System.Drawing.Point(165, 3);
            this.btnUserEdit.Name = "btnUserEdit";
            this.btnUserEdit.Size = new System.Drawing.Size(75, 23);
            this.btnUserEdit.TabIndex = 2;
            this.btnUserEdit.Text = "Edit User";
            this.btnUserEdit.UseVisualStyleBackColor = true;
            this.btnUserEdit.Click += new System.EventHandler(this.btnUserEdit_Click);
            //
            //btnUserAdd
            //
            this.btnUserAdd.Location = new System.Drawing.Point(246, 3);
            this.btnUserAdd.Name = "btnUserAdd";
            this.btnUserAdd.Size = new System.Drawing.Size(75, 23);
            this.btnUserAdd.TabIndex = 5;
            this.btnUserAdd.Text = "Add User";
            this.btnUserAdd.UseVisualStyleBackColor = true;
            this.btnUserAdd.Click += new System.EventHandler(this.btnUserAdd_Click);
            //
            //lvUsers
            //
            this.lvUsers.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lvUsers.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.ColumnHeader3,
				this.ColumnHeader4
			});
            this.lvUsers.FullRowSelect = true;
            this.lvUsers.GridLines = true;
            this.lvUsers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvUsers.HideSelection = false;
            this.lvUsers.Location = new System.Drawing.Point(4, 6);
            this.lvUsers.Name = "lvUsers";
            this.lvUsers.Size = new System.Drawing.Size(611, 321);
            this.lvUsers.TabIndex = 1;
            this.lvUsers.UseCompatibleStateImageBehavior = false;
            this.lvUsers.View = System.Windows.Forms.View.Details;
            this.lvUsers.SelectedIndexChanged += new System.EventHandler(this.lvClients_SelectedIndexChanged);
            //
            //ColumnHeader3
            //
            this.ColumnHeader3.Text = "User GUID";
            this.ColumnHeader3.Width = 250;
            //
            //ColumnHeader4
            //
            this.ColumnHeader4.Text = "User name";
            this.ColumnHeader4.Width = 294;
            //
            //tsTimestamps
            //
            this.tsTimestamps.Controls.Add(this.FlowLayoutPanel4);
            this.tsTimestamps.Controls.Add(this.gbTimes);
            this.tsTimestamps.Controls.Add(this.lvTimes);
            this.tsTimestamps.Location = new System.Drawing.Point(4, 22);
            this.tsTimestamps.Name = "tsTimestamps";
            this.tsTimestamps.Padding = new System.Windows.Forms.Padding(3);
            this.tsTimestamps.Size = new System.Drawing.Size(621, 445);
            this.tsTimestamps.TabIndex = 5;
            this.tsTimestamps.Text = "Times";
            this.tsTimestamps.UseVisualStyleBackColor = true;
            //
            //FlowLayoutPanel4
            //
            this.FlowLayoutPanel4.Controls.Add(this.btnTimestampNew);
            this.FlowLayoutPanel4.Controls.Add(this.btnTimestampDelete);
            this.FlowLayoutPanel4.Controls.Add(this.btnTimestampEdit);
            this.FlowLayoutPanel4.Controls.Add(this.lbSizeOfTimestamp);
            this.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.FlowLayoutPanel4.Location = new System.Drawing.Point(3, 412);
            this.FlowLayoutPanel4.Name = "FlowLayoutPanel4";
            this.FlowLayoutPanel4.Size = new System.Drawing.Size(615, 30);
            this.FlowLayoutPanel4.TabIndex = 6;
            //
            //btnTimestampNew
            //
            this.btnTimestampNew.Location = new System.Drawing.Point(3, 3);
            this.btnTimestampNew.Name = "btnTimestampNew";
            this.btnTimestampNew.Size = new System.Drawing.Size(96, 23);
            this.btnTimestampNew.TabIndex = 0;
            this.btnTimestampNew.Text = "New Timestamp";
            this.btnTimestampNew.UseVisualStyleBackColor = true;
            this.btnTimestampNew.Click += new System.EventHandler(this.btnTimestampNew_Click);
            //
            //btnTimestampDelete
            //
            this.btnTimestampDelete.Location = new System.Drawing.Point(105, 3);
            this.btnTimestampDelete.Name = "btnTimestampDelete";
            this.btnTimestampDelete.Size = new System.Drawing.Size(105, 23);
            this.btnTimestampDelete.TabIndex = 1;
            this.btnTimestampDelete.Text = "Delete Timestamp";
            this.btnTimestampDelete.UseVisualStyleBackColor = true;
            this.btnTimestampDelete.Click += new System.EventHandler(this.btnTimestampDelete_Click);
            //
            //btnTimestampEdit
            //
            this.btnTimestampEdit.Location = new System.Drawing.Point(216, 3);
            this.btnTimestampEdit.Name = "btnTimestampEdit";
            this.btnTimestampEdit.Size = new System.Drawing.Size(94, 23);
            this.btnTimestampEdit.TabIndex = 2;
            this.btnTimestampEdit.Text = "Edit Timestamp";
            this.btnTimestampEdit.UseVisualStyleBackColor = true;
            this.btnTimestampEdit.Click += new System.EventHandler(this.btnTimestampEdit_Click);
            //
            //gbTimes
            //
            this.gbTimes.Controls.Add(this.memTimestampdata);
            this.gbTimes.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gbTimes.Location = new System.Drawing.Point(3, 289);
            this.gbTimes.Name = "gbTimes";
            this.gbTimes.Padding = new System.Windows.Forms.Padding(6, 3, 6, 6);
            this.gbTimes.Size = new System.Drawing.Size(615, 153);
            this.gbTimes.TabIndex = 5;
            this.gbTimes.TabStop = false;
            this.gbTimes.Text = "Timestamp data";
            //
            //memTimestampdata
            //
            this.memTimestampdata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.memTimestampdata.Location = new System.Drawing.Point(6, 16);
            this.memTimestampdata.Multiline = true;
            this.memTimestampdata.Name = "memTimestampdata";
            this.memTimestampdata.Size = new System.Drawing.Size(603, 131);
            this.memTimestampdata.TabIndex = 0;
            //
            //lvTimes
            //
            this.lvTimes.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.ColumnHeader5,
				this.ColumnHeader6
			});
            this.lvTimes.Dock = System.Windows.Forms.DockStyle.Top;
            this.lvTimes.FullRowSelect = true;
            this.lvTimes.GridLines = true;
            this.lvTimes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvTimes.HideSelection = false;
            this.lvTimes.Location = new System.Drawing.Point(3, 3);
            this.lvTimes.Name = "lvTimes";
            this.lvTimes.Size = new System.Drawing.Size(615, 286);
            this.lvTimes.TabIndex = 4;
            this.lvTimes.UseCompatibleStateImageBehavior = false;
            this.lvTimes.View = System.Windows.Forms.View.Details;
            this.lvTimes.SelectedIndexChanged += new System.EventHandler(this.lvClients_SelectedIndexChanged);
            //
            //ColumnHeader5
            //
            this.ColumnHeader5.Text = "Times GUID";
            this.ColumnHeader5.Width = 250;
            //
            //ColumnHeader6
            //
            this.ColumnHeader6.Text = "From/Till/Minutes";
            this.ColumnHeader6.Width = 294;
            //
            //tsTasks
            //
            this.tsTasks.Controls.Add(this.flowLayoutPanel5);
            this.tsTasks.Controls.Add(this.gbTasks);
            this.tsTasks.Controls.Add(this.lvTasks);
            this.tsTasks.Location = new System.Drawing.Point(4, 22);
            this.tsTasks.Name = "tsTasks";
            this.tsTasks.Padding = new System.Windows.Forms.Padding(3);
            this.tsTasks.Size = new System.Drawing.Size(621, 445);
            this.tsTasks.TabIndex = 6;
            this.tsTasks.Text = "Tasks";
            this.tsTasks.UseVisualStyleBackColor = true;
            //
            //flowLayoutPanel5
            //
            this.flowLayoutPanel5.Controls.Add(this.btnTaskNew);
            this.flowLayoutPanel5.Controls.Add(this.btnTaskDelete);
            this.flowLayoutPanel5.Controls.Add(this.btnTaskEdit);
            this.flowLayoutPanel5.Controls.Add(this.btnGetSetTaskdata);
            this.flowLayoutPanel5.Controls.Add(this.lbSizeOfTask);
            this.flowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.flowLayoutPanel5.Location = new System.Drawing.Point(3, 412);
            this.flowLayoutPanel5.Name = "flowLayoutPanel5";
            this.flowLayoutPanel5.Size = new System.Drawing.Size(615, 30);
            this.flowLayoutPanel5.TabIndex = 7;
            //
            //btnTaskNew
            //
            this.btnTaskNew.Location = new System.Drawing.Point(3, 3);
            this.btnTaskNew.Name = "btnTaskNew";
            this.btnTaskNew.Size = new System.Drawing.Size(96, 23);
            this.btnTaskNew.TabIndex = 0;
            this.btnTaskNew.Text = "New Task";
            this.btnTaskNew.UseVisualStyleBackColor = true;
            this.btnTaskNew.Click += new System.EventHandler(this.btnTaskNew_Click);
            //
            //btnTaskDelete
            //
            this.btnTaskDelete.Location = new System.Drawing.Point(105, 3);
            this.btnTaskDelete.Name = "btnTaskDelete";
            this.btnTaskDelete.Size = new System.Drawing.Size(105, 23);
            this.btnTaskDelete.TabIndex = 1;
            this.btnTaskDelete.Text = "Delete Task";
            this.btnTaskDelete.UseVisualStyleBackColor = true;
            this.btnTaskDelete.Click += new System.EventHandler(this.btnTaskDelete_Click);
            //
            //btnTaskEdit
            //
            this.btnTaskEdit.Location = new System.Drawing.Point(216, 3);
            this.btnTaskEdit.Name = "btnTaskEdit";
            this.btnTaskEdit.Size = new System.Drawing.Size(94, 23);
            this.btnTaskEdit.TabIndex = 2;
            this.btnTaskEdit.Text = "Edit Task";
            this.btnTaskEdit.UseVisualStyleBackColor = true;
            this.btnTaskEdit.Click += new System.EventHandler(this.btnTaskEdit_Click);
            //
            //btnGetSetTaskdata
            //
            this.btnGetSetTaskdata.Location = new System.Drawing.Point(316, 3);
            this.btnGetSetTaskdata.Name = "btnGetSetTaskdata";
            this.btnGetSetTaskdata.Size = new System.Drawing.Size(120, 23);
            this.btnGetSetTaskdata.TabIndex = 4;
            this.btnGetSetTaskdata.Text = "Get/Set Taskdata";
            this.btnGetSetTaskdata.UseVisualStyleBackColor = true;
            this.btnGetSetTaskdata.Click += new System.EventHandler(this.btnGetSetTaskdata_Click);
            //
            //gbTasks
            //
            this.gbTasks.Controls.Add(this.memTaskdata);
            this.gbTasks.Dock = System.Windows.Forms.DockStyle.Fill;
            this.gbTasks.Location = new System.Drawing.Point(3, 289);
            this.gbTasks.Name = "gbTasks";
            this.gbTasks.Padding = new System.Windows.Forms.Padding(6, 3, 6, 6);
            this.gbTasks.Size = new System.Drawing.Size(615, 153);
            this.gbTasks.TabIndex = 6;
            this.gbTasks.TabStop = false;
            this.gbTasks.Text = "Task data";
            //
            //memTaskdata
            //
            this.memTaskdata.Dock = System.Windows.Forms.DockStyle.Fill;
            this.memTaskdata.Location = new System.Drawing.Point(6, 16);
            this.memTaskdata.Multiline = true;
            this.memTaskdata.Name = "memTaskdata";
            this.memTaskdata.Size = new System.Drawing.Size(603, 131);
            this.memTaskdata.TabIndex = 0;
            //
            //lvTasks
            //
            this.lvTasks.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.columnHeader7,
				this.columnHeader8
			});
            this.lvTasks.Dock = System.Windows.Forms.DockStyle.Top;
            this.lvTasks.FullRowSelect = true;
            this.lvTasks.GridLines = true;
            this.lvTasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvTasks.HideSelection = false;
            this.lvTasks.Location = new System.Drawing.Point(3, 3);
            this.lvTasks.Name = "lvTasks";
            this.lvTasks.Size = new System.Drawing.Size(615, 286);
            this.lvTasks.TabIndex = 5;
            this.lvTasks.UseCompatibleStateImageBehavior = false;
            this.lvTasks.View = System.Windows.Forms.View.Details;
            this.lvTasks.SelectedIndexChanged += new System.EventHandler(this.lvClients_SelectedIndexChanged);
            //
            //columnHeader7
            //
            this.columnHeader7.Text = "Task GUID";
            this.columnHeader7.Width = 250;
            //
            //columnHeader8
            //
            this.columnHeader8.Text = "Subject";
            this.columnHeader8.Width = 347;
            //
            //tsFunctions
            //
            this.tsFunctions.Controls.Add(this.GroupBox2);
            this.tsFunctions.Controls.Add(this.GroupBox1);
            this.tsFunctions.Controls.Add(this.gbCalc);
            this.tsFunctions.Location = new System.Drawing.Point(4, 22);
            this.tsFunctions.Name = "tsFunctions";
            this.tsFunctions.Padding = new System.Windows.Forms.Padding(3);
            this.tsFunctions.Size = new System.Drawing.Size(621, 445);
            this.tsFunctions.TabIndex = 2;
            this.tsFunctions.Text = "Other Functions";
            this.tsFunctions.UseVisualStyleBackColor = true;
            //
            //GroupBox2
            //
            this.GroupBox2.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
            this.GroupBox2.Controls.Add(this.lbFindProjectname);
            this.GroupBox2.Controls.Add(this.btnFindProject);
            this.GroupBox2.Controls.Add(this.lbFindClientname);
            this.GroupBox2.Controls.Add(this.btnFindClient);
            this.GroupBox2.Controls.Add(this.lbFindUsername);
            this.GroupBox2.Controls.Add(this.btnFindUser);
            this.GroupBox2.Location = new System.Drawing.Point(15, 256);
            this.GroupBox2.Name = "GroupBox2";
            this.GroupBox2.Size = new System.Drawing.Size(579, 119);
            this.GroupBox2.TabIndex = 2;
            this.GroupBox2.TabStop = false;
            this.GroupBox2.Text = "Find";
            //
            //lbFindProjectname
            //
            this.lbFindProjectname.AutoSize = true;
            this.lbFindProjectname.Location = new System.Drawing.Point(130, 82);
            this.lbFindProjectname.Name = "lbFindProjectname";
            this.lbFindProjectname.Size = new System.Drawing.Size(66, 13);
            this.lbFindProjectname.TabIndex = 11;
            this.lbFindProjectname.Text = "Projectname";
            //
            //btnFindProject
            //
            this.btnFindProject.Location = new System.Drawing.Point(21, 77);
            this.btnFindProject.Name = "btnFindProject";
            this.btnFindProject.Size = new System.Drawing.Size(88, 23);
            this.btnFindProject.TabIndex = 10;
            this.btnFindProject.Text = "Find Project";
            this.btnFindProject.UseVisualStyleBackColor = true;
            this.btnFindProject.Click += new System.EventHandler(this.btnFindProject_Click);
            //
            //lbFindClientname
            //
            this.lbFindClientname.AutoSize = true;
            this.lbFindClientname.Location = new System.Drawing.Point(130, 53);
            this.lbFindClientname.Name = "lbFindClientname";
            this.lbFindClientname.Size = new System.Drawing.Size(59, 13);
            this.lbFindClientname.TabIndex = 9;
            this.lbFindClientname.Text = "Clientname";
            //
            //btnFindClient
            //
            this.btnFindClient.Location = new System.Drawing.Point(21, 48);
            this.btnFindClient.Name = "btnFindClient";
            this.btnFindClient.Size = new System.Drawing.Size(88, 23);
            this.btnFindClient.TabIndex = 8;
            this.btnFindClient.Text = "Find Client";
            this.btnFindClient.UseVisualStyleBackColor = true;
            this.btnFindClient.Click += new System.EventHandler(this.btnFindClient_Click);
            //
            //lbFindUsername
            //
            this.lbFindUsername.AutoSize = true;
            this.lbFindUsername.Location = new System.Drawing.Point(130, 24);
            this.lbFindUsername.Name = "lbFindUsername";
            this.lbFindUsername.Size = new System.Drawing.Size(55, 13);
            this.lbFindUsername.TabIndex = 7;
            this.lbFindUsername.Text = "Username";
            //
            //btnFindUser
            //
            this.btnFindUser.Location = new System.Drawing.Point(21, 19);
            this.btnFindUser.Name = "btnFindUser";
            this.btnFindUser.Size = new System.Drawing.Size(88, 23);
            this.btnFindUser.TabIndex = 6;
            this.btnFindUser.Text = "Find User";
            this.btnFindUser.UseVisualStyleBackColor = true;
            this.btnFindUser.Click += new System.EventHandler(this.btnFindUser_Click);
            //
            //GroupBox1
            //
            this.GroupBox1.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
            this.GroupBox1.Controls.Add(this.lbSelectProjectname);
            this.GroupBox1.Controls.Add(this.btnSelectProject);
            this.GroupBox1.Controls.Add(this.lbSelectClientname);
            this.GroupBox1.Controls.Add(this.btnSelectClient);
            this.GroupBox1.Controls.Add(this.lbSelectUsername);
            this.GroupBox1.Controls.Add(this.btnSelectUser);
            this.GroupBox1.Location = new System.Drawing.Point(15, 120);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new System.Drawing.Size(579, 128);
            this.GroupBox1.TabIndex = 1;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "Selection Dialogs";
            //
            //lbSelectProjectname
            //
            this.lbSelectProjectname.AutoSize = true;
            this.lbSelectProjectname.Location = new System.Drawing.Point(130, 87);
            this.lbSelectProjectname.Name = "lbSelectProjectname";
            this.lbSelectProjectname.Size = new System.Drawing.Size(66, 13);
            this.lbSelectProjectname.TabIndex = 5;
            this.lbSelectProjectname.Text = "Projectname";
            //
            //btnSelectProject
            //
            this.btnSelectProject.Location = new System.Drawing.Point(21, 82);
            this.btnSelectProject.Name = "btnSelectProject";
            this.btnSelectProject.Size = new System.Drawing.Size(88, 23);
            this.btnSelectProject.TabIndex = 4;
            this.btnSelectProject.Text = "Select Project";
            this.btnSelectProject.UseVisualStyleBackColor = true;
            this.btnSelectProject.Click += new System.EventHandler(this.btnSelectProject_Click);
            //
            //lbSelectClientname
            //
            this.lbSelectClientname.AutoSize = true;
            this.lbSelectClientname.Location = new System.Drawing.Point(130, 58);
            this.lbSelectClientname.Name = "lbSelectClientname";
            this.lbSelectClientname.Size = new System.Drawing.Size(59, 13);
            this.lbSelectClientname.TabIndex = 3;
            this.lbSelectClientname.Text = "Clientname";
            //
            //btnSelectClient
            //
            this.btnSelectClient.Location = new System.Drawing.Point(21, 53);
            this.btnSelectClient.Name = "btnSelectClient";
            this.btnSelectClient.Size = new System.Drawing.Size(88, 23);
            this.btnSelectClient.TabIndex = 2;
            this.btnSelectClient.Text = "Select Client";
            this.btnSelectClient.UseVisualStyleBackColor = true;
            this.btnSelectClient.Click += new System.EventHandler(this.btnSelectClient_Click);
            //
            //lbSelectUsername
            //
            this.lbSelectUsername.AutoSize = true;
            this.lbSelectUsername.Location = new System.Drawing.Point(130, 29);
            this.lbSelectUsername.Name = "lbSelectUsername";
            this.lbSelectUsername.Size = new System.Drawing.Size(55, 13);
            this.lbSelectUsername.TabIndex = 1;
            this.lbSelectUsername.Text = "Username";
            //
            //btnSelectUser
            //
            this.btnSelectUser.Location = new System.Drawing.Point(21, 24);
            this.btnSelectUser.Name = "btnSelectUser";
            this.btnSelectUser.Size = new System.Drawing.Size(88, 23);
            this.btnSelectUser.TabIndex = 0;
            this.btnSelectUser.Text = "Select User";
            this.btnSelectUser.UseVisualStyleBackColor = true;
            this.btnSelectUser.Click += new System.EventHandler(this.btnSelectUser_Click);
            //
            //gbCalc
            //
            this.gbCalc.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right));
            this.gbCalc.Controls.Add(this.btnRecalcProjectTotals);
            this.gbCalc.Controls.Add(this.lbMinutesNeeded);
            this.gbCalc.Controls.Add(this.btnCalcTimestampTotal);
            this.gbCalc.Location = new System.Drawing.Point(15, 15);
            this.gbCalc.Name = "gbCalc";
            this.gbCalc.Size = new System.Drawing.Size(579, 96);
            this.gbCalc.TabIndex = 0;
            this.gbCalc.TabStop = false;
            this.gbCalc.Text = "Calculations";
            //
            //btnRecalcProjectTotals
            //
            this.btnRecalcProjectTotals.Location = new System.Drawing.Point(21, 58);
            this.btnRecalcProjectTotals.Name = "btnRecalcProjectTotals";
            this.btnRecalcProjectTotals.Size = new System.Drawing.Size(207, 23);
            this.btnRecalcProjectTotals.TabIndex = 2;
            this.btnRecalcProjectTotals.Text = "Recalc project totals from timestamps";
            this.btnRecalcProjectTotals.UseVisualStyleBackColor = true;
            this.btnRecalcProjectTotals.Click += new System.EventHandler(this.btnRecalcProjectTotals_Click);
            //
            //lbMinutesNeeded
            //
            this.lbMinutesNeeded.AutoSize = true;
            this.lbMinutesNeeded.Location = new System.Drawing.Point(244, 35);
            this.lbMinutesNeeded.Name = "lbMinutesNeeded";
            this.lbMinutesNeeded.Size = new System.Drawing.Size(44, 13);
            this.lbMinutesNeeded.TabIndex = 1;
            this.lbMinutesNeeded.Text = "Minutes";
            //
            //btnCalcTimestampTotal
            //
            this.btnCalcTimestampTotal.Location = new System.Drawing.Point(21, 29);
            this.btnCalcTimestampTotal.Name = "btnCalcTimestampTotal";
            this.btnCalcTimestampTotal.Size = new System.Drawing.Size(207, 23);
            this.btnCalcTimestampTotal.TabIndex = 0;
            this.btnCalcTimestampTotal.Text = "Calc timestamp total for project";
            this.btnCalcTimestampTotal.UseVisualStyleBackColor = true;
            this.btnCalcTimestampTotal.Click += new System.EventHandler(this.btnCalcTimestampTotal_Click);
            //
            //tsADO
            //
            this.tsADO.Controls.Add(this.lbOLEDB_Demo);
            this.tsADO.Controls.Add(this.dbgrSQL);
            this.tsADO.Location = new System.Drawing.Point(4, 22);
            this.tsADO.Name = "tsADO";
            this.tsADO.Padding = new System.Windows.Forms.Padding(3);
            this.tsADO.Size = new System.Drawing.Size(621, 445);
            this.tsADO.TabIndex = 4;
            this.tsADO.Text = "Direct database access";
            this.tsADO.UseVisualStyleBackColor = true;
            //
            //lbOLEDB_Demo
            //
            this.lbOLEDB_Demo.Dock = System.Windows.Forms.DockStyle.Top;
            this.lbOLEDB_Demo.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.0f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            this.lbOLEDB_Demo.Location = new System.Drawing.Point(3, 3);
            this.lbOLEDB_Demo.Name = "lbOLEDB_Demo";
            this.lbOLEDB_Demo.Size = new System.Drawing.Size(615, 37);
            this.lbOLEDB_Demo.TabIndex = 1;
            this.lbOLEDB_Demo.Text = "Demonstration on how to read data directly from the database by using XTDatabaseGe" + "tConnectionstring() and an OLEDB-Connection.";
            //
            //dbgrSQL
            //
            this.dbgrSQL.Anchor = (((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.dbgrSQL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dbgrSQL.Location = new System.Drawing.Point(3, 43);
            this.dbgrSQL.Name = "dbgrSQL";
            this.dbgrSQL.Size = new System.Drawing.Size(597, 378);
            this.dbgrSQL.TabIndex = 0;
            //
            //lbSizeOfClient
            //
            this.lbSizeOfClient.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.lbSizeOfClient.AutoSize = true;
            this.lbSizeOfClient.Location = new System.Drawing.Point(408, 8);
            this.lbSizeOfClient.Name = "lbSizeOfClient";
            this.lbSizeOfClient.Size = new System.Drawing.Size(44, 13);
            this.lbSizeOfClient.TabIndex = 5;
            this.lbSizeOfClient.Text = "SizeOf()";
            this.lbSizeOfClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //lbSizeOfProject
            //
            this.lbSizeOfProject.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.lbSizeOfProject.AutoSize = true;
            this.lbSizeOfProject.Location = new System.Drawing.Point(381, 8);
            this.lbSizeOfProject.Name = "lbSizeOfProject";
            this.lbSizeOfProject.Size = new System.Drawing.Size(44, 13);
            this.lbSizeOfProject.TabIndex = 6;
            this.lbSizeOfProject.Text = "SizeOf()";
            this.lbSizeOfProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //lbSizeOfUser
            //
            this.lbSizeOfUser.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.lbSizeOfUser.AutoSize = true;
            this.lbSizeOfUser.Location = new System.Drawing.Point(327, 8);
            this.lbSizeOfUser.Name = "lbSizeOfUser";
            this.lbSizeOfUser.Size = new System.Drawing.Size(44, 13);
            this.lbSizeOfUser.TabIndex = 6;
            this.lbSizeOfUser.Text = "SizeOf()";
            this.lbSizeOfUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //lbSizeOfTimestamp
            //
            this.lbSizeOfTimestamp.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.lbSizeOfTimestamp.AutoSize = true;
            this.lbSizeOfTimestamp.Location = new System.Drawing.Point(316, 8);
            this.lbSizeOfTimestamp.Name = "lbSizeOfTimestamp";
            this.lbSizeOfTimestamp.Size = new System.Drawing.Size(44, 13);
            this.lbSizeOfTimestamp.TabIndex = 6;
            this.lbSizeOfTimestamp.Text = "SizeOf()";
            this.lbSizeOfTimestamp.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //lbSizeOfTask
            //
            this.lbSizeOfTask.Anchor = System.Windows.Forms.AnchorStyles.Right;
            this.lbSizeOfTask.AutoSize = true;
            this.lbSizeOfTask.Location = new System.Drawing.Point(442, 8);
            this.lbSizeOfTask.Name = "lbSizeOfTask";
            this.lbSizeOfTask.Size = new System.Drawing.Size(44, 13);
            this.lbSizeOfTask.TabIndex = 6;
            this.lbSizeOfTask.Text = "SizeOf()";
            this.lbSizeOfTask.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            //
            //FormMain
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(745, 569);
            this.Controls.Add(this.gbStatus);
            this.Controls.Add(this.TabControl);
            this.Controls.Add(this.FlowLayoutPanel3);
            this.Name = "FormMain";
            this.Text = "XTAPI Sample C#";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.FormMain_FormClosed);
            this.Shown += new System.EventHandler(this.FormMain_Shown);
            this.FlowLayoutPanel3.ResumeLayout(false);
            this.gbStatus.ResumeLayout(false);
            this.gbStatus.PerformLayout();
            this.TabControl.ResumeLayout(false);
            this.tsClients.ResumeLayout(false);
            this.gbClientdata.ResumeLayout(false);
            this.gbClientdata.PerformLayout();
            this.paButtonsClient.ResumeLayout(false);
            this.paButtonsClient.PerformLayout();
            this.tsProjects.ResumeLayout(false);
            this.gbProjectdata.ResumeLayout(false);
            this.gbProjectdata.PerformLayout();
            this.FlowLayoutPanel1.ResumeLayout(false);
            this.FlowLayoutPanel1.PerformLayout();
            this.tsUsers.ResumeLayout(false);
            this.gbUserdata.ResumeLayout(false);
            this.gbUserdata.PerformLayout();
            this.FlowLayoutPanel2.ResumeLayout(false);
            this.FlowLayoutPanel2.PerformLayout();
            this.tsTimestamps.ResumeLayout(false);
            this.FlowLayoutPanel4.ResumeLayout(false);
            this.FlowLayoutPanel4.PerformLayout();
            this.gbTimes.ResumeLayout(false);
            this.gbTimes.PerformLayout();
            this.tsTasks.ResumeLayout(false);
            this.flowLayoutPanel5.ResumeLayout(false);
            this.flowLayoutPanel5.PerformLayout();
            this.gbTasks.ResumeLayout(false);
            this.gbTasks.PerformLayout();
            this.tsFunctions.ResumeLayout(false);
            this.GroupBox2.ResumeLayout(false);
            this.GroupBox2.PerformLayout();
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.gbCalc.ResumeLayout(false);
            this.gbCalc.PerformLayout();
            this.tsADO.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dbgrSQL)).EndInit();
            this.ResumeLayout(false);
        } //InitializeComponent
    }
}
