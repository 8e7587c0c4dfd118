' Drives the XTAPI time-tracking library from one form: showing the form runs the connect path,
' which initializes the DLL, opens the database, warns on a structure-revision mismatch, then
' loads the clients list and a direct OLEDB grid. Each list loader splits the delimited string
' list the DLL returns, puts the record guid in the item text and the detail in one sub item; the
' edit, delete and detail handlers later read that guid back from SelectedItems(0). Almost every
' action ends in DisplayStatus, the one place that recomputes the status text and every button's
' enabled state from the connection and the four list selections. XTInitialize must succeed before
' any database call, and both Disconnect and closing the form disconnect before XTFinalize.
Imports System.Text
Imports System.Runtime.InteropServices

Public Class FormMain

    ''' <summary>
    ''' Reusing the Connect handler makes startup take the same initialize, connect, revision-check
    ''' and load path as the button. A failed connect still reaches its DisplayStatus call, which
    ''' leaves only Connect enabled.
    ''' </summary>
    Private Sub FormMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Call btnConnect_Click(btnConnect, e)
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'Disconnect database and finalize XTAPI
        If XTDatabaseIsConnected() Then XTDatabaseDisconnect()
        XTFinalize()
    End Sub

    '// Updates the statusbar and the enabledstate of controls
    Private Sub DisplayStatus()
        Dim systemdata As XTSystemdata = Nothing
        ' Declared as Object so the disconnected branch can replace the StringBuilder with an
        ' empty String; username.ToString then works for both types, and an empty result is what
        ' enables the Login button below.
        Dim username As Object = New StringBuilder(80)

        lbStatus.Text = "XTAPI.DLL Loaded."

        '// If connected to database get systemdata and display additional information
        If CBool(XTDatabaseIsConnected()) Then
            ' Filled only on this connected branch, so the fields read in the Format call below
            ' always come from the DLL.
            XTSystemGetData(systemdata)
            ' The name is written into the 80-character buffer; Login ends up enabled only when
            ' this yields an empty name, and Logout only when it yields a nonempty one.
            XTCurrentUserGetName(username)
            ' XTC_REVISION is the value this program was built with, shown beside the DLL's own
            ' revision so a mismatch is visible in the status bar as well as in the warning at
            ' connect time.
            lbStatus.Text = String.Format("Connected to database." & vbCrLf & "CurrentUser = {0} | Users = {1} | MaxUsers = {2}" & vbCrLf & "PatchlevelDB = {3} | PatchlevelApplication = {4} | DLL-Version: {5} | DLL-Revision: {6} | DLL-Header-Revision: {7}" & vbCrLf & "ConnectionIniFilename = {8}", _
                                          username, _
                                          systemdata.CurrentUserCount, _
                                          systemdata.LicenceUserCount, _
                                          systemdata.PatchlevelDB, _
                                          systemdata.PatchlevelApplication, _
                                          systemdata.version, _
                                          systemdata.revision, _
                                          XTC_REVISION, _
                                          systemdata.ConnectionIniFilename)
        Else
            lbStatus.Text = "XTAPI.DLL loaded. Not connected to database."
            username = ""
        End If

        '// Define enabledstate for buttons
        btnConnect.Enabled = Not CBool(XTDatabaseIsConnected())
        btnDisconnect.Enabled = CBool(XTDatabaseIsConnected())
        ' Worked cases: disconnected gives Login False and Logout False; connected with an empty
        ' name gives Login True and Logout False; connected with a name gives Login False and
        ' Logout True.
        btnLogin.Enabled = btnDisconnect.Enabled And (username.ToString = "")
        btnLogout.Enabled = btnDisconnect.Enabled And Not btnLogin.Enabled
        btnGetClients.Enabled = btnDisconnect.Enabled
        btnGetProjects.Enabled = btnDisconnect.Enabled
        btnGetUsers.Enabled = btnDisconnect.Enabled
        btnGetTimes.Enabled = btnDisconnect.Enabled

        btnClientNew.Enabled = btnDisconnect.Enabled
        ' Edit, Delete and Add Contact need both a selection and a connection, because their
        ' handlers read SelectedItems(0) without checking for an empty selection.
        btnClientEdit.Enabled = (lvClients.SelectedIndices.Count > 0) And btnDisconnect.Enabled
        btnClientDelete.Enabled = btnClientEdit.Enabled
        btnClientAddContact.Enabled = btnClientEdit.Enabled

        btnProjectNew.Enabled = btnDisconnect.Enabled
        ' The Get/Set demo button shares the Edit gating because it also reads the selected
        ' project's guid.
        btnProjectEdit.Enabled = (lvProjects.SelectedIndices.Count > 0) And btnDisconnect.Enabled
        btnProjectDelete.Enabled = btnProjectEdit.Enabled
        btnProjectGetSet.Enabled = btnProjectEdit.Enabled

        btnUserNew.Enabled = btnDisconnect.Enabled
        btnUserEdit.Enabled = (lvUsers.SelectedIndices.Count > 0) And btnDisconnect.Enabled
        btnUserDelete.Enabled = btnUserEdit.Enabled

        btnTimestampNew.Enabled = btnDisconnect.Enabled
        btnTimestampEdit.Enabled = (lvTimes.SelectedIndices.Count > 0) And btnDisconnect.Enabled
        btnTimestampDelete.Enabled = btnTimestampEdit.Enabled

        ' Marshal.SizeOf gives the unmanaged size of each structure as .NET marshals it, so the
        ' sizes can be compared with the layout the DLL uses.
        lbSizeOfClient.Text = String.Format("sizeof(XTClientdata)= {0} bytes", Marshal.SizeOf(GetType(XTClientdata)))
        lbSizeOfProject.Text = String.Format("sizeof(XTProjectdata)= {0} bytes", Marshal.SizeOf(GetType(XTProjectdata)))
        lbSizeOfUser.Text = String.Format("sizeof(XTUserdata)= {0} bytes", Marshal.SizeOf(GetType(XTUserdata)))
        lbSizeOfTimestamp.Text = String.Format("sizeof(XTTimestampdata)= {0} bytes", Marshal.SizeOf(GetType(XTTimestampdata)))
    End Sub

    '// If selection is changed in any listview display additional "normalized" data
    Private Sub lvClients_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTimes.SelectedIndexChanged, lvUsers.SelectedIndexChanged, lvProjects.SelectedIndexChanged, lvClients.SelectedIndexChanged
        ' One handler serves all four list views and rebuilds all four detail boxes no matter
        ' which view raised the event; each box is cleared first, so a view with no selection, or
        ' a failed GetData, leaves its box empty.
        Dim guid As String
        Dim clientdata As XTClientdata = Nothing
        Dim projectdata As XTProjectdata = Nothing
        Dim userdata As XTUserdata = Nothing
        Dim timestampdata As XTTimestampdata = Nothing

        '// CLIENTS //
        memClientdata.Text = ""
        If lvClients.SelectedIndices.Count > 0 Then
            ' The item text holds token 1 of the list line, the record guid written by
            ' btnGetClients_Click, which is the key XTClientGetData expects.
            guid = lvClients.SelectedItems(0).Text

            ' The detail box is only filled when the DLL reports success; on failure it keeps the
            ' empty text set above.
            If XTClientGetData(guid, clientdata) Then
                memClientdata.Text = String.Format("Client Name = {0}" & vbCrLf & "ClientId = {1}", clientdata.clientname.ToString, clientdata.clientid)
            End If
        End If

        '// PROJECTS //
        memProjectdata.Text = ""
        If lvProjects.SelectedIndices.Count > 0 Then
            guid = lvProjects.SelectedItems(0).Text

            If XTProjectGetData(guid, projectdata) Then
                memProjectdata.Text = String.Format("Project name = {0}" & vbCrLf & "Projectnumber = {1}", projectdata.projectname.ToString, projectdata.projectnumber.ToString)
            End If
        End If

        '// USERS //
        memuserdata.Text = ""
        If lvUsers.SelectedIndices.Count > 0 Then
            guid = lvUsers.SelectedItems(0).Text

            If XTUserGetData(guid, userdata) Then
                ' loginname and persnr come from the structure filled by XTUserGetData, not from
                ' the list view's sub item.
                memuserdata.Text = String.Format("User name = {0}" & vbCrLf & "Pers.No. = {1}", userdata.loginname.ToString(), userdata.persnr)
            End If
        End If

        '// TIMESTAMPS //
        memTimestampdata.Text = ""
        If lvTimes.SelectedIndices.Count > 0 Then
            guid = lvTimes.SelectedItems(0).Text

            If XTTimestampGetData(guid, timestampdata) Then
                ' Five fields of the timestamp structure go into one block, one per line; the
                ' comment field is the free text entered for the timestamp.
                memTimestampdata.Text = String.Format("Times_Nr = {0}" & vbCrLf & "Minutesneeded = {1}" & vbCrLf & "State = {2}" & vbCrLf & "Manualentry = {3}" & vbCrLf & "Comment = {4}" & vbCrLf, _
                                                      timestampdata.times_nr.ToString, _
                                                      timestampdata.minutesneeded, _
                                                      timestampdata.state, _
                                                      timestampdata.manualentry, _
                                                      timestampdata.comment.ToString)
            End If
        End If

        ' Refreshing here keeps each list's Edit and Delete buttons in step with its selection
        ' after every change.
        DisplayStatus()
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim systemdata As XTSystemdata = Nothing

        ' XTInitialize must return 1 before any database call. If it or the connect fails, nothing
        ' is loaded and the DisplayStatus call at the end shows the disconnected state.
        If XTInitialize() = 1 Then
            '// Get systemdata to check DLL-Version
            If XTDatabaseConnect(XTC_FALSE, XTC_FALSE, XTC_TRUE) = 1 Then
                XTSystemGetData(systemdata)
                ' The check only warns; loading still goes ahead after the message box is closed.
                If systemdata.revision <> XTC_REVISION Then
                    MessageBox.Show(String.Format("Your applications DLL structure revision number does not match the DLLs structure revision number." & vbCrLf & vbCrLf & "This application: {0}" & vbCrLf & " Revision: v{1}" & vbCrLf & vbCrLf & "XTAPI.DLL: {2}" & vbCrLf & " Revision: v{3}" & vbCrLf & vbCrLf & "This might lead to complications.", systemdata.AppFilename, XTC_REVISION, systemdata.DLLFilename, systemdata.revision), "DLL-Version differs", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End If

                ' btnConnect is passed as sender, so the clients list is filled through the same
                ' handler as its button. ReadDirectData then fills the SQL grid from the same
                ' database.
                btnGetClients_Click(btnConnect, e)
                ReadDirectData()
            End If
        End If

        DisplayStatus()
    End Sub

    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click
        ' Finalizing as well as disconnecting means a later reconnect goes back through
        ' XTInitialize in btnConnect_Click.
        XTDatabaseDisconnect()
        XTFinalize()

        DisplayStatus()
    End Sub

    '// Demonstration on how to get a connectionstring for OLEDB and read data directly
    Private Sub ReadDirectData()
        ' Sized for 2000 characters so the DLL can write the full OLEDB connection string into it.
        Dim connectionstring As New StringBuilder(2000)
        Dim DBConnection As System.Data.OleDb.OleDbConnection = Nothing
        Dim dbAdapter As System.Data.OleDb.OleDbDataAdapter
        Dim datasetResult As New DataSet()
        ' Reads the whole times table, with no filter or ordering, so the grid shows raw rows next
        ' to the filtered lists on the tabs.
        Dim selectstring As String = "select * from times"

        '// Get oledb-connectionstring
        XTDatabaseGetConnectionString(connectionstring)

        '// Read data from database
        Try
            ' Any failure while creating, opening or filling is caught and shown in a message box,
            ' so the grid keeps its previous data.
            '// Open OLEDB-Connection to database
            DBConnection = New System.Data.OleDb.OleDbConnection(connectionstring.ToString)
            DBConnection.Open()
            dbAdapter = New System.Data.OleDb.OleDbDataAdapter(selectstring, DBConnection)
            dbAdapter.Fill(datasetResult)

            '// Display data in a datagrid
            dbgrSQL.DataSource = datasetResult.Tables(0)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The Finally block runs whether Fill succeeded or threw; DBConnection is still
            ' Nothing if the constructor itself threw, hence the check before Dispose.
            If DBConnection IsNot Nothing Then DBConnection.Dispose()
        End Try

        ' Reading directly does not change the connection, but refreshing keeps the buttons
        ' consistent when this is called on its own.
        DisplayStatus()
    End Sub

    Private Sub btnSelectUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectUser.Click
        Dim username As New StringBuilder(80)
        ' GUID_LENGTH sizes the buffer the dialog writes the chosen user's guid into; the name is
        ' then looked up from that guid.
        Dim userguid As New StringBuilder(GUID_LENGTH)

        '// Show selection dialog
        If CBool(XTSelectUser(userguid, "", "", "")) Then
            XTUserGetName(username, userguid.ToString, XTC_TRUE)
            lbSelectUsername.Text = username.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectClient.Click
        Dim clientname As New StringBuilder(80)
        Dim clientguid As New StringBuilder(GUID_LENGTH)

        '// Show selection dialog
        If CBool(XTSelectClient(clientguid, "", "", "")) Then
            XTClientGetName(clientname, clientguid.ToString)
            lbSelectClientname.Text = clientname.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnSelectProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectProject.Click
        ' Project names get a 255-character buffer, while client and user names use 80.
        Dim projectname As New StringBuilder(255)
        Dim projectguid As New StringBuilder(GUID_LENGTH)
        ' userguid and clientguid are also passed as output buffers to the dialog, but only
        ' projectguid is read afterwards.
        Dim userguid As New StringBuilder(GUID_LENGTH)
        Dim clientguid As New StringBuilder(GUID_LENGTH)

        '// Show selection dialog
        If CBool(XTSelectProject(projectguid, userguid, clientguid, "", "", "")) Then
            XTProjectGetName(projectname, projectguid.ToString, XTC_TRUE)
            lbSelectProjectname.Text = projectname.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnFindClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindClient.Click
        Dim clientname As New StringBuilder(80)
        Dim clientguid As New StringBuilder(GUID_LENGTH)
        Dim clientnumber As String

        ' Cancel and an empty answer both give "", which stops here; text that does not parse as
        ' an Integer also stops, so "42" is searched but "K-42" is not.
        clientnumber = InputBox("Kundennummer:")
        If clientnumber = "" Then Exit Sub
        If Not Integer.TryParse(clientnumber, Nothing) Then Exit Sub

        If XTFindClientGUIDByNr(clientguid, clientnumber) Then
            XTClientGetName(clientname, clientguid.ToString)
            lbFindClientname.Text = clientname.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnFindProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindProject.Click
        Dim projectname As New StringBuilder(255)
        Dim projectguid As New StringBuilder(GUID_LENGTH)
        Dim projectnumber As String

        ' Unlike client and user numbers, project numbers are not checked as integers, so any
        ' nonempty text goes to the search.
        projectnumber = InputBox("Projektnummer:")
        If projectnumber = "" Then Exit Sub

        If XTFindProjectGUIDByNr(projectguid, projectnumber) Then
            XTProjectGetName(projectname, projectguid.ToString, XTC_TRUE)
            lbFindProjectname.Text = projectname.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnFindUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindUser.Click
        Dim username As New StringBuilder(80)
        Dim userguid As New StringBuilder(GUID_LENGTH)
        Dim usernr As String

        usernr = InputBox("PersNr:")
        If usernr = "" Then Exit Sub
        If Not Integer.TryParse(usernr, Nothing) Then Exit Sub

        If XTFindUserGUIDByNr(userguid, usernr) Then
            XTUserGetName(username, userguid.ToString, XTC_TRUE)
            lbFindUsername.Text = username.ToString
            DisplayStatus()
        End If
    End Sub

    Private Sub btnCalcTimestampTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcTimestampTotal.Click
        Dim userguid As New StringBuilder(GUID_LENGTH)
        Dim minutes As Integer
        Dim dtStart, dtEnd As SYSTEMTIME

        '// Selection username
        If XTSelectUser(userguid, "", "", "") Then
            ' The result is in minutes. With "/" the division is floating point, so 90 minutes
            ' shows as "1.5 Stunden" and 45 as "0.75 Stunden".
            minutes = XTCalcTotalMinutes(userguid.ToString, "", "", "", -1, dtStart, dtEnd)
            lbMinutesNeeded.Text = (minutes / 60).ToString & " Stunden"

            DisplayStatus()
        End If
    End Sub

    '// Selecting a tab reloads its list. Mono raises a tab page's Enter at every focus change
    '// inside the page, which reloaded the list under a selection before its buttons could use it.
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Only one of these four tests can match the selected tab; any other tab reloads nothing.
        If TabControl1.SelectedTab Is tsClients Then btnGetClients_Click(sender, e)
        If TabControl1.SelectedTab Is tsProjects Then btnGetProjects_Click(sender, e)
        If TabControl1.SelectedTab Is tsUsers Then btnGetUsers_Click(sender, e)
        If TabControl1.SelectedTab Is tsTimestamps Then btnGetTimes_Click(sender, e)
    End Sub

    '// Read all clients, split returned stringlist and display in listview
    Private Sub btnGetClients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetClients.Click
        ' Also runs when the Clients tab is selected, so each visit reloads the list. The list is
        ' cleared first so that reloading never duplicates rows.
        Dim Returnstring As StringBuilder
        Dim stringList As New List(Of String)
        Dim line As String
        Dim lvItem As ListViewItem

        '// Clear listview
        lvClients.Items.Clear()
        ' Calling the selection handler directly clears the detail boxes and refreshes the buttons
        ' right after the list is emptied.
        lvClients_SelectedIndexChanged(sender, e) ' Mono's Items.Clear() raises no SelectedIndexChanged, Windows does

        'Read list and split stringlist to listview-collection
        If XTClientGetList(Returnstring) Then
            stringList = XTBuildStringlistFromString(Returnstring.ToString)
            For Each line In stringList
                ' Tokens are numbered from 1: a line "G1;Acme" gives item text "G1", image index
                ' 0, and sub item "Acme". The guid must stay in the item text because every other
                ' handler reads it from there.
                lvItem = New ListViewItem(XTGetToken(line, 1, ";"), 0)
                lvItem.SubItems.Add(XTGetToken(line, 2, ";"))
                lvClients.Items.Add(lvItem)
            Next

            DisplayStatus()
        End If
    End Sub

    '// Read all projects, split returned stringlist and display in listview
    Private Sub btnGetProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetProjects.Click
        Dim Returnstring As StringBuilder
        Dim stringList As New List(Of String)
        Dim line As String
        Dim lvItem As ListViewItem

        '// Clear listview
        lvProjects.Items.Clear()
        lvClients_SelectedIndexChanged(sender, e) ' Mono's Items.Clear() raises no SelectedIndexChanged, Windows does

        'Read list and split stringlist to listview-collection
        If XTProjectGetList(Returnstring, "", "", "") Then
            stringList = XTBuildStringlistFromString(Returnstring.ToString)
            For Each line In stringList
                '1=Guid;2=Projectname;3=Projectnumber;4=ClientGuid;5=Clientname;6=Clientnumber
                lvItem = New ListViewItem(XTGetToken(line, 1, ";"), 0)
                ' Only the guid and project name are shown; the other tokens listed above are read
                ' but not displayed.
                lvItem.SubItems.Add(XTGetToken(line, 2, ";"))
                lvProjects.Items.Add(lvItem)
            Next

            DisplayStatus()
        End If
    End Sub

    '// Read all users, split returned stringlist and display in listview
    Private Sub btnGetUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetUsers.Click
        Dim Returnstring As StringBuilder
        Dim stringList As New List(Of String)
        Dim line As String
        Dim lvItem As ListViewItem

        '// Clear listview
        lvUsers.Items.Clear()
        lvClients_SelectedIndexChanged(sender, e) ' Mono's Items.Clear() raises no SelectedIndexChanged, Windows does

        'Read list and split stringlist to listview-collection
        If XTUserGetList(Returnstring) Then
            stringList = XTBuildStringlistFromString(Returnstring.ToString)
            For Each line In stringList
                '1=Guid;2=Persnr;3=Firstname;4=Lastname;5=Loginname
                lvItem = New ListViewItem(XTGetToken(line, 1, ";"), 0)
                ' Tokens 2 and 3, the personnel number and first name, are joined with a space
                ' into one sub item.
                lvItem.SubItems.Add(XTGetToken(line, 2, ";") & " " & XTGetToken(line, 3, ";"))
                lvUsers.Items.Add(lvItem)
            Next

            DisplayStatus()
        End If
    End Sub

    '// Read all timestamps, split returned stringlist and display in listview
    Private Sub btnGetTimes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetTimes.Click
        ' This list comes back as a pointer to a native ANSI string instead of a StringBuilder; it
        ' is copied with PtrToStringAnsi and then released with XTFreeString.
        Dim Returnstring As IntPtr
        Dim stringList As New List(Of String)
        Dim line As String
        Dim lvItem As ListViewItem
        Dim dtStart, dtEnd As SYSTEMTIME

        '// Clear listview
        lvTimes.Items.Clear()
        lvClients_SelectedIndexChanged(sender, e) ' Mono's Items.Clear() raises no SelectedIndexChanged, Windows does

        'Read list and split stringlist to listview-collection
        If XTTimestampGetList(Returnstring, "", "", "", "", -1, dtStart, dtEnd) Then
            stringList = XTBuildStringlistFromString(Marshal.PtrToStringAnsi(Returnstring))
            For Each line In stringList
                '1=timestampguid;2=projectguid;3=userguid;4=clientguid;5=startzeit;6=endzeit;7=minutesneeded
                lvItem = New ListViewItem(XTGetToken(line, 1, ";"), 0)
                ' With tokens 5, 6 and 7 as "08:00", "09:30" and "90", the sub item reads "08:00 -
                ' 09:30 = 90 min".
                lvItem.SubItems.Add(XTGetToken(line, 5, ";") & " - " & XTGetToken(line, 6, ";") & " = " & XTGetToken(line, 7, ";") & " min")
                lvTimes.Items.Add(lvItem)
            Next

            ' Freed only after the loop, because the managed copy in stringList is all the loop
            ' needs; freeing earlier would leave PtrToStringAnsi reading released memory.
            XTFreeString(Returnstring)

            DisplayStatus()
        End If
    End Sub

    Private Sub btnClientNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientNew.Click
        ' The dialog writes the new record's guid here; it is not used further, since reloading
        ' the list picks up the new client anyway.
        Dim clientguid As New StringBuilder(GUID_LENGTH)

        '// Show dialog for new client
        If CBool(XTDialogClientNew(clientguid)) = True Then
            '// Update data on form if user confirms data
            btnGetClients_Click(btnGetClients, e)
        End If
    End Sub

    Private Sub btnClientDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientDelete.Click
        Dim guid As String

        ' Read before the confirmation prompt; the Delete button is only enabled while a client is
        ' selected.
        guid = lvClients.SelectedItems(0).Text

        If MessageBox.Show("Ausgewählten Kunden wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If XTClientDelete(guid) Then
                '// Update data on form if the record is deleted successfully
                btnGetClients_Click(btnGetClients, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the list also opens the edit dialog for the first selected client.
    ''' </summary>
    Private Sub btnClientEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientEdit.Click, lvClients.DoubleClick
        Dim guid As String

        guid = lvClients.SelectedItems(0).Text

        If CBool(XTDialogClientEdit(guid)) Then
            '// Update data on form if user confirms data
            btnGetClients_Click(btnGetClients, e)
        End If
    End Sub

    Private Sub btnProjectNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectNew.Click
        Dim projectguid As New StringBuilder(GUID_LENGTH)

        '// Show dialog for new project
        If CBool(XTDialogProjectNew(projectguid, "", "")) = True Then
            '// Update data on form if user confirms data
            btnGetProjects_Click(btnGetProjects, e)
        End If
    End Sub

    Private Sub btnProjectDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectDelete.Click
        If MessageBox.Show("Ausgewähltes Projekt wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' The guid is read from the selection only after the user confirms.
            If XTProjectDelete(lvProjects.SelectedItems(0).Text) Then
                '// Update data on form if the record is deleted successfully
                btnGetProjects_Click(btnGetProjects, e)
            End If
        End If
    End Sub

    Private Sub btnProjectEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectEdit.Click, lvProjects.DoubleClick
        If CBool(XTDialogProjectEdit(lvProjects.SelectedItems(0).Text)) Then
            '// Update data on form if user confirms data
            btnGetProjects_Click(btnGetProjects, e)
        End If
    End Sub

    Private Sub btnUserNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserNew.Click
        Dim userguid As New StringBuilder(GUID_LENGTH)

        '// Show dialog for new user
        If CBool(XTDialogUserNew(userguid, "NewUser")) = True Then
            '// Update data on form if user confirms data
            btnGetUsers_Click(btnGetUsers, e)
        End If
    End Sub

    Private Sub btnUserDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserDelete.Click
        If MessageBox.Show("Ausgewählten Benutzer wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If XTUserDelete(lvUsers.SelectedItems(0).Text) Then
                '// Update data on form if the record is deleted successfully
                btnGetUsers_Click(btnGetUsers, e)
            End If
        End If
    End Sub

    Private Sub btnUserEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserEdit.Click, lvUsers.DoubleClick
        If CBool(XTDialogUserEdit(lvUsers.SelectedItems(0).Text)) Then
            '// Update data on form if user confirms data
            btnGetUsers_Click(btnGetUsers, e)
        End If
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim userguid As New StringBuilder(GUID_LENGTH)

        '// Login
        If CBool(XTSelectUser(userguid, "", "Mitarbeiter für Login wählen", "Bitte wählen Sie einen Mitarbeiter für den Sie sich einloggen wollen.")) = True Then
            ' The guid chosen in the dialog above is passed straight to the login call;
            ' DisplayStatus then picks up the new current user name and swaps Login for Logout.
            XTLoginByUserNr(userguid.ToString, XTC_TRUE)

            DisplayStatus()
        End If
    End Sub

    Private Sub btnLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogout.Click
        ' After logout DisplayStatus reads an empty current user name, which enables Login again.
        XTLogout()

        DisplayStatus()
    End Sub

    Private Sub btnConnectMSSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnectMSSQL.Click
        ' Cancel on any prompt yields an empty string, which is passed through unchanged.
        Dim server As String = InputBox("Servername:")
        Dim dbname As String = InputBox("Databasename:")
        Dim username As String = InputBox("Username:")
        Dim userpassword As String = InputBox("Password:")

        ' The result is not checked here; DisplayStatus reads the connection state afterwards and
        ' sets the buttons from it.
        XTDatabaseConnectMSSQL(server, dbname, username, userpassword, XTC_TRUE, XTC_TRUE, XTC_FALSE, XTC_TRUE)

        DisplayStatus()
    End Sub

    Private Sub btnProjectGetSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectGetSet.Click
        Dim projectdata As XTProjectdata = Nothing

        ' Read, modify, write: the whole record is fetched first so that XTProjectSetData writes
        ' back every other field unchanged and only blinking and addtimestampmode differ.
        If XTProjectGetData(lvProjects.SelectedItems(0).Text, projectdata) Then
            projectdata.blinking = XTC_TRUE
            projectdata.addtimestampmode = 2
            XTProjectSetData(projectdata)
        End If
    End Sub

    Private Sub btnDeleteTimestamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimestampDelete.Click
        Dim guid As String

        ' The guid is taken before the confirmation prompt, while the selection is still the one
        ' the user acted on.
        guid = lvTimes.SelectedItems(0).Text

        If MessageBox.Show("Ausgewählten Zeitstempel wirklich löschen?", "Datensatz löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If XTTimestampDelete(guid) Then
                '// Update data on form if the record is deleted successfully
                btnGetTimes_Click(btnGetTimes, e)
            End If
        End If
    End Sub

    Private Sub btnTimestampNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimestampNew.Click
        '// Show dialog for new timestamp
        If CBool(XTDialogTimestampManualEntry("", "")) = True Then
            '// Update data on form if user confirms data
            btnGetTimes_Click(btnGetTimes, e)
        End If
    End Sub

    Private Sub btnEditTimestamp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimestampEdit.Click
        ' Only a confirmed edit reloads the list, so a cancelled dialog keeps the current
        ' selection.
        If CBool(XTDialogTimestampEdit(lvTimes.SelectedItems(0).Text)) Then
            '// Update data on form if user confirms data
            btnGetTimes_Click(btnGetTimes, e)
        End If
    End Sub

    Private Sub btnRecalcProjectTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecalcProjectTotals.Click
        ' Recalculates the totals and, on success, reloads the projects list.
        If XTRecalcProjectTotalsAll("") Then
            btnGetProjects_Click(btnGetProjects, e)
        End If
    End Sub

    '// Demonstration on how to add a contact to a selected client and update the record
    Private Sub btnClientAddContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientAddContact.Click
        Dim contactguid As New StringBuilder(GUID_LENGTH)
        Dim clientguid As String
        Dim contactdata As XTClientContactdata = Nothing

        clientguid = lvClients.SelectedItems(0).Text

        ' The new contact is created for the selected client with fixed test values, and its guid
        ' is written into contactguid.
        If XTClientContactAdd(contactguid, clientguid, "TESTLASTNAME", "TESTFIRSTNAME", "TESTKONTAKT", XTC_ContactType_Contact) Then

            '// Now we have a valid contactguid and fetch contactdata to demonstrate that with XTClientContactSetData() we could change everything about this contact. To show a difference we are going to change the contactname
            If XTClientContactGetData(contactguid.ToString, contactdata) Then
                ' Three fields change on the fetched record; with " changed" appended,
                ' "TESTLASTNAME" becomes "TESTLASTNAME changed", and XTClientContactSetData writes
                ' the whole record back.
                contactdata.lastname = contactdata.lastname & " changed"
                contactdata.contacttype = XTC_ContactType_CEO
                contactdata.title = "Dr."

                XTClientContactSetData(contactdata)

                '// Update data on form if user confirms data
                btnClientEdit_Click(btnClientEdit, e)   'Enough for this demo
            End If
        End If
    End Sub
End Class
