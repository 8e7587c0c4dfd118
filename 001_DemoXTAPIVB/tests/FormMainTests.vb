''' <summary>The jobs of the VB program, driven through its FormMain, and the rules they rest on.</summary>
Public Class FormMainTests
    Inherits FormTest

    ''' <summary>
    ''' Queues the name as the zenity answer before clicking, because the new-client dialog reads
    ''' that answer when the button runs. Choose then selects the first row whose second column
    ''' contains the name and returns the GUID held in its first column.
    ''' </summary>
    Private Function NewClient(name As String) As String
        Zenity(name)
        Click("btnClientNew")
        Return Choose("lvClients", name)
    End Function

    Private Function NewProject(name As String) As String
        Zenity(name)
        Click("btnProjectNew")
        Return Choose("lvProjects", name)
    End Function

    ''' <summary>
    ''' Lists the users and picks the row containing "System". Its GUID becomes the zenity answer
    ''' the login dialog reads, and it is returned so that later user pickers can be answered with
    ''' it.
    ''' </summary>
    Private Function Login() As String
        Click("btnGetUsers")
        Dim admin = Choose("lvUsers", "System")
        Zenity(admin)
        Click("btnLogin")
        Return admin
    End Function

    ''' <summary>A manual timestamp of 90 minutes on project, for the logged-in user or the one answered before.</summary>
    Private Function NewTimestamp(project As String) As String
        ' Two lines are queued and read in order: the project GUID, then start, end and comment
        ' separated by pipes. From 08:00 to 09:30 gives 90 minutes.
        Zenity(project, "2026-01-05 08:00|2026-01-05 09:30|Meeting")
        Click("btnTimestampNew")
        Return Choose("lvTimes", "2026-01-05 08:00")
    End Function

    ''' <summary>
    ''' Runs right after SetUp, where the form's Shown handler has already connected. No one is
    ''' logged in yet, hence Users = 0.
    ''' </summary>
    <Test> Public Sub StartConnectsAndShowsTheStatus()
        StringAssert.Contains("Connected to database.", Status())
        StringAssert.Contains("Users = 0 | MaxUsers = 0", Status())
        StringAssert.Contains("PatchlevelDB = 1 | PatchlevelApplication = 1 | DLL-Version: 1.0 stand-in | DLL-Revision: 7", Status())
        ' The connection file is the per-test database path that SetUp put into XTAPI_DB.
        StringAssert.Contains("ConnectionIniFilename = " & Environment.GetEnvironmentVariable("XTAPI_DB"), Status())
        ' No Box answer was queued, so the harness closes the one modal box shown at start
        ' unanswered and records its title.
        Assert.AreEqual(1, BoxesShown.Count, "the OLE DB error box")
        Assert.IsNull(Find(Of DataGridView)("dbgrSQL").DataSource)
        Assert.IsFalse(Find(Of Button)("btnConnect").Enabled)
        Assert.IsTrue(Find(Of Button)("btnDisconnect").Enabled)
        Assert.IsTrue(Find(Of Button)("btnLogin").Enabled)
        Assert.AreEqual("sizeof(XTProjectdata)= 2524 bytes", Find(Of Label)("lbSizeOfProject").Text)
    End Sub

    ''' <summary>
    ''' The client written before the disconnect must still be listed after reconnecting, so the
    ''' list comes from the database file and not from form state.
    ''' </summary>
    <Test> Public Sub DisconnectConnectAndClose()
        NewClient("Acme")
        Click("btnDisconnect")
        Assert.AreEqual("XTAPI.DLL loaded. Not connected to database.", Status())
        Assert.IsFalse(Find(Of Button)("btnGetClients").Enabled)
        Assert.IsTrue(Find(Of Button)("btnConnect").Enabled)
        Click("btnConnect")
        StringAssert.Contains("Connected to database.", Status())
        CollectionAssert.AreEqual({"Acme"}, Rows("lvClients"))
        ' Closing the form must leave the database disconnected, so XTDatabaseIsConnected returns
        ' 0.
        Form.Close()
        Assert.AreEqual(0, XTDatabaseIsConnected())
    End Sub

    <Test> Public Sub ConnectMSSQLOpensTheNamedDatabase()
        NewClient("Acme")
        ' The four answers fill the connect input boxes in order. The status then ends with the
        ' second answer plus ".sqlite", so a different file is opened, and the client written
        ' earlier is absent there.
        Box("server", "other", "sa", "secret")
        Click("btnConnectMSSQL")
        StringAssert.EndsWith("other.sqlite", Status())
        Click("btnGetClients")
        CollectionAssert.IsEmpty(Rows("lvClients"))
    End Sub

    <Test> Public Sub ConnectMSSQLWithEmptyAnswersStaysUnconnected()
        ' With four empty answers the form ends up not connected, even though it had connected at
        ' start.
        Box("", "", "", "")
        Click("btnConnectMSSQL")
        Assert.AreEqual("XTAPI.DLL loaded. Not connected to database.", Status())
    End Sub

    ''' <summary>
    ''' Login sets the current user and Users = 1. Logout empties the name (hence two spaces in the
    ''' status) and swaps the two buttons' Enabled states back.
    ''' </summary>
    <Test> Public Sub LoginAndLogoutSwap()
        Login()
        StringAssert.Contains("CurrentUser = System Administrator | Users = 1", Status())
        Assert.IsFalse(Find(Of Button)("btnLogin").Enabled)
        Assert.IsTrue(Find(Of Button)("btnLogout").Enabled)
        Click("btnLogout")
        StringAssert.Contains("CurrentUser =  | Users = 0", Status())
        Assert.IsTrue(Find(Of Button)("btnLogin").Enabled)
        Assert.IsFalse(Find(Of Button)("btnLogout").Enabled)
    End Sub

    <Test> Public Sub ClientsAreListedWithDetails()
        NewClient("Acme")
        NewClient("Beta")
        Click("btnGetClients")
        ' Rows reads the second column; the first column holds the GUID in braces with uppercase
        ' hex.
        CollectionAssert.AreEqual({"Acme", "Beta"}, Rows("lvClients"))
        Dim guid = Choose("lvClients", "Beta")
        StringAssert.IsMatch("^\{[0-9A-F]{8}-([0-9A-F]{4}-){3}[0-9A-F]{12}\}$", guid)
        ' ClientId follows creation order, so Beta, created second, shows 2.
        Assert.AreEqual("Client Name = Beta" & vbCrLf & "ClientId = 2", Find(Of TextBox)("memClientdata").Text)
    End Sub

    <Test> Public Sub NewEditAndDeleteClient()
        NewClient("Acme")
        ' Edit works on the client NewClient left selected.
        Zenity("Acme Ltd")
        Click("btnClientEdit")
        CollectionAssert.AreEqual({"Acme Ltd"}, Rows("lvClients"))
        ' "Acme" still finds "Acme Ltd" because Choose matches with Contains.
        Choose("lvClients", "Acme")
        Zenity("Acme Inc")
        ' A double-click is raised by invoking the list view's protected OnDoubleClick through
        ' reflection; it opens the same edit dialog, which takes the queued name.
        Find(Of ListView)("lvClients").GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of ListView)("lvClients"), {EventArgs.Empty})
        ' Lets the queued window messages run before the rows are read.
        Pump()
        CollectionAssert.AreEqual({"Acme Inc"}, Rows("lvClients"))
        Choose("lvClients", "Acme")
        ' "Yes" is the button text the harness clicks in the confirmation box.
        Box("Yes")
        Click("btnClientDelete")
        CollectionAssert.IsEmpty(Rows("lvClients"))
        ' After a delete nothing is selected, so both buttons are disabled and the detail box is
        ' cleared.
        Assert.IsFalse(Find(Of Button)("btnClientDelete").Enabled Or Find(Of Button)("btnClientEdit").Enabled)
        Assert.AreEqual("", Find(Of TextBox)("memClientdata").Text)
    End Sub

    <Test> Public Sub DeleteAnsweredNoKeepsTheClient()
        NewClient("Acme")
        Box("No")
        ' Answering "No" must keep the record; the refresh checks the database and not just the
        ' list.
        Click("btnClientDelete")
        Click("btnGetClients")
        CollectionAssert.AreEqual({"Acme"}, Rows("lvClients"))
    End Sub

    <Test> Public Sub CancelAndEmptyFieldsChangeNothing()
        NewClient("Acme")
        ' Three dialogs in turn get CANCEL, an empty new name and an empty edit name; none of them
        ' may change the list.
        Zenity("CANCEL")
        Click("btnClientNew")
        Zenity("")
        Click("btnClientNew")
        Zenity("")
        Click("btnClientEdit")
        Click("btnGetClients")
        CollectionAssert.AreEqual({"Acme"}, Rows("lvClients"))
    End Sub

    <Test> Public Sub AddContactWritesItAndOpensTheClientEdit()
        NewClient("Acme")
        Zenity("Acme with contact")
        ' Add contact leads on into the client edit dialog, which consumes the queued name.
        Click("btnClientAddContact")
        CollectionAssert.AreEqual({"Acme with contact"}, Rows("lvClients"))
    End Sub

    <Test> Public Sub ProjectsAreListedWithDetails()
        NewProject("Alpha")
        NewProject("Beta")
        Click("btnGetProjects")
        CollectionAssert.AreEqual({"Alpha", "Beta"}, Rows("lvProjects"))
        Choose("lvProjects", "Beta")
        ' Projectnumber follows creation order, so Beta is 2.
        Assert.AreEqual("Project name = Beta" & vbCrLf & "Projectnumber = 2", Find(Of TextBox)("memProjectdata").Text)
    End Sub

    <Test> Public Sub NewEditAndDeleteProject()
        NewProject("Alpha")
        Zenity("Alpha 2")
        Click("btnProjectEdit")
        CollectionAssert.AreEqual({"Alpha 2"}, Rows("lvProjects"))
        Choose("lvProjects", "Alpha 2")
        Box("Yes")
        Click("btnProjectDelete")
        CollectionAssert.IsEmpty(Rows("lvProjects"))
    End Sub

    <Test> Public Sub ProjectGetSetWritesBlinkingAndTimestampMode()
        Dim guid = NewProject("Alpha")
        ' Get/Set reads the project and writes it back with blinking = 1 and addtimestampmode = 2,
        ' leaving the name unchanged.
        Click("btnProjectGetSet")
        Dim project As XTProjectdata = Nothing
        XTProjectGetData(guid, project)
        Assert.AreEqual(1, project.blinking)
        Assert.AreEqual(2, project.addtimestampmode)
        Assert.AreEqual("Alpha", project.projectname)
    End Sub

    <Test> Public Sub UsersAreListedWhenTheirTabIsSelected()
        ' Choose brings the users tab to the front; selecting the tab alone loads the list. At
        ' start the only user is number 1, shown as "1 System", with login name XTADMIN.
        Choose("lvUsers", "System")
        CollectionAssert.AreEqual({"1 System"}, Rows("lvUsers"))
        Assert.AreEqual("User name = XTADMIN" & vbCrLf & "Pers.No. = 1", Find(Of TextBox)("memuserdata").Text)
    End Sub

    <Test> Public Sub NewEditAndDeleteUser()
        ' One line carries two fields separated by a pipe; the new user gets Pers.No. 2 and is
        ' listed as "2 Max".
        Zenity("Max|Muster")
        Click("btnUserNew")
        Choose("lvUsers", "2 Max")
        Zenity("mmuster")
        Click("btnUserEdit")
        Choose("lvUsers", "2 Max")
        Assert.AreEqual("User name = mmuster" & vbCrLf & "Pers.No. = 2", Find(Of TextBox)("memuserdata").Text)
        Box("Yes")
        Click("btnUserDelete")
        CollectionAssert.AreEqual({"1 System"}, Rows("lvUsers"))
    End Sub

    <Test> Public Sub TimestampsAreListedWithDetails()
        Login()
        NewTimestamp(NewProject("Alpha"))
        Click("btnGetTimes")
        ' A row reads start, end and minutes: 08:00 to 09:30 is 90 min.
        CollectionAssert.AreEqual({"2026-01-05 08:00 - 2026-01-05 09:30 = 90 min"}, Rows("lvTimes"))
        Dim guid = Choose("lvTimes", "08:00")
        ' The details repeat the row GUID as Times_Nr, mark the entry as manual, and end with a
        ' trailing CrLf.
        Assert.AreEqual("Times_Nr = " & guid & vbCrLf & "Minutesneeded = 90" & vbCrLf & "State = 0" & vbCrLf & "Manualentry = 1" & vbCrLf & "Comment = Meeting" & vbCrLf, Find(Of TextBox)("memTimestampdata").Text)
    End Sub

    <Test> Public Sub NewEditAndDeleteTimestamp()
        Dim project = NewProject("Alpha")
        Click("btnGetUsers")
        ' No login here, so the user GUID is queued ahead of the timestamp lines; the dialog reads
        ' the user first, then the project and the times.
        Zenity(Choose("lvUsers", "System"))
        NewTimestamp(project)
        Zenity("Workshop")
        Click("btnTimestampEdit")
        Choose("lvTimes", "08:00")
        StringAssert.Contains("Comment = Workshop", Find(Of TextBox)("memTimestampdata").Text)
        Box("Yes")
        Click("btnTimestampDelete")
        CollectionAssert.IsEmpty(Rows("lvTimes"))
    End Sub

    <Test> Public Sub SelectDialogsShowTheChosenNames()
        Dim client = NewClient("Acme")
        Dim project = NewProject("Alpha")
        Click("btnGetUsers")
        Dim user = Choose("lvUsers", "System")
        ' One answer per select dialog, consumed in the order of the three clicks below. The user
        ' label shows the full name with the number in parentheses.
        Zenity(user, client, project)
        Click("btnSelectUser")
        Click("btnSelectClient")
        Click("btnSelectProject")
        Assert.AreEqual("System Administrator (1)", Find(Of Label)("lbSelectUsername").Text)
        Assert.AreEqual("Acme", Find(Of Label)("lbSelectClientname").Text)
        Assert.AreEqual("Alpha", Find(Of Label)("lbSelectProjectname").Text)
    End Sub

    <Test> Public Sub FindByNumberShowsTheName()
        NewClient("Acme")
        NewProject("Alpha")
        ' Each find input box gets "1", the number of the first user, client and project.
        Box("1", "1", "1")
        Click("btnFindUser")
        Click("btnFindClient")
        Click("btnFindProject")
        Assert.AreEqual("System Administrator (1)", Find(Of Label)("lbFindUsername").Text)
        Assert.AreEqual("Acme", Find(Of Label)("lbFindClientname").Text)
        Assert.AreEqual("Alpha", Find(Of Label)("lbFindProjectname").Text)
    End Sub

    <Test> Public Sub FindWithAnEmptyOrNonNumericAnswerDoesNothing()
        ' Client find gets "" and then "abc", and user find gets "abc"; both labels keep their
        ' initial text.
        Box("", "abc", "abc")
        Click("btnFindClient")
        Click("btnFindClient")
        Click("btnFindUser")
        Assert.AreEqual("Clientname", Find(Of Label)("lbFindClientname").Text)
        Assert.AreEqual("Username", Find(Of Label)("lbFindUsername").Text)
    End Sub

    <Test> Public Sub CalcShowsTheHoursOfTheChosenUser()
        Dim user = Login()
        NewTimestamp(NewProject("Alpha"))
        Zenity(user)
        Click("btnCalcTimestampTotal")
        ' 90 minutes / 60 = 1.5 hours, formatted with the current culture like the form's own
        ' text, followed by " Stunden".
        Assert.AreEqual((1.5).ToString() & " Stunden", Find(Of Label)("lbMinutesNeeded").Text)
    End Sub

    <Test> Public Sub RecalcSetsProjectMinutesFromTimestamps()
        Login()
        Dim project = NewProject("Alpha")
        NewTimestamp(project)
        ' Recalc sums the timestamp minutes into the project: one 90-minute entry gives
        ' minutesneeded = 90.
        Click("btnRecalcProjectTotals")
        Dim data As XTProjectdata = Nothing
        XTProjectGetData(project, data)
        Assert.AreEqual(90, data.minutesneeded)
    End Sub
End Class
