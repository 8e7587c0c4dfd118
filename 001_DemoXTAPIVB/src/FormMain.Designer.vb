<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tsClients = New System.Windows.Forms.TabPage()
        Me.gbClientdata = New System.Windows.Forms.GroupBox()
        Me.memClientdata = New System.Windows.Forms.TextBox()
        Me.paButtonsClient = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnClientNew = New System.Windows.Forms.Button()
        Me.btnClientDelete = New System.Windows.Forms.Button()
        Me.btnClientEdit = New System.Windows.Forms.Button()
        Me.btnClientAddContact = New System.Windows.Forms.Button()
        Me.lbSizeOfClient = New System.Windows.Forms.Label()
        Me.lvClients = New System.Windows.Forms.ListView()
        Me.chClientID = New System.Windows.Forms.ColumnHeader()
        Me.chClientname = New System.Windows.Forms.ColumnHeader()
        Me.tsProjects = New System.Windows.Forms.TabPage()
        Me.gbProjectdata = New System.Windows.Forms.GroupBox()
        Me.memProjectdata = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnProjectNew = New System.Windows.Forms.Button()
        Me.btnProjectDelete = New System.Windows.Forms.Button()
        Me.btnProjectEdit = New System.Windows.Forms.Button()
        Me.btnProjectGetSet = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lbSizeOfProject = New System.Windows.Forms.Label()
        Me.lvProjects = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.tsUsers = New System.Windows.Forms.TabPage()
        Me.gbUserdata = New System.Windows.Forms.GroupBox()
        Me.memuserdata = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnUserNew = New System.Windows.Forms.Button()
        Me.btnUserDelete = New System.Windows.Forms.Button()
        Me.btnUserEdit = New System.Windows.Forms.Button()
        Me.lbSizeOfUser = New System.Windows.Forms.Label()
        Me.lvUsers = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.tsTimestamps = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnTimestampNew = New System.Windows.Forms.Button()
        Me.btnTimestampDelete = New System.Windows.Forms.Button()
        Me.btnTimestampEdit = New System.Windows.Forms.Button()
        Me.lbSizeOfTimestamp = New System.Windows.Forms.Label()
        Me.gbTimes = New System.Windows.Forms.GroupBox()
        Me.memTimestampdata = New System.Windows.Forms.TextBox()
        Me.lvTimes = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.tsFunctions = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbFindProjectname = New System.Windows.Forms.Label()
        Me.btnFindProject = New System.Windows.Forms.Button()
        Me.lbFindClientname = New System.Windows.Forms.Label()
        Me.btnFindClient = New System.Windows.Forms.Button()
        Me.lbFindUsername = New System.Windows.Forms.Label()
        Me.btnFindUser = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbSelectProjectname = New System.Windows.Forms.Label()
        Me.btnSelectProject = New System.Windows.Forms.Button()
        Me.lbSelectClientname = New System.Windows.Forms.Label()
        Me.btnSelectClient = New System.Windows.Forms.Button()
        Me.lbSelectUsername = New System.Windows.Forms.Label()
        Me.btnSelectUser = New System.Windows.Forms.Button()
        Me.gbCalc = New System.Windows.Forms.GroupBox()
        Me.btnRecalcProjectTotals = New System.Windows.Forms.Button()
        Me.lbMinutesNeeded = New System.Windows.Forms.Label()
        Me.btnCalcTimestampTotal = New System.Windows.Forms.Button()
        Me.tsADO = New System.Windows.Forms.TabPage()
        Me.lbOLEDB_Demo = New System.Windows.Forms.Label()
        Me.dbgrSQL = New System.Windows.Forms.DataGridView()
        Me.gbStatus = New System.Windows.Forms.GroupBox()
        Me.lbStatus = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnConnectMSSQL = New System.Windows.Forms.Button()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnLogout = New System.Windows.Forms.Button()
        Me.btnGetClients = New System.Windows.Forms.Button()
        Me.btnGetProjects = New System.Windows.Forms.Button()
        Me.btnGetUsers = New System.Windows.Forms.Button()
        Me.btnGetTimes = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tsClients.SuspendLayout()
        Me.gbClientdata.SuspendLayout()
        Me.paButtonsClient.SuspendLayout()
        Me.tsProjects.SuspendLayout()
        Me.gbProjectdata.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.tsUsers.SuspendLayout()
        Me.gbUserdata.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.tsTimestamps.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.gbTimes.SuspendLayout()
        Me.tsFunctions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbCalc.SuspendLayout()
        Me.tsADO.SuspendLayout()
        CType(Me.dbgrSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStatus.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tsClients)
        Me.TabControl1.Controls.Add(Me.tsProjects)
        Me.TabControl1.Controls.Add(Me.tsUsers)
        Me.TabControl1.Controls.Add(Me.tsTimestamps)
        Me.TabControl1.Controls.Add(Me.tsFunctions)
        Me.TabControl1.Controls.Add(Me.tsADO)
        Me.TabControl1.Location = New System.Drawing.Point(3, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 450)
        Me.TabControl1.TabIndex = 12
        '
        'tsClients
        '
        Me.tsClients.Controls.Add(Me.gbClientdata)
        Me.tsClients.Controls.Add(Me.paButtonsClient)
        Me.tsClients.Controls.Add(Me.lvClients)
        Me.tsClients.Location = New System.Drawing.Point(4, 22)
        Me.tsClients.Name = "tsClients"
        Me.tsClients.Padding = New System.Windows.Forms.Padding(3)
        Me.tsClients.Size = New System.Drawing.Size(658, 424)
        Me.tsClients.TabIndex = 0
        Me.tsClients.Text = "Clients"
        Me.tsClients.UseVisualStyleBackColor = True
        '
        'gbClientdata
        '
        Me.gbClientdata.Controls.Add(Me.memClientdata)
        Me.gbClientdata.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbClientdata.Location = New System.Drawing.Point(3, 310)
        Me.gbClientdata.Name = "gbClientdata"
        Me.gbClientdata.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.gbClientdata.Size = New System.Drawing.Size(652, 81)
        Me.gbClientdata.TabIndex = 2
        Me.gbClientdata.TabStop = False
        Me.gbClientdata.Text = "Client data"
        '
        'memClientdata
        '
        Me.memClientdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memClientdata.Location = New System.Drawing.Point(6, 16)
        Me.memClientdata.Multiline = True
        Me.memClientdata.Name = "memClientdata"
        Me.memClientdata.Size = New System.Drawing.Size(640, 59)
        Me.memClientdata.TabIndex = 0
        '
        'paButtonsClient
        '
        Me.paButtonsClient.Controls.Add(Me.btnClientNew)
        Me.paButtonsClient.Controls.Add(Me.btnClientDelete)
        Me.paButtonsClient.Controls.Add(Me.btnClientEdit)
        Me.paButtonsClient.Controls.Add(Me.btnClientAddContact)
        Me.paButtonsClient.Controls.Add(Me.lbSizeOfClient)
        Me.paButtonsClient.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.paButtonsClient.Location = New System.Drawing.Point(3, 391)
        Me.paButtonsClient.Name = "paButtonsClient"
        Me.paButtonsClient.Size = New System.Drawing.Size(652, 30)
        Me.paButtonsClient.TabIndex = 1
        '
        'btnClientNew
        '
        Me.btnClientNew.Location = New System.Drawing.Point(3, 3)
        Me.btnClientNew.Name = "btnClientNew"
        Me.btnClientNew.Size = New System.Drawing.Size(75, 23)
        Me.btnClientNew.TabIndex = 0
        Me.btnClientNew.Text = "New Client"
        Me.btnClientNew.UseVisualStyleBackColor = True
        '
        'btnClientDelete
        '
        Me.btnClientDelete.Location = New System.Drawing.Point(84, 3)
        Me.btnClientDelete.Name = "btnClientDelete"
        Me.btnClientDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnClientDelete.TabIndex = 1
        Me.btnClientDelete.Text = "Delete Client"
        Me.btnClientDelete.UseVisualStyleBackColor = True
        '
        'btnClientEdit
        '
        Me.btnClientEdit.Location = New System.Drawing.Point(165, 3)
        Me.btnClientEdit.Name = "btnClientEdit"
        Me.btnClientEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnClientEdit.TabIndex = 2
        Me.btnClientEdit.Text = "Edit Client"
        Me.btnClientEdit.UseVisualStyleBackColor = True
        '
        'btnClientAddContact
        '
        Me.btnClientAddContact.Location = New System.Drawing.Point(246, 3)
        Me.btnClientAddContact.Name = "btnClientAddContact"
        Me.btnClientAddContact.Size = New System.Drawing.Size(75, 23)
        Me.btnClientAddContact.TabIndex = 4
        Me.btnClientAddContact.Text = "Add Contact"
        Me.btnClientAddContact.UseVisualStyleBackColor = True
        '
        'lbSizeOfClient
        '
        Me.lbSizeOfClient.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbSizeOfClient.AutoSize = True
        Me.lbSizeOfClient.Location = New System.Drawing.Point(327, 8)
        Me.lbSizeOfClient.Name = "lbSizeOfClient"
        Me.lbSizeOfClient.Size = New System.Drawing.Size(44, 13)
        Me.lbSizeOfClient.TabIndex = 5
        Me.lbSizeOfClient.Text = "SizeOf()"
        Me.lbSizeOfClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvClients
        '
        Me.lvClients.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvClients.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chClientID, Me.chClientname})
        Me.lvClients.FullRowSelect = True
        Me.lvClients.GridLines = True
        Me.lvClients.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvClients.HideSelection = False
        Me.lvClients.Location = New System.Drawing.Point(3, 3)
        Me.lvClients.Name = "lvClients"
        Me.lvClients.Size = New System.Drawing.Size(649, 289)
        Me.lvClients.TabIndex = 0
        Me.lvClients.UseCompatibleStateImageBehavior = False
        Me.lvClients.View = System.Windows.Forms.View.Details
        '
        'chClientID
        '
        Me.chClientID.Text = "Client GUID"
        Me.chClientID.Width = 250
        '
        'chClientname
        '
        Me.chClientname.Text = "Client name"
        Me.chClientname.Width = 294
        '
        'tsProjects
        '
        Me.tsProjects.Controls.Add(Me.gbProjectdata)
        Me.tsProjects.Controls.Add(Me.FlowLayoutPanel1)
        Me.tsProjects.Controls.Add(Me.lvProjects)
        Me.tsProjects.Location = New System.Drawing.Point(4, 22)
        Me.tsProjects.Name = "tsProjects"
        Me.tsProjects.Padding = New System.Windows.Forms.Padding(3)
        Me.tsProjects.Size = New System.Drawing.Size(658, 424)
        Me.tsProjects.TabIndex = 1
        Me.tsProjects.Text = "Projects"
        Me.tsProjects.UseVisualStyleBackColor = True
        '
        'gbProjectdata
        '
        Me.gbProjectdata.Controls.Add(Me.memProjectdata)
        Me.gbProjectdata.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbProjectdata.Location = New System.Drawing.Point(3, 310)
        Me.gbProjectdata.Name = "gbProjectdata"
        Me.gbProjectdata.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.gbProjectdata.Size = New System.Drawing.Size(652, 81)
        Me.gbProjectdata.TabIndex = 3
        Me.gbProjectdata.TabStop = False
        Me.gbProjectdata.Text = "Project data"
        '
        'memProjectdata
        '
        Me.memProjectdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memProjectdata.Location = New System.Drawing.Point(6, 16)
        Me.memProjectdata.Multiline = True
        Me.memProjectdata.Name = "memProjectdata"
        Me.memProjectdata.Size = New System.Drawing.Size(640, 59)
        Me.memProjectdata.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnProjectNew)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnProjectDelete)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnProjectEdit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnProjectGetSet)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbSizeOfProject)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 391)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(652, 30)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'btnProjectNew
        '
        Me.btnProjectNew.Location = New System.Drawing.Point(3, 3)
        Me.btnProjectNew.Name = "btnProjectNew"
        Me.btnProjectNew.Size = New System.Drawing.Size(75, 23)
        Me.btnProjectNew.TabIndex = 0
        Me.btnProjectNew.Text = "New Project"
        Me.btnProjectNew.UseVisualStyleBackColor = True
        '
        'btnProjectDelete
        '
        Me.btnProjectDelete.Location = New System.Drawing.Point(84, 3)
        Me.btnProjectDelete.Name = "btnProjectDelete"
        Me.btnProjectDelete.Size = New System.Drawing.Size(84, 23)
        Me.btnProjectDelete.TabIndex = 1
        Me.btnProjectDelete.Text = "Delete Project"
        Me.btnProjectDelete.UseVisualStyleBackColor = True
        '
        'btnProjectEdit
        '
        Me.btnProjectEdit.Location = New System.Drawing.Point(174, 3)
        Me.btnProjectEdit.Name = "btnProjectEdit"
        Me.btnProjectEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnProjectEdit.TabIndex = 2
        Me.btnProjectEdit.Text = "Edit Project"
        Me.btnProjectEdit.UseVisualStyleBackColor = True
        '
        'btnProjectGetSet
        '
        Me.btnProjectGetSet.Location = New System.Drawing.Point(255, 3)
        Me.btnProjectGetSet.Name = "btnProjectGetSet"
        Me.btnProjectGetSet.Size = New System.Drawing.Size(120, 23)
        Me.btnProjectGetSet.TabIndex = 3
        Me.btnProjectGetSet.Text = "Get/Set Projectdata"
        Me.btnProjectGetSet.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(381, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "New Timestamp"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbSizeOfProject
        '
        Me.lbSizeOfProject.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbSizeOfProject.AutoSize = True
        Me.lbSizeOfProject.Location = New System.Drawing.Point(483, 8)
        Me.lbSizeOfProject.Name = "lbSizeOfProject"
        Me.lbSizeOfProject.Size = New System.Drawing.Size(44, 13)
        Me.lbSizeOfProject.TabIndex = 6
        Me.lbSizeOfProject.Text = "SizeOf()"
        Me.lbSizeOfProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvProjects
        '
        Me.lvProjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvProjects.FullRowSelect = True
        Me.lvProjects.GridLines = True
        Me.lvProjects.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvProjects.HideSelection = False
        Me.lvProjects.Location = New System.Drawing.Point(5, 6)
        Me.lvProjects.Name = "lvProjects"
        Me.lvProjects.Size = New System.Drawing.Size(642, 286)
        Me.lvProjects.TabIndex = 1
        Me.lvProjects.UseCompatibleStateImageBehavior = False
        Me.lvProjects.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Project GUID"
        Me.ColumnHeader1.Width = 250
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Project name"
        Me.ColumnHeader2.Width = 294
        '
        'tsUsers
        '
        Me.tsUsers.Controls.Add(Me.gbUserdata)
        Me.tsUsers.Controls.Add(Me.FlowLayoutPanel2)
        Me.tsUsers.Controls.Add(Me.lvUsers)
        Me.tsUsers.Location = New System.Drawing.Point(4, 22)
        Me.tsUsers.Name = "tsUsers"
        Me.tsUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.tsUsers.Size = New System.Drawing.Size(603, 424)
        Me.tsUsers.TabIndex = 3
        Me.tsUsers.Text = "Users"
        Me.tsUsers.UseVisualStyleBackColor = True
        '
        'gbUserdata
        '
        Me.gbUserdata.Controls.Add(Me.memuserdata)
        Me.gbUserdata.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gbUserdata.Location = New System.Drawing.Point(3, 310)
        Me.gbUserdata.Name = "gbUserdata"
        Me.gbUserdata.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.gbUserdata.Size = New System.Drawing.Size(597, 81)
        Me.gbUserdata.TabIndex = 4
        Me.gbUserdata.TabStop = False
        Me.gbUserdata.Text = "User data"
        '
        'memuserdata
        '
        Me.memuserdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memuserdata.Location = New System.Drawing.Point(6, 16)
        Me.memuserdata.Multiline = True
        Me.memuserdata.Name = "memuserdata"
        Me.memuserdata.Size = New System.Drawing.Size(585, 59)
        Me.memuserdata.TabIndex = 0
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.btnUserNew)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnUserDelete)
        Me.FlowLayoutPanel2.Controls.Add(Me.btnUserEdit)
        Me.FlowLayoutPanel2.Controls.Add(Me.lbSizeOfUser)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 391)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(597, 30)
        Me.FlowLayoutPanel2.TabIndex = 2
        '
        'btnUserNew
        '
        Me.btnUserNew.Location = New System.Drawing.Point(3, 3)
        Me.btnUserNew.Name = "btnUserNew"
        Me.btnUserNew.Size = New System.Drawing.Size(75, 23)
        Me.btnUserNew.TabIndex = 0
        Me.btnUserNew.Text = "New User"
        Me.btnUserNew.UseVisualStyleBackColor = True
        '
        'btnUserDelete
        '
        Me.btnUserDelete.Location = New System.Drawing.Point(84, 3)
        Me.btnUserDelete.Name = "btnUserDelete"
        Me.btnUserDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnUserDelete.TabIndex = 1
        Me.btnUserDelete.Text = "Delete User"
        Me.btnUserDelete.UseVisualStyleBackColor = True
        '
        'btnUserEdit
        '
        Me.btnUserEdit.Location = New System.Drawing.Point(165, 3)
        Me.btnUserEdit.Name = "btnUserEdit"
        Me.btnUserEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnUserEdit.TabIndex = 2
        Me.btnUserEdit.Text = "Edit User"
        Me.btnUserEdit.UseVisualStyleBackColor = True
        '
        'lbSizeOfUser
        '
        Me.lbSizeOfUser.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbSizeOfUser.AutoSize = True
        Me.lbSizeOfUser.Location = New System.Drawing.Point(246, 8)
        Me.lbSizeOfUser.Name = "lbSizeOfUser"
        Me.lbSizeOfUser.Size = New System.Drawing.Size(44, 13)
        Me.lbSizeOfUser.TabIndex = 6
        Me.lbSizeOfUser.Text = "SizeOf()"
        Me.lbSizeOfUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvUsers
        '
        Me.lvUsers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvUsers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvUsers.FullRowSelect = True
        Me.lvUsers.GridLines = True
        Me.lvUsers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvUsers.HideSelection = False
        Me.lvUsers.Location = New System.Drawing.Point(4, 6)
        Me.lvUsers.Name = "lvUsers"
        Me.lvUsers.Size = New System.Drawing.Size(593, 286)
        Me.lvUsers.TabIndex = 1
        Me.lvUsers.UseCompatibleStateImageBehavior = False
        Me.lvUsers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "User GUID"
        Me.ColumnHeader3.Width = 250
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "User name"
        Me.ColumnHeader4.Width = 294
        '
        'tsTimestamps
        '
        Me.tsTimestamps.Controls.Add(Me.FlowLayoutPanel4)
        Me.tsTimestamps.Controls.Add(Me.gbTimes)
        Me.tsTimestamps.Controls.Add(Me.lvTimes)
        Me.tsTimestamps.Location = New System.Drawing.Point(4, 22)
        Me.tsTimestamps.Name = "tsTimestamps"
        Me.tsTimestamps.Padding = New System.Windows.Forms.Padding(3)
        Me.tsTimestamps.Size = New System.Drawing.Size(603, 424)
        Me.tsTimestamps.TabIndex = 5
        Me.tsTimestamps.Text = "Times"
        Me.tsTimestamps.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.btnTimestampNew)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnTimestampDelete)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnTimestampEdit)
        Me.FlowLayoutPanel4.Controls.Add(Me.lbSizeOfTimestamp)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 391)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(597, 30)
        Me.FlowLayoutPanel4.TabIndex = 6
        '
        'btnTimestampNew
        '
        Me.btnTimestampNew.Location = New System.Drawing.Point(3, 3)
        Me.btnTimestampNew.Name = "btnTimestampNew"
        Me.btnTimestampNew.Size = New System.Drawing.Size(96, 23)
        Me.btnTimestampNew.TabIndex = 0
        Me.btnTimestampNew.Text = "New Timestamp"
        Me.btnTimestampNew.UseVisualStyleBackColor = True
        '
        'btnTimestampDelete
        '
        Me.btnTimestampDelete.Location = New System.Drawing.Point(105, 3)
        Me.btnTimestampDelete.Name = "btnTimestampDelete"
        Me.btnTimestampDelete.Size = New System.Drawing.Size(105, 23)
        Me.btnTimestampDelete.TabIndex = 1
        Me.btnTimestampDelete.Text = "Delete Timestamp"
        Me.btnTimestampDelete.UseVisualStyleBackColor = True
        '
        'btnTimestampEdit
        '
        Me.btnTimestampEdit.Location = New System.Drawing.Point(216, 3)
        Me.btnTimestampEdit.Name = "btnTimestampEdit"
        Me.btnTimestampEdit.Size = New System.Drawing.Size(94, 23)
        Me.btnTimestampEdit.TabIndex = 2
        Me.btnTimestampEdit.Text = "Edit Timestamp"
        Me.btnTimestampEdit.UseVisualStyleBackColor = True
        '
        'lbSizeOfTimestamp
        '
        Me.lbSizeOfTimestamp.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbSizeOfTimestamp.AutoSize = True
        Me.lbSizeOfTimestamp.Location = New System.Drawing.Point(316, 8)
        Me.lbSizeOfTimestamp.Name = "lbSizeOfTimestamp"
        Me.lbSizeOfTimestamp.Size = New System.Drawing.Size(44, 13)
        Me.lbSizeOfTimestamp.TabIndex = 6
        Me.lbSizeOfTimestamp.Text = "SizeOf()"
        Me.lbSizeOfTimestamp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbTimes
        '
        Me.gbTimes.Controls.Add(Me.memTimestampdata)
        Me.gbTimes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbTimes.Location = New System.Drawing.Point(3, 289)
        Me.gbTimes.Name = "gbTimes"
        Me.gbTimes.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.gbTimes.Size = New System.Drawing.Size(597, 132)
        Me.gbTimes.TabIndex = 5
        Me.gbTimes.TabStop = False
        Me.gbTimes.Text = "Timestamp data"
        '
        'memTimestampdata
        '
        Me.memTimestampdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memTimestampdata.Location = New System.Drawing.Point(6, 16)
        Me.memTimestampdata.Multiline = True
        Me.memTimestampdata.Name = "memTimestampdata"
        Me.memTimestampdata.Size = New System.Drawing.Size(585, 110)
        Me.memTimestampdata.TabIndex = 0
        '
        'lvTimes
        '
        Me.lvTimes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvTimes.Dock = System.Windows.Forms.DockStyle.Top
        Me.lvTimes.FullRowSelect = True
        Me.lvTimes.GridLines = True
        Me.lvTimes.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvTimes.HideSelection = False
        Me.lvTimes.Location = New System.Drawing.Point(3, 3)
        Me.lvTimes.Name = "lvTimes"
        Me.lvTimes.Size = New System.Drawing.Size(597, 286)
        Me.lvTimes.TabIndex = 4
        Me.lvTimes.UseCompatibleStateImageBehavior = False
        Me.lvTimes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Times GUID"
        Me.ColumnHeader5.Width = 250
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "From/Till/Minutes"
        Me.ColumnHeader6.Width = 294
        '
        'tsFunctions
        '
        Me.tsFunctions.Controls.Add(Me.GroupBox2)
        Me.tsFunctions.Controls.Add(Me.GroupBox1)
        Me.tsFunctions.Controls.Add(Me.gbCalc)
        Me.tsFunctions.Location = New System.Drawing.Point(4, 22)
        Me.tsFunctions.Name = "tsFunctions"
        Me.tsFunctions.Padding = New System.Windows.Forms.Padding(3)
        Me.tsFunctions.Size = New System.Drawing.Size(603, 424)
        Me.tsFunctions.TabIndex = 2
        Me.tsFunctions.Text = "Other Functions"
        Me.tsFunctions.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lbFindProjectname)
        Me.GroupBox2.Controls.Add(Me.btnFindProject)
        Me.GroupBox2.Controls.Add(Me.lbFindClientname)
        Me.GroupBox2.Controls.Add(Me.btnFindClient)
        Me.GroupBox2.Controls.Add(Me.lbFindUsername)
        Me.GroupBox2.Controls.Add(Me.btnFindUser)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 256)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(561, 119)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Find"
        '
        'lbFindProjectname
        '
        Me.lbFindProjectname.AutoSize = True
        Me.lbFindProjectname.Location = New System.Drawing.Point(130, 82)
        Me.lbFindProjectname.Name = "lbFindProjectname"
        Me.lbFindProjectname.Size = New System.Drawing.Size(66, 13)
        Me.lbFindProjectname.TabIndex = 11
        Me.lbFindProjectname.Text = "Projectname"
        '
        'btnFindProject
        '
        Me.btnFindProject.Location = New System.Drawing.Point(21, 77)
        Me.btnFindProject.Name = "btnFindProject"
        Me.btnFindProject.Size = New System.Drawing.Size(88, 23)
        Me.btnFindProject.TabIndex = 10
        Me.btnFindProject.Text = "Find Project"
        Me.btnFindProject.UseVisualStyleBackColor = True
        '
        'lbFindClientname
        '
        Me.lbFindClientname.AutoSize = True
        Me.lbFindClientname.Location = New System.Drawing.Point(130, 53)
        Me.lbFindClientname.Name = "lbFindClientname"
        Me.lbFindClientname.Size = New System.Drawing.Size(59, 13)
        Me.lbFindClientname.TabIndex = 9
        Me.lbFindClientname.Text = "Clientname"
        '
        'btnFindClient
        '
        Me.btnFindClient.Location = New System.Drawing.Point(21, 48)
        Me.btnFindClient.Name = "btnFindClient"
        Me.btnFindClient.Size = New System.Drawing.Size(88, 23)
        Me.btnFindClient.TabIndex = 8
        Me.btnFindClient.Text = "Find Client"
        Me.btnFindClient.UseVisualStyleBackColor = True
        '
        'lbFindUsername
        '
        Me.lbFindUsername.AutoSize = True
        Me.lbFindUsername.Location = New System.Drawing.Point(130, 24)
        Me.lbFindUsername.Name = "lbFindUsername"
        Me.lbFindUsername.Size = New System.Drawing.Size(55, 13)
        Me.lbFindUsername.TabIndex = 7
        Me.lbFindUsername.Text = "Username"
        '
        'btnFindUser
        '
        Me.btnFindUser.Location = New System.Drawing.Point(21, 19)
        Me.btnFindUser.Name = "btnFindUser"
        Me.btnFindUser.Size = New System.Drawing.Size(88, 23)
        Me.btnFindUser.TabIndex = 6
        Me.btnFindUser.Text = "Find User"
        Me.btnFindUser.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lbSelectProjectname)
        Me.GroupBox1.Controls.Add(Me.btnSelectProject)
        Me.GroupBox1.Controls.Add(Me.lbSelectClientname)
        Me.GroupBox1.Controls.Add(Me.btnSelectClient)
        Me.GroupBox1.Controls.Add(Me.lbSelectUsername)
        Me.GroupBox1.Controls.Add(Me.btnSelectUser)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 128)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selection Dialogs"
        '
        'lbSelectProjectname
        '
        Me.lbSelectProjectname.AutoSize = True
        Me.lbSelectProjectname.Location = New System.Drawing.Point(130, 87)
        Me.lbSelectProjectname.Name = "lbSelectProjectname"
        Me.lbSelectProjectname.Size = New System.Drawing.Size(66, 13)
        Me.lbSelectProjectname.TabIndex = 5
        Me.lbSelectProjectname.Text = "Projectname"
        '
        'btnSelectProject
        '
        Me.btnSelectProject.Location = New System.Drawing.Point(21, 82)
        Me.btnSelectProject.Name = "btnSelectProject"
        Me.btnSelectProject.Size = New System.Drawing.Size(88, 23)
        Me.btnSelectProject.TabIndex = 4
        Me.btnSelectProject.Text = "Select Project"
        Me.btnSelectProject.UseVisualStyleBackColor = True
        '
        'lbSelectClientname
        '
        Me.lbSelectClientname.AutoSize = True
        Me.lbSelectClientname.Location = New System.Drawing.Point(130, 58)
        Me.lbSelectClientname.Name = "lbSelectClientname"
        Me.lbSelectClientname.Size = New System.Drawing.Size(59, 13)
        Me.lbSelectClientname.TabIndex = 3
        Me.lbSelectClientname.Text = "Clientname"
        '
        'btnSelectClient
        '
        Me.btnSelectClient.Location = New System.Drawing.Point(21, 53)
        Me.btnSelectClient.Name = "btnSelectClient"
        Me.btnSelectClient.Size = New System.Drawing.Size(88, 23)
        Me.btnSelectClient.TabIndex = 2
        Me.btnSelectClient.Text = "Select Client"
        Me.btnSelectClient.UseVisualStyleBackColor = True
        '
        'lbSelectUsername
        '
        Me.lbSelectUsername.AutoSize = True
        Me.lbSelectUsername.Location = New System.Drawing.Point(130, 29)
        Me.lbSelectUsername.Name = "lbSelectUsername"
        Me.lbSelectUsername.Size = New System.Drawing.Size(55, 13)
        Me.lbSelectUsername.TabIndex = 1
        Me.lbSelectUsername.Text = "Username"
        '
        'btnSelectUser
        '
        Me.btnSelectUser.Location = New System.Drawing.Point(21, 24)
        Me.btnSelectUser.Name = "btnSelectUser"
        Me.btnSelectUser.Size = New System.Drawing.Size(88, 23)
        Me.btnSelectUser.TabIndex = 0
        Me.btnSelectUser.Text = "Select User"
        Me.btnSelectUser.UseVisualStyleBackColor = True
        '
        'gbCalc
        '
        Me.gbCalc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbCalc.Controls.Add(Me.btnRecalcProjectTotals)
        Me.gbCalc.Controls.Add(Me.lbMinutesNeeded)
        Me.gbCalc.Controls.Add(Me.btnCalcTimestampTotal)
        Me.gbCalc.Location = New System.Drawing.Point(15, 15)
        Me.gbCalc.Name = "gbCalc"
        Me.gbCalc.Size = New System.Drawing.Size(561, 96)
        Me.gbCalc.TabIndex = 0
        Me.gbCalc.TabStop = False
        Me.gbCalc.Text = "Calculations"
        '
        'btnRecalcProjectTotals
        '
        Me.btnRecalcProjectTotals.Location = New System.Drawing.Point(21, 58)
        Me.btnRecalcProjectTotals.Name = "btnRecalcProjectTotals"
        Me.btnRecalcProjectTotals.Size = New System.Drawing.Size(207, 23)
        Me.btnRecalcProjectTotals.TabIndex = 2
        Me.btnRecalcProjectTotals.Text = "Recalc project totals from timestamps"
        Me.btnRecalcProjectTotals.UseVisualStyleBackColor = True
        '
        'lbMinutesNeeded
        '
        Me.lbMinutesNeeded.AutoSize = True
        Me.lbMinutesNeeded.Location = New System.Drawing.Point(244, 35)
        Me.lbMinutesNeeded.Name = "lbMinutesNeeded"
        Me.lbMinutesNeeded.Size = New System.Drawing.Size(44, 13)
        Me.lbMinutesNeeded.TabIndex = 1
        Me.lbMinutesNeeded.Text = "Minutes"
        '
        'btnCalcTimestampTotal
        '
        Me.btnCalcTimestampTotal.Location = New System.Drawing.Point(21, 29)
        Me.btnCalcTimestampTotal.Name = "btnCalcTimestampTotal"
        Me.btnCalcTimestampTotal.Size = New System.Drawing.Size(207, 23)
        Me.btnCalcTimestampTotal.TabIndex = 0
        Me.btnCalcTimestampTotal.Text = "Calc timestamp total for project"
        Me.btnCalcTimestampTotal.UseVisualStyleBackColor = True
        '
        'tsADO
        '
        Me.tsADO.Controls.Add(Me.lbOLEDB_Demo)
        Me.tsADO.Controls.Add(Me.dbgrSQL)
        Me.tsADO.Location = New System.Drawing.Point(4, 22)
        Me.tsADO.Name = "tsADO"
        Me.tsADO.Padding = New System.Windows.Forms.Padding(3)
        Me.tsADO.Size = New System.Drawing.Size(603, 424)
        Me.tsADO.TabIndex = 4
        Me.tsADO.Text = "Direct database access"
        Me.tsADO.UseVisualStyleBackColor = True
        '
        'lbOLEDB_Demo
        '
        Me.lbOLEDB_Demo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbOLEDB_Demo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOLEDB_Demo.Location = New System.Drawing.Point(3, 3)
        Me.lbOLEDB_Demo.Name = "lbOLEDB_Demo"
        Me.lbOLEDB_Demo.Size = New System.Drawing.Size(597, 37)
        Me.lbOLEDB_Demo.TabIndex = 1
        Me.lbOLEDB_Demo.Text = "Demonstration on how to read data directly from the database by using XTDatabaseG" & _
            "etConnectionstring() and an OLEDB-Connection."
        '
        'dbgrSQL
        '
        Me.dbgrSQL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbgrSQL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbgrSQL.Location = New System.Drawing.Point(3, 43)
        Me.dbgrSQL.Name = "dbgrSQL"
        Me.dbgrSQL.Size = New System.Drawing.Size(597, 378)
        Me.dbgrSQL.TabIndex = 0
        '
        'gbStatus
        '
        Me.gbStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbStatus.Controls.Add(Me.lbStatus)
        Me.gbStatus.Location = New System.Drawing.Point(3, 464)
        Me.gbStatus.Name = "gbStatus"
        Me.gbStatus.Size = New System.Drawing.Size(662, 77)
        Me.gbStatus.TabIndex = 16
        Me.gbStatus.TabStop = False
        Me.gbStatus.Text = "Status"
        '
        'lbStatus
        '
        Me.lbStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbStatus.AutoSize = True
        Me.lbStatus.Location = New System.Drawing.Point(9, 16)
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(37, 13)
        Me.lbStatus.TabIndex = 0
        Me.lbStatus.Text = "Status"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.btnConnect)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnConnectMSSQL)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnDisconnect)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnLogin)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnLogout)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnGetClients)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnGetProjects)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnGetUsers)
        Me.FlowLayoutPanel3.Controls.Add(Me.btnGetTimes)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(675, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(113, 547)
        Me.FlowLayoutPanel3.TabIndex = 17
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(3, 11)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(98, 23)
        Me.btnConnect.TabIndex = 18
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnConnectMSSQL
        '
        Me.btnConnectMSSQL.Location = New System.Drawing.Point(3, 40)
        Me.btnConnectMSSQL.Name = "btnConnectMSSQL"
        Me.btnConnectMSSQL.Size = New System.Drawing.Size(98, 23)
        Me.btnConnectMSSQL.TabIndex = 25
        Me.btnConnectMSSQL.Text = "Connect MSSQL"
        Me.btnConnectMSSQL.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(3, 69)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(98, 23)
        Me.btnDisconnect.TabIndex = 19
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(3, 98)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(98, 23)
        Me.btnLogin.TabIndex = 23
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnLogout
        '
        Me.btnLogout.Location = New System.Drawing.Point(3, 127)
        Me.btnLogout.Name = "btnLogout"
        Me.btnLogout.Size = New System.Drawing.Size(98, 23)
        Me.btnLogout.TabIndex = 24
        Me.btnLogout.Text = "Logout"
        Me.btnLogout.UseVisualStyleBackColor = True
        '
        'btnGetClients
        '
        Me.btnGetClients.Location = New System.Drawing.Point(3, 156)
        Me.btnGetClients.Name = "btnGetClients"
        Me.btnGetClients.Size = New System.Drawing.Size(98, 23)
        Me.btnGetClients.TabIndex = 20
        Me.btnGetClients.Text = "GetClients"
        Me.btnGetClients.UseVisualStyleBackColor = True
        '
        'btnGetProjects
        '
        Me.btnGetProjects.Location = New System.Drawing.Point(3, 185)
        Me.btnGetProjects.Name = "btnGetProjects"
        Me.btnGetProjects.Size = New System.Drawing.Size(98, 23)
        Me.btnGetProjects.TabIndex = 21
        Me.btnGetProjects.Text = "GetProjects"
        Me.btnGetProjects.UseVisualStyleBackColor = True
        '
        'btnGetUsers
        '
        Me.btnGetUsers.Location = New System.Drawing.Point(3, 214)
        Me.btnGetUsers.Name = "btnGetUsers"
        Me.btnGetUsers.Size = New System.Drawing.Size(98, 23)
        Me.btnGetUsers.TabIndex = 22
        Me.btnGetUsers.Text = "GetUsers"
        Me.btnGetUsers.UseVisualStyleBackColor = True
        '
        'btnGetTimes
        '
        Me.btnGetTimes.Location = New System.Drawing.Point(3, 243)
        Me.btnGetTimes.Name = "btnGetTimes"
        Me.btnGetTimes.Size = New System.Drawing.Size(98, 23)
        Me.btnGetTimes.TabIndex = 26
        Me.btnGetTimes.Text = "GetTimes"
        Me.btnGetTimes.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(788, 547)
        Me.Controls.Add(Me.FlowLayoutPanel3)
        Me.Controls.Add(Me.gbStatus)
        Me.Controls.Add(Me.TabControl1)
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XTAPI Sample VB"
        Me.TabControl1.ResumeLayout(False)
        Me.tsClients.ResumeLayout(False)
        Me.gbClientdata.ResumeLayout(False)
        Me.gbClientdata.PerformLayout()
        Me.paButtonsClient.ResumeLayout(False)
        Me.paButtonsClient.PerformLayout()
        Me.tsProjects.ResumeLayout(False)
        Me.gbProjectdata.ResumeLayout(False)
        Me.gbProjectdata.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.tsUsers.ResumeLayout(False)
        Me.gbUserdata.ResumeLayout(False)
        Me.gbUserdata.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.tsTimestamps.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.gbTimes.ResumeLayout(False)
        Me.gbTimes.PerformLayout()
        Me.tsFunctions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbCalc.ResumeLayout(False)
        Me.gbCalc.PerformLayout()
        Me.tsADO.ResumeLayout(False)
        CType(Me.dbgrSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatus.ResumeLayout(False)
        Me.gbStatus.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tsClients As System.Windows.Forms.TabPage
    Friend WithEvents lvClients As System.Windows.Forms.ListView
    Friend WithEvents chClientID As System.Windows.Forms.ColumnHeader
    Friend WithEvents chClientname As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsProjects As System.Windows.Forms.TabPage
    Friend WithEvents tsFunctions As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCalc As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbFindProjectname As System.Windows.Forms.Label
    Friend WithEvents btnFindProject As System.Windows.Forms.Button
    Friend WithEvents lbFindClientname As System.Windows.Forms.Label
    Friend WithEvents btnFindClient As System.Windows.Forms.Button
    Friend WithEvents lbFindUsername As System.Windows.Forms.Label
    Friend WithEvents btnFindUser As System.Windows.Forms.Button
    Friend WithEvents lbSelectProjectname As System.Windows.Forms.Label
    Friend WithEvents btnSelectProject As System.Windows.Forms.Button
    Friend WithEvents lbSelectClientname As System.Windows.Forms.Label
    Friend WithEvents btnSelectClient As System.Windows.Forms.Button
    Friend WithEvents lbSelectUsername As System.Windows.Forms.Label
    Friend WithEvents btnSelectUser As System.Windows.Forms.Button
    Friend WithEvents lbMinutesNeeded As System.Windows.Forms.Label
    Friend WithEvents btnCalcTimestampTotal As System.Windows.Forms.Button
    Friend WithEvents tsUsers As System.Windows.Forms.TabPage
    Friend WithEvents gbStatus As System.Windows.Forms.GroupBox
    Friend WithEvents lbStatus As System.Windows.Forms.Label
    Friend WithEvents lvProjects As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvUsers As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents paButtonsClient As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClientNew As System.Windows.Forms.Button
    Friend WithEvents btnClientDelete As System.Windows.Forms.Button
    Friend WithEvents btnClientEdit As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnProjectNew As System.Windows.Forms.Button
    Friend WithEvents btnProjectDelete As System.Windows.Forms.Button
    Friend WithEvents btnProjectEdit As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnUserNew As System.Windows.Forms.Button
    Friend WithEvents btnUserDelete As System.Windows.Forms.Button
    Friend WithEvents btnUserEdit As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnLogout As System.Windows.Forms.Button
    Friend WithEvents btnGetClients As System.Windows.Forms.Button
    Friend WithEvents btnGetProjects As System.Windows.Forms.Button
    Friend WithEvents btnGetUsers As System.Windows.Forms.Button
    Friend WithEvents btnConnectMSSQL As System.Windows.Forms.Button
    Friend WithEvents gbClientdata As System.Windows.Forms.GroupBox
    Friend WithEvents memClientdata As System.Windows.Forms.TextBox
    Friend WithEvents gbProjectdata As System.Windows.Forms.GroupBox
    Friend WithEvents memProjectdata As System.Windows.Forms.TextBox
    Friend WithEvents gbUserdata As System.Windows.Forms.GroupBox
    Friend WithEvents memuserdata As System.Windows.Forms.TextBox
    Friend WithEvents tsADO As System.Windows.Forms.TabPage
    Friend WithEvents dbgrSQL As System.Windows.Forms.DataGridView
    Friend WithEvents lbOLEDB_Demo As System.Windows.Forms.Label
    Friend WithEvents btnProjectGetSet As System.Windows.Forms.Button
    Friend WithEvents tsTimestamps As System.Windows.Forms.TabPage
    Friend WithEvents gbTimes As System.Windows.Forms.GroupBox
    Friend WithEvents memTimestampdata As System.Windows.Forms.TextBox
    Friend WithEvents lvTimes As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnGetTimes As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnTimestampNew As System.Windows.Forms.Button
    Friend WithEvents btnTimestampDelete As System.Windows.Forms.Button
    Friend WithEvents btnTimestampEdit As System.Windows.Forms.Button
    Friend WithEvents btnRecalcProjectTotals As System.Windows.Forms.Button
    Friend WithEvents btnClientAddContact As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbSizeOfClient As System.Windows.Forms.Label
    Friend WithEvents lbSizeOfProject As System.Windows.Forms.Label
    Friend WithEvents lbSizeOfUser As System.Windows.Forms.Label
    Friend WithEvents lbSizeOfTimestamp As System.Windows.Forms.Label

End Class
