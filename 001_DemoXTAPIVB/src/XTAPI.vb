' Declares the managed entry points into the native xtapi.dll library, which works on users,
' clients, contacts, projects, tasks, history entries and timestamps, along with the integer codes
' its functions take and return. Two string helpers parse the text the library hands back. Every
' call goes straight through platform invoke: String arguments travel in, and results come back as
' a Short or Integer plus data written into StringBuilder buffers or into the ByRef record
' structures declared in the same partial module. Records are named by GUID strings, so most work
' finds a GUID (by number, by a Select or list call, or from an Add) and then passes it to a
' GetData, SetData, Delete, Edit or list call. The module itself holds only constants, so any
' connection or login state lives behind the library.
Imports System.Runtime.InteropServices

Public Module xtapi

    'Define Dll name    
    Public Const XTAPIDLLName As String = "xtapi.dll"


    'Define constants for data length
    Public Const XTC_REVISION As Integer = 7
    ''' <summary>
    ''' Sizes every GUID field in the record structures and is the least Capacity for a
    ''' StringBuilder that receives a GUID. The braced GUID text in XTC_EmptyGuid0 is 38 characters,
    ''' and a ByValTStr field of 39 keeps the last slot for the terminating null, so at most 38
    ''' characters come through such a field.
    ''' </summary>
    Public Const GUID_LENGTH As Integer = 39
    ''' <summary>
    ''' Integer command codes, matching the Integer iCommand parameter of XTSendCommand.
    ''' </summary>
    Public Const XTCMD_START As Integer = 0
    Public Const XTCMD_STOP As Integer = 1
    Public Const XTCMD_PAUSE As Integer = 2
    ''' <summary>
    ''' Two fixed strings in the same braced 38-character GUID form, so each fits a GUID_LENGTH
    ''' field or buffer.
    ''' </summary>
    Public Const XTC_EmptyGuid0 As String = "{00000000-0000-0000-0000-000000000000}"
    Public Const XTC_EmptyGuid1 As String = "{11111111-1111-1111-1111-111111111111}"


    'Define vb constants for boolean
    Public Const XTC_TRUE = 1
    Public Const XTC_FALSE = 0


    'Constant                              'Value        'Description               Used in Function
    Public Const XTC_Exportmode_CSV = 0     '0            'To CSV file               'XTTimestampExportList
    Public Const XTC_Exportmode_XML = 1     '1            'To XML file               'XTTimestampExportList
    Public Const XTC_Exportmode_Excel = 2   '2            'To Excel                  'XTTimestampExportList
    Public Const XTC_Exportmode_Clipboard = 3  '3         'To Clipboard              'XTTimestampExportList


    'Reportresult
    Public Const XTC_ReportResult_Ok As Integer = 0
    ''' <summary>
    ''' Result codes 0 to 8: 0 is success and each value from 1 to 8 names one failure reason, so a
    ''' result can be tested against XTC_ReportResult_Ok alone when the reason does not matter.
    ''' </summary>
    Public Const XTC_ReportResult_Error As Integer = 1
    Public Const XTC_ReportResult_FileNotFound As Integer = 2
    Public Const XTC_ReportResult_NoClient As Integer = 3
    Public Const XTC_ReportResult_NoMainproject As Integer = 4
    Public Const XTC_ReportResult_NoProject As Integer = 5
    Public Const XTC_ReportResult_NoUser As Integer = 6
    Public Const XTC_ReportResult_NoDateFrom As Integer = 7
    Public Const XTC_ReportResult_NoDateRange As Integer = 8


    'Constant                              'Value        'Description               
    Public Const XTC_Progressmode_None = 0              'No progressbar            
    Public Const XTC_Progressmode_ChangeProject = 1     'ChangeProject             
    Public Const XTC_Progressmode_Shutdown = 2          'Shutdown                  

    'Pricegroups
    Public Const XTC_GetPriceFromMode_Project = 0       'From project
    ''' <summary>
    ''' Values for the GetPriceFrom field of XTProjectdata.
    ''' </summary>
    Public Const XTC_GetPriceFromMode_MainProject = 1   'From main project
    Public Const XTC_GetPriceFromMode_User = 2          'From user
    Public Const XTC_GetPriceFromMode_Bookingarchive = 3 'From bookingarchive
    Public Const XTC_GetPriceFromMode_Pricetable = 4    'From pricetable

    'Accountmode
    Public Const XTC_AccountMode_None As Integer = 0                'No timetracking
    ''' <summary>
    ''' Values for the Accountmode field of XTProjectdata.
    ''' </summary>
    Public Const XTC_AccountMode_InternalOnly As Integer = 1        'Only internal costs
    Public Const XTC_AccountMode_InternalAndExternal As Integer = 2 'Internal and external costs

    'Taskstate
    Public Const XTC_Taskstate_NotStarted As Integer = 0
    ''' <summary>
    ''' Task states stored in XTTododata.taskstate and passed as iTaskstate to XTTaskGetList.
    ''' Built-in states run 0 to 11 and user-defined ones start at 100, so a test such as state
    ''' &gt;= XTC_Taskstate_Userdef1 separates the two groups.
    ''' </summary>
    Public Const XTC_Taskstate_Checking As Integer = 1
    Public Const XTC_Taskstate_InProgress As Integer = 2
    Public Const XTC_Taskstate_Paused As Integer = 3
    Public Const XTC_Taskstate_Waiting As Integer = 4
    Public Const XTC_Taskstate_Declined As Integer = 5
    Public Const XTC_Taskstate_Done As Integer = 6
    Public Const XTC_Taskstate_Testing As Integer = 7
    Public Const XTC_Taskstate_TestFailed As Integer = 8
    Public Const XTC_Taskstate_TestOk As Integer = 9
    Public Const XTC_Taskstate_Problem As Integer = 10
    Public Const XTC_Taskstate_Ready As Integer = 11
    ''' <summary>
    ''' The five user-defined states take 100 to 104, leaving 12 to 99 unassigned.
    ''' </summary>
    Public Const XTC_Taskstate_Userdef1 As Integer = 100
    Public Const XTC_Taskstate_Userdef2 As Integer = 101
    Public Const XTC_Taskstate_Userdef3 As Integer = 102
    Public Const XTC_Taskstate_Userdef4 As Integer = 103
    Public Const XTC_Taskstate_Userdef5 As Integer = 104

    'Timestampstate
    Public Const XTC_TimestampState_AccountNormal As Integer = 0
    ''' <summary>
    ''' Values for XTTimestampdata.state, matching the Integer state filter taken by
    ''' XTTimestampGetList, XTTimestampPrintList, XTTimestampExportList and XTCalcTotalMinutes.
    ''' </summary>
    Public Const XTC_TimestampState_DontAccount As Integer = 1
    Public Const XTC_TimestampState_IsAccounted As Integer = 2

    'Contacttype 
    Public Const XTC_ContactType_Main As Integer = 0      'Main
    ''' <summary>
    ''' Values for iContacttype of XTClientContactAdd and for XTClientContactdata.contacttype.
    ''' </summary>
    Public Const XTC_ContactType_Invoice As Integer = 1   'Invoice
    Public Const XTC_ContactType_Shipping As Integer = 2 'Shipping
    Public Const XTC_ContactType_CEO As Integer = 3      'CEO
    Public Const XTC_ContactType_Contact As Integer = 4  'Contact
    Public Const XTC_ContactType_Frontdesk As Integer = 5 'Frontdesk
    Public Const XTC_ContactType_Misc As Integer = 6    'Misc

    'Declaration of API functions
    <DllImport(XTAPIDLLName, entrypoint:="XTInitialize")> _
    Public Function XTInitialize() As Short
    End Function
    ''' <summary>
    ''' Like XTInitialize it takes no arguments and returns a Short.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTFinalize")> _
    Public Function XTFinalize() As Short
    End Function

    'Databasehandling
    '----------------
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnect")> _
    Public Function XTDatabaseConnect _
        (ByVal bShowConnectionInfo As Short, _
         ByVal bSilent As Short, _
         ByVal bAutoLogin As Short) As Short
    End Function
    ''' <summary>
    ''' Takes an ini file name where XTDatabaseConnect takes none. The three trailing Short flags
    ''' are the same in every connect variant and always come last, in the order show connection
    ''' info, silent, auto login.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnectIni")> _
    Public Function XTDatabaseConnectIni _
         (ByVal szIniname As String, _
          ByVal bShowConnectionInfo As Short, _
          ByVal bSilent As Short, _
          ByVal bAutoLogin As Short) As Short
    End Function
    ''' <summary>
    ''' The two file-based connect variants, this one and XTDatabaseConnectSQLite, share one
    ''' parameter list: file name, user name, password, then the three flags.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnectAccess")> _
    Public Function XTDatabaseConnectAccess _
         (ByVal szDBFilename As String, _
          ByVal szUsername As String, _
          ByVal szPassword As String, _
          ByVal bShowConnectionInfo As Short, _
          ByVal bSilent As Short, _
          ByVal bAutoLogin As Short) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnectSQLite")> _
    Public Function XTDatabaseConnectSQLite _
         (ByVal szDBFilename As String, _
          ByVal szUsername As String, _
          ByVal szPassword As String, _
          ByVal bShowConnectionInfo As Short, _
          ByVal bSilent As Short, _
          ByVal bAutoLogin As Short) As Short
    End Function
    ''' <summary>
    ''' The server variant adds server and database names; bSecuritySQL is one more Short flag set
    ''' with XTC_TRUE or XTC_FALSE.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnectMSSQL")> _
    Public Function XTDatabaseConnectMSSQL _
         (ByVal szServername As String, _
          ByVal szDBname As String, _
          ByVal szUsername As String, _
          ByVal szPassword As String, _
          ByVal bSecuritySQL As Short, _
          ByVal bShowConnectionInfo As Short, _
          ByVal bSilent As Short, _
          ByVal bAutoLogin As Short) As Short
    End Function
    ''' <summary>
    ''' iPort is the only Integer among the connect parameters, and bUseSSL is another Short flag
    ''' placed before the three common ones.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseConnectMySQL")> _
    Public Function XTDatabaseConnectMySQL _
         (ByVal szServername As String, _
          ByVal szDBname As String, _
          ByVal szUsername As String, _
          ByVal szPassword As String, _
          ByVal iPort As Integer, _
          ByVal bUseSSL As Short, _
          ByVal bShowConnectionInfo As Short, _
          ByVal bSilent As Short, _
          ByVal bAutoLogin As Short) As Short
    End Function
    ''' <summary>
    ''' The library writes the file name into the caller's builder. No length is passed, so the
    ''' builder's Capacity must be set large enough before the call; this holds for every
    ''' StringBuilder output in this module.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseGetIniFilename")> _
    Public Function XTDatabaseGetIniFilename _
         (ByVal lpszIniname As System.Text.StringBuilder) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseDisconnect")> _
    Public Function XTDatabaseDisconnect() As Short
    End Function
    ''' <summary>
    ''' Returns a Short, not a Boolean, so the caller compares it with XTC_FALSE or zero itself.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseIsConnected")> _
    Public Function XTDatabaseIsConnected() As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTIsXpertTimerRunning")> _
    Public Function XTIsXpertTimerRunning() As Short
    End Function

    ''' <summary>
    ''' The builder must be sized for the whole connection string, since no length travels with it.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDatabaseGetConnectionString")> _
    Public Function XTDatabaseGetConnectionString _
        (ByVal lpszConnectionstring As System.Text.StringBuilder) As Short
    End Function

    'Systemfunctions
    '---------------
    <DllImport(XTAPIDLLName, entrypoint:="XTGetRevision")> _
    Public Function XTGetRevision() As Integer
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTGetVersion")> _
    Public Function XTGetVersion(ByVal lpszVersion As System.Text.StringBuilder) As Short
    End Function
    ''' <summary>
    ''' Writes a new GUID string into the builder, which needs a Capacity of at least GUID_LENGTH so
    ''' the 38 characters and the terminator fit.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTCreateGUID")> _
    Public Function XTCreateGUID(ByVal lpszGUID As System.Text.StringBuilder) As Short
    End Function
    ''' <summary>
    ''' szSearch, szTitle and szTitletext go in only; the chosen user's GUID comes back through the
    ''' builder, which needs room for a GUID.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTSelectUser")> _
    Public Function XTSelectUser _
           (ByVal lpszUser_nr As System.Text.StringBuilder, _
            ByVal szSearch As String, _
            ByVal szTitle As String, _
            ByVal szTitletext As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTSelectClient")> _
    Public Function XTSelectClient _
           (ByVal lpszClient_nr As System.Text.StringBuilder, _
            ByVal szSearch As String, _
            ByVal szTitle As String, _
            ByVal szTitletext As String) As Short
    End Function
    ''' <summary>
    ''' All three builders are marshalled in both directions, so any text set in the user and client
    ''' builders before the call is sent to the library, and whatever the library writes into them
    ''' is copied back along with the project GUID.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTSelectProject")> _
    Public Function XTSelectProject _
              (ByVal lpszProject_nr As System.Text.StringBuilder, _
              ByVal lpszUser_nr As System.Text.StringBuilder, _
              ByVal lpszclient_nr As System.Text.StringBuilder, _
              ByVal szSearch As String, _
              ByVal szTitle As String, _
              ByVal szTitletext As String) As Short
    End Function
    '---------------
    <DllImport(XTAPIDLLName, entrypoint:="XTSystemGetData")> _
    Public Function XTSystemGetData(ByRef SystemRec As XTSystemdata) As Short
    End Function

    'User
    '----
    <DllImport(XTAPIDLLName, entrypoint:="XTUserGetData")> _
    Public Function XTUserGetData(ByVal szUser_nr As String, ByRef UserRec As XTUserdata) As Short
    End Function
    ''' <summary>
    ''' The record goes ByRef, so the library receives the structure's address, and any change it
    ''' makes to the record, such as an overflow flag, comes back into the caller's copy. A record
    ''' filled by XTUserGetData can be changed and passed back here.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTUserSetData")> _
    Public Function XTUserSetData(ByRef UserRec As XTUserdata) As Short
    End Function
    'Client
    '------
    <DllImport(XTAPIDLLName, entrypoint:="XTClientGetData")> _
    Public Function XTClientGetData(ByVal szClient_nr As String, ByRef ClientRec As XTClientdata) As Short
    End Function
    ''' <summary>
    ''' Same read and write pattern as the user calls: XTClientGetData fills an XTClientdata from a
    ''' client GUID, and this call takes a filled record back.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTClientSetData")> _
    Public Function XTClientSetData(ByRef ClientRec As XTClientdata) As Short
    End Function
    ''' <summary>
    ''' Contacts are read by their own contact GUID, not by the client GUID.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTClientContactGetData")> _
    Public Function XTClientContactGetData(ByVal szContact_nr As String, ByRef ContactRec As XTClientContactdata) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTClientContactSetData")> _
    Public Function XTClientContactSetData(ByRef ContactRec As XTClientContactdata) As Short
    End Function

    'Projects
    '--------
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectGetData")> _
    Public Function XTProjectGetData(ByVal szProject_nr As String, ByRef ProjectRec As XTProjectData) As Short
    End Function
    ''' <summary>
    ''' The ByRef record is the only argument; the record's own project_nr field carries its GUID.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectSetData")> _
    Public Function XTProjectSetData(ByRef ProjectRec As XTProjectData) As Short
    End Function

    'History
    '-------
    <DllImport(XTAPIDLLName, entrypoint:="XTHistoryGetData")> _
    Public Function XTHistoryGetData _
        (ByVal szHistory_nr As String, _
         ByRef HistoryRec As XTHistorydata) As Short
    End Function
    ''' <summary>
    ''' Writes an XTHistorydata back; its history_nr field names the record.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTHistorySetData")> _
    Public Function XTHistorySetData _
        (ByRef HistoryRec As XTHistorydata) As Short
    End Function

    'Tasks
    '-----
    <DllImport(XTAPIDLLName, entrypoint:="XTTaskGetData")> _
    Public Function XTTaskGetData(ByVal szTodo_nr As String, ByRef TaskRec As XTTododata) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTTaskSetData")> _
    Public Function XTTaskSetData(ByRef TaskRec As XTTododata) As Short
    End Function

    'Timestamps
    '----------
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampGetData")> _
    Public Function XTTimestampGetData _
        (ByVal szTimestamp_nr As String, _
         ByRef TimestampRec As XTTimestampdata) As Short
    End Function
    ''' <summary>
    ''' Writes an XTTimestampdata back; its times_nr field names the record.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampSetData")> _
    Public Function XTTimestampSetData _
        (ByRef TimestampRec As XTTimestampdata) As Short
    End Function

    'Strings
    '-------
    <DllImport(XTAPIDLLName, entrypoint:="XTCurrentUserGetName")> _
    Public Function XTCurrentUserGetName _
        (ByVal lpszUsername As System.Text.StringBuilder) As Short
    End Function
    ''' <summary>
    ''' Declared as a Sub, so no status comes back and the builder is the only result.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTCurrentUserGetUserNr")> _
    Public Sub XTCurrentUserGetUserNr(ByVal lpszUser_nr As System.Text.StringBuilder)
    End Sub
    ''' <summary>
    ''' Also a Sub without status; the project GUID is written into the builder.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTCurrentUserGetRunningProjectNr")> _
    Public Sub XTCurrentUserGetRunningProjectNr(ByVal lpszProject_Nr As System.Text.StringBuilder)
    End Sub

    ''' <summary>
    ''' Translates the Integer personnel number, the persnr field of XTUserdata, into the user's
    ''' GUID, written into the builder.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTFindUserGUIDByNr")> _
    Public Function XTFindUserGUIDByNr _
        (ByVal lpszUser_nr As System.Text.StringBuilder, _
         ByVal iPersnr As Integer) As Short
    End Function

    ''' <summary>
    ''' The Integer id here matches the clientid field of XTClientdata.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTFindClientGUIDByNr")> _
    Public Function XTFindClientGUIDByNr _
        (ByVal lpszClient_nr As System.Text.StringBuilder, _
         ByVal iClientid As Integer) As Short
    End Function
    ''' <summary>
    ''' Project numbers are strings, matching the 20-character projectnumber field of XTProjectdata,
    ''' so this lookup takes a String.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTFindProjectGUIDByNr")> _
    Public Function XTFindProjectGUIDByNr _
        (ByVal lpszProject_nr As System.Text.StringBuilder, _
         ByVal szProjectnumber As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTFindTaskGUIDByNr")> _
    Public Function XTFindTaskGUIDByNr _
        (ByVal lpszTodo_nr As System.Text.StringBuilder, _
         ByVal iTodonumber As Integer) As Short
    End Function

    'Timestamps
    '----------
    <DllImport(XTAPIDLLName, entrypoint:="XTStringToSystemtime")> _
    Public Sub XTStringToSystemtime _
        (ByVal szDatetime As String, _
         ByRef datetime As SYSTEMTIME)
    End Sub
    ''' <summary>
    ''' SYSTEMTIME goes ByVal here, so its eight UShort fields are copied into the call; the text
    ''' comes back in the builder.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTSystemtimeToDateTimeString")> _
    Public Sub XTSystemtimeToDateTimeString _
        (ByVal datetime As SYSTEMTIME, _
         ByVal lpszDatetime As System.Text.StringBuilder)
    End Sub
    ''' <summary>
    ''' Same as the date-time form but writes only the date part into the builder.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTSystemtimeToDateString")> _
    Public Sub XTSystemtimeToDateString _
        (ByVal datetime As SYSTEMTIME, _
         ByVal lpszDate As System.Text.StringBuilder)
    End Sub

    ''' <summary>
    ''' Same declared signature as XTStringToSystemtime: the string goes in and the library fills
    ''' the caller's SYSTEMTIME through the ByRef parameter.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTStringToSystemtimeR")> _
    Public Sub XTStringToSystemtimeR _
   (ByVal szDatetime As String, _
    ByRef datetime As SYSTEMTIME)
    End Sub
    ''' <summary>
    ''' These R forms pass the structure's address instead of its 16 bytes. The result string still
    ''' needs a buffer sized by the caller.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTSystemtimeToDateTimeStringR")> _
    Public Sub XTSystemtimeToDateTimeStringR _
        (ByRef datetime As SYSTEMTIME, _
         ByVal lpszDatetime As System.Text.StringBuilder)
    End Sub
    <DllImport(XTAPIDLLName, entrypoint:="XTSystemtimeToDateStringR")> _
    Public Sub XTSystemtimeToDateStringR _
        (ByRef datetime As SYSTEMTIME, _
         ByVal lpszDate As System.Text.StringBuilder)
    End Sub

    'Login
    '-----
    <DllImport(XTAPIDLLName, entrypoint:="XTLoginDialog")> _
    Public Function XTLoginDialog(ByVal szLoginname As String) As Short
    End Function
    ''' <summary>
    ''' Logs in by login name with the Short bSilent flag; XTLoginByUserNr takes the user GUID
    ''' instead.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTLogin")> _
    Public Function XTLogin _
        (ByVal szLoginname As String, _
         ByVal bSilent As Short) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTLoginByUserNr")> _
    Public Function XTLoginByUserNr _
        (ByVal szUser_nr As String, _
         ByVal bSilent As Short) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTLogout")> _
    Public Function XTLogout() As Short
    End Function

    'Stringfunctions
    '---------------
    <DllImport(XTAPIDLLName, entrypoint:="XTUserGetName")> _
    Public Function XTUserGetName _
        (ByVal lpszUsername As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal bIncludePersNr As Short) As Short
    End Function
    ''' <summary>
    ''' bIncludeClientname is a Short flag that asks for the client name along with the project
    ''' name, so the builder needs room for both.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectGetName")> _
    Public Function XTProjectGetName _
        (ByVal lpszProjectname As System.Text.StringBuilder, _
         ByVal szProject_nr As String, _
         ByVal bIncludeClientname As Short) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTClientGetName")> _
    Public Function XTClientGetName _
        (ByVal lpszClientname As System.Text.StringBuilder, _
         ByVal szClient_nr As String) As Short
    End Function
    '------------
    <DllImport(XTAPIDLLName, entrypoint:="XTClientGetList")> _
   Public Function XTClientGetList _
  (ByRef lpszClientlist As System.Text.StringBuilder) As Integer
    End Function
    ''' <summary>
    ''' List calls return an Integer and take the list builder ByRef, while the single-value outputs
    ''' pass theirs ByVal. szClient_nr names the client whose contacts are listed.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTClientContactGetList")> _
   Public Function XTClientContactGetList _
  (ByRef lpszClientContactlist As System.Text.StringBuilder, _
   ByVal szClient_nr As String) As Integer
    End Function
    ''' <summary>
    ''' The filters user, client and parent project follow the list buffer, all as GUID strings.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectGetList")> _
          Public Function XTProjectGetList _
         (ByRef lpszProjectlist As System.Text.StringBuilder, _
          ByVal szUser_nr As String, _
          ByVal szClient_nr As String, _
          ByVal szParent_Project_nr As String) As Integer
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTUserGetList")> _
  Public Function XTUserGetList _
 (ByRef lpszUserlist As System.Text.StringBuilder) As Integer
    End Function
    ''' <summary>
    ''' iTaskstate takes an XTC_Taskstate_ value, and the two SYSTEMTIME bounds are passed by value
    ''' after it.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTaskGetList")> _
    Public Function XTTaskGetList _
          (ByRef lpszTasklist As System.Text.StringBuilder, _
           ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal iTaskstate As Integer, _
           ByVal duefrom As SYSTEMTIME, _
           ByVal duetill As SYSTEMTIME) As Integer
    End Function
    ''' <summary>
    ''' Same filter shape as the task list minus the state: user, client, project, then two
    ''' SYSTEMTIME bounds by value.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTHistoryGetList")> _
    Public Function XTHistoryGetList _
          (ByRef lpszHistorylist As System.Text.StringBuilder, _
           ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function
    ''' <summary>
    ''' The filters come in the order user, client, project, task, state, from, till.
    ''' XTTimestampPrintList, XTTimestampExportList and XTCalcTotalMinutes take the same filters in
    ''' the same order. The list comes back as the library's own pointer, for XTFreeString to release.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampGetList")> _
    Public Function XTTimestampGetList _
          (ByRef lpszTimestamplist As IntPtr, _
           ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal szTodo_nr As String, _
           ByVal istate As Integer, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function

    ''' <summary>
    ''' Like XTClientGetList and XTUserGetList it takes no filter at all.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTProjecttypeGetList")> _
Public Function XTProjecttypeGetList _
         (ByRef lpszProjecttypelist As System.Text.StringBuilder) As Integer
    End Function

    '------------
    <DllImport(XTAPIDLLName, entrypoint:="XTFreeString")> _
    Public Sub XTFreeString(ByRef lpszList As IntPtr)
    End Sub

    'Reporting
    '---------
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampPrintList")> _
    Public Function XTTimestampPrintList _
          (ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal szTodo_nr As String, _
           ByVal iState As Integer, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function
    ''' <summary>
    ''' szFilename and iExportmode, an XTC_Exportmode_ value, come first, then the Short
    ''' bExportGUIDS flag, then the same filter set as XTTimestampGetList.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampExportList")> _
    Public Function XTTimestampExportList _
          (ByVal szFilename As String, _
           ByVal iExportmode As Integer, _
           ByVal bExportGUIDS As Short, _
           ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal szTodo_nr As String, _
           ByVal iState As Integer, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function
    ''' <summary>
    ''' Unlike the timestamp reports, the filters here are user, client, parent project and project,
    ''' with no task or state; bPreview is a Short flag.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTPrintReport")> _
    Public Function XTPrintReport _
          (ByVal szFilename As String, _
           ByVal bPreview As Short, _
           ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szParent_Project_nr As String, _
           ByVal szProject_nr As String, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function

    'Totals
    '------
    <DllImport(XTAPIDLLName, entrypoint:="XTCalcTotalMinutes")> _
    Public Function XTCalcTotalMinutes _
          (ByVal szUser_nr As String, _
           ByVal szClient_nr As String, _
           ByVal szProject_nr As String, _
           ByVal szTodo_nr As String, _
           ByVal iState As Integer, _
           ByVal datefrom As SYSTEMTIME, _
           ByVal datetill As SYSTEMTIME) As Integer
    End Function
    ''' <summary>
    ''' Takes a project GUID and a task GUID; XTRecalcProjectTotalsAll below takes only a client
    ''' GUID.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTRecalcProjectTotals")> _
    Public Function XTRecalcProjectTotals _
        (ByVal szProject_nr As String, _
         ByVal szTodo_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTRecalcProjectTotalsAll")> _
    Public Function XTRecalcProjectTotalsAll(ByVal szClient_nr As String) As Short
    End Function

    'Commands
    '--------
    <DllImport(XTAPIDLLName, entrypoint:="XTSendCommand")> _
    Public Function XTSendCommand _
        (ByVal iCommand As Integer, _
         ByVal szParams As String) As Short
    End Function

    'Add and delete
    '--------------
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectAdd")> _
    Public Function XTProjectAdd _
        (ByVal lpszProject_nr As System.Text.StringBuilder, _
         ByVal szProjectname As String, _
         ByVal szClient_nr As String, _
         ByVal szParentProject_nr As String) As Short
    End Function
    ''' <summary>
    ''' Deletes by GUID, the value XTProjectAdd wrote into its builder.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTProjectDelete")> _
    Public Function XTProjectDelete(ByVal szProject_nr As String) As Short
    End Function
    ''' <summary>
    ''' The new client's GUID comes back in lpszClient_nr, which needs a Capacity of at least
    ''' GUID_LENGTH; XTClientDelete takes that GUID back as a plain String.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTClientAdd")> _
    Public Function XTClientAdd _
        (ByVal lpszClient_nr As System.Text.StringBuilder, _
         ByVal szClientname As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTClientDelete")> _
    Public Function XTClientDelete(ByVal szClient_nr As String) As Short
    End Function
    ''' <summary>
    ''' iContacttype takes an XTC_ContactType_ value, and szClient_nr names the client the new
    ''' contact is added under.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTClientContactAdd")> _
    Public Function XTClientContactAdd _
        (ByVal lpszContact_nr As System.Text.StringBuilder, _
         ByVal szClient_nr As String, _
         ByVal szLastname As String, _
         ByVal szFirstname As String, _
         ByVal szDescription As String, _
         ByVal iContacttype As Integer) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTClientContactDelete")> _
    Public Function XTClientContactDelete(ByVal szContact_nr As String) As Short
    End Function
    ''' <summary>
    ''' Takes first name before last name, the reverse of XTClientContactAdd.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTUserAdd")> _
    Public Function XTUserAdd _
        (ByVal lpszUser_nr As System.Text.StringBuilder, _
         ByVal szLoginname As String, _
         ByVal szFirstname As String, _
         ByVal szLastname As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTUserDelete")> _
    Public Function XTUserDelete(ByVal szUser_nr As String) As Short
    End Function
    ''' <summary>
    ''' The new task's GUID comes back in lpszTodo_nr; user and project are passed as GUID strings.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTaskAdd")> _
    Public Function XTTaskAdd _
        (ByVal lpszTodo_nr As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal szProject_nr As String, _
         ByVal szSubject As String, _
         ByVal szText As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTTaskDelete")> _
    Public Function XTTaskDelete(ByVal szTodo_nr As String) As Short
    End Function
    ''' <summary>
    ''' The new history entry's GUID comes back in lpszHistory_nr.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTHistoryAdd")> _
    Public Function XTHistoryAdd _
        (ByVal lpszHistory_nr As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal szProject_nr As String, _
         ByVal szText As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTHistoryDelete")> _
    Public Function XTHistoryDelete(ByVal szHistory_nr As String) As Short
    End Function
    ''' <summary>
    ''' datefrom and datetill are passed by value; XTStringToSystemtime can fill them from text
    ''' first.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampAdd")> _
    Public Function XTTimestampAdd _
        (ByVal lpszTimes_nr As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal szProject_nr As String, _
         ByVal szTodo_nr As String, _
         ByVal datefrom As SYSTEMTIME, _
         ByVal datetill As SYSTEMTIME, _
         ByVal szComment As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTTimestampDelete")> _
    Public Function XTTimestampDelete(ByVal szTimes_nr As String) As Short
    End Function

    'Project assignment
    '------------------
    <DllImport(XTAPIDLLName, entrypoint:="XTUserAssignProject")> _
    Public Function XTUserAssignProject _
        (ByVal szUser_nr As String, _
         ByVal szProject_nr As String, _
         ByVal szParent_project_nr As String) As Short
    End Function
    ''' <summary>
    ''' Takes no parent project, unlike XTUserAssignProject.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTUserUnassignProject")> _
    Public Function XTUserUnassignProject _
        (ByVal szUser_nr As String, _
         ByVal szProject_nr As String) As Short
    End Function

    'Dialogs
    '-------
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogClientNew")> _
    Public Function XTDialogClientNew(ByVal lpszClient_nr As System.Text.StringBuilder) As Short
    End Function
    ''' <summary>
    ''' The dialog calls mirror Add and Edit: each New form writes the created GUID into a builder,
    ''' and each Edit form takes an existing GUID as a String.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogClientEdit")> _
    Public Function XTDialogClientEdit(ByVal szClient_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogClientContactNew")> _
    Public Function XTDialogClientContactNew _
        (ByVal lpszContact_nr As System.Text.StringBuilder, _
         ByVal szClient_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogClientContactEdit")> _
    Public Function XTDialogClientContactEdit(ByVal szContact_nr As String) As Short
    End Function
    ''' <summary>
    ''' Parent project comes before client here, the opposite of the order in XTProjectAdd.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogProjectNew")> _
    Public Function XTDialogProjectNew _
        (ByVal lpszProject_nr As System.Text.StringBuilder, _
         ByVal szParent_project_nr As String, _
         ByVal szClient_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogProjectEdit")> _
    Public Function XTDialogProjectEdit(ByVal szProject_nr As String) As Short
    End Function
    ''' <summary>
    ''' Takes no arguments and returns only a Short.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogProjectsAssign")> _
    Public Function XTDialogProjectsAssign() As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogUserNew")> _
    Public Function XTDialogUserNew _
        (ByVal lpszUser_nr As System.Text.StringBuilder, _
         ByVal szLoginname As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogUserEdit")> _
    Public Function XTDialogUserEdit(ByVal szUser_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogTaskNew")> _
    Public Function XTDialogTaskNew _
        (ByVal lpszTodo_nr As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal szProject_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogTaskEdit")> _
    Public Function XTDialogTaskEdit(ByVal szTodo_nr As String) As Short
    End Function
    ''' <summary>
    ''' Writes no GUID back, unlike the other New dialogs.
    ''' </summary>
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogTimestampManualEntry")> _
    Public Function XTDialogTimestampManualEntry _
        (ByVal szUser_nr As String, _
         ByVal szProject_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogTimestampEdit")> _
    Public Function XTDialogTimestampEdit(ByVal szTimes_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogHistoryNew")> _
    Public Function XTDialogHistoryNew _
        (ByVal lpszHistory_nr As System.Text.StringBuilder, _
         ByVal szUser_nr As String, _
         ByVal szProject_nr As String) As Short
    End Function
    <DllImport(XTAPIDLLName, entrypoint:="XTDialogHistoryEdit")> _
    Public Function XTDialogHistoryEdit(ByVal szHistory_nr As String) As Short
    End Function

    'Platform invocation to external functions for ole32
    '-------------------------------------------------
    <DllImport("ole32.dll", entrypoint:="CoTaskMemFree", _
       CharSet:=CharSet.Ansi, SetLastError:=True, _
   ExactSpelling:=True)> _
    Public Sub CoTaskMemFree(ByVal pv As IntPtr)
    End Sub

    'Helper procedures
    '-----------------

    'Return the token at position iPos of a delimited string
    Function XTGetToken(ByVal sText As String, ByVal iPos As Integer, _
                        Optional ByVal sDelimiter As String = ";") As String

        ' Counts the delimiters found so far; Dim starts it at 0.
        Dim iCtr As Integer
        ' Position of the delimiter just before the wanted token.
        Dim iLastPos As Integer
        ' Position of the delimiter just after it, or 0 once InStr finds no more.
        Dim iStartPos As Integer

        ' Any case that matches none of the branches below returns this empty string, for example
        ' an iPos larger than the number of tokens.
        XTGetToken = ""
        ' Places a virtual delimiter just before the first character: 0 for ";" and -1 for a
        ' two-character delimiter, so iLastPos + Len(sDelimiter) is 1 for the first token.
        iLastPos = Len(sDelimiter) * -1 + 1

        ' A 1-based search, like the other VB string functions here; 0 means the text holds no
        ' delimiter.
        iStartPos = InStr(1, sText, sDelimiter)

        ' Integer used as a condition: the loop runs while InStr returned a nonzero position.
        While iStartPos
            iCtr = iCtr + 1

            ' On exit iStartPos points at the delimiter that ends token iPos, and iLastPos at the
            ' one before it.
            If iCtr >= iPos Then Exit While

            iLastPos = iStartPos
            ' Searches again from one past the last match.
            iStartPos = InStr(iStartPos + 1, sText, sDelimiter)
        End While

        ' Text with no delimiter is a single token, returned whole for iPos 1; an empty sText
        ' gives an empty string this way.
        If iStartPos = 0 And iPos = 1 Then
            XTGetToken = sText
        ElseIf iCtr = iPos Then
            ' Token between two delimiters. For "a;bb;c" and iPos 2 the loop stops with iLastPos 2
            ' and iStartPos 5, so Mid starts at 3 and takes 5 - 2 - 1 = 2 characters, giving "bb".
            XTGetToken = Mid(sText, _
                             iLastPos + Len(sDelimiter), _
                             iStartPos - iLastPos - Len(sDelimiter))
        ElseIf iCtr = iPos - 1 Then
            ' Reached when the delimiters ran out one short of iPos, so the wanted token is the
            ' last one and has nothing after it. For "a;bb;c" and iPos 3, iCtr ends at 2 and
            ' iLastPos at 5, and Mid from 6 gives "c"; a trailing delimiter, as in "a;" with iPos
            ' 2, gives an empty token.
            XTGetToken = Mid(sText, _
                             iLastPos + Len(sDelimiter))
        End If
    End Function

  ''' <summary>
  ''' Splits multi-line text into one entry per line, taking both CR LF and a bare CR as line ends;
  ''' a bare LF is not a break and stays inside its entry.
  ''' </summary>
  Public Function XTBuildStringlistFromString _
   (ByVal sText As String) As List(Of String)
        Dim l As New List(Of String)
        ' CR LF is first folded to CR so each pair yields one break rather than an empty entry
        ' between CR and LF. For "a" & vbCrLf & "b" & vbCrLf the result is "a", "b" and a trailing
        ' empty string. A Nothing sText throws NullReferenceException at Replace.
        l.AddRange(sText.Replace(vbNewLine, vbCr).ToString.Split(vbCr))
        Return l
    End Function

End Module
