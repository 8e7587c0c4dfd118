Imports System.Runtime.InteropServices

Partial Module xtapi

    '---------------------------------------------------------------------------------------------------------
    'SYSTEMTIME
    'Date and time structure as used by the API
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure SYSTEMTIME
        ''' <summary>
        ''' This matches the Win32 SYSTEMTIME: eight 2-byte fields, 16 bytes with no padding, so
        ''' Pack:=4 changes nothing here. wDayOfWeek sits between month and day, and the order is
        ''' fixed. Inside the records below the structure aligns on 2 bytes.
        ''' </summary>
        Public wYear As UShort
        Public wMonth As UShort
        Public wDayOfWeek As UShort
        Public wDay As UShort
        Public wHour As UShort
        Public wMinute As UShort
        Public wSecond As UShort
        Public wMilliseconds As UShort
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTSystemData
    'Contains global system values as retrieved from data table systemsettings
    ' Invisible
    'XTAPI Version 3.00
    'Last changed: 11.04.2007
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTSystemdata
        ''' <summary>
        ''' Each ByValTStr field is an inline block of SizeConst ANSI bytes, not a pointer. One byte
        ''' goes to the terminating null, so at most SizeConst - 1 characters fit (254 here), and
        ''' longer strings are cut when the record is sent. Fields must keep this exact order and
        ''' size; any change shifts every later field, including reserved.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public ConnectionIniFilename As String
        'Path of ini file necessary to create database connection
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public ReportPath As String
        'Path of report files
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public DLLFilename As String
        'Filename of xtapi.dll
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public AppFilename As String
        'Filename of xpertdesk.exe
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public Licenseholder As String 'Name of licenseholder read from register
        ''' <summary>
        ''' The four 255-byte paths plus the 80-byte Licenseholder end at byte 1100. That is already
        ''' a multiple of 4, so PatchlevelDB starts at 1100 with no padding.
        ''' </summary>
        Public PatchlevelDB As Integer 'Last DB patchlevel applied
        Public PatchlevelApplication As Integer 'Last program patchlevel
        Public CurrentUserCount As Integer 'Current user count in database
        Public LicenceUserCount As Integer 'Licence user count
        Public Revision As Integer 'Revision number
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=16)> Public Version As String 'Version number
        Public ModuleActiveHistory As Short 'Activate history module
        Public ModuleActiveTodo As Short 'Activate todos module
        Public ModuleActiveClients As Short 'Activate clients module
        Public ModuleActiveDMS As Short 'Activate DMS module
        Public ModuleActiveSync As Short 'Activate Sync module
        Public ModuleActiveReporting As Short 'Activate reporting module
        Public ModuleActiveInvoice As Short 'Activate invoice module
        Public ModuleActiveProjectItems As Short 'Activate projectitems module
        Public ModuleActivePricegroups As Short 'Activate pricegroups module
        Public ModuleActiveCTI As Short 'Activate CTI module
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public pricetable_id_nr As String 'Pricetable, from which products can be selected for reference based prices
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=254)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTClientdata
    'Contains the client data
    ' Writable
    'XTAPI Version 2.00
    'Last changed: 11.04.2007
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTClientdata
        ''' <summary>
        ''' GUID_LENGTH (39) bytes hold a 38-character GUID plus the null. XTClientSetData passes
        ''' this record ByRef, so every field is sent, including unchanged ones.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public client_nr As String 'Company GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public clientname As String 'Company name
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=11)> Public vatid As String 'VAT-ID-Number
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public info As String 'Detailed Company info
        ''' <summary>
        ''' info occupies bytes 130 to 384. One padding byte is inserted, so this 2-byte flag starts
        ''' at 386.
        ''' </summary>
        Public info_overflow As Short
        '"info" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public clientreference As String 'Company reference
        ''' <summary>
        ''' clientreference ends at byte 407, so this Integer starts at 408 without padding. It is
        ''' the number that XTFindClientGUIDByNr looks up.
        ''' </summary>
        Public clientid As Integer 'Company ID
        Public active As Short 'Active
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined1 As String 'User defined field 1
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined2 As String 'User defined field 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined3 As String 'User defined field 3
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined4 As String 'User defined field 4
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined5 As String 'User defined field 5
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined6 As String 'User defined field 6
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined7 As String 'User defined field 7
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined8 As String 'User defined field 8
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined9 As String 'User defined field 9
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined10 As String 'User defined field 10
        ''' <summary>
        ''' userdefined1 to userdefined10 end at byte 1213, so two padding bytes place relationstate
        ''' at 1216.
        ''' </summary>
        Public relationstate As Integer 'Actual relationship state as read from record
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public relationcomment As String 'Comment for relation state
        Public relationstatedate As SYSTEMTIME 'Last update to relationstate	
        ''' <summary>
        ''' relationstatedate ends at byte 1491, so this Double starts at 1492. Pack:=4 caps its
        ''' alignment at 4; with default packing it would move to 1496 and every later field would
        ''' shift by 4 bytes.
        ''' </summary>
        Public priceperbillingunit As Double 'Hour rate for client nonstandard settings
        Public billingunit As Integer
        '(set to 0 for minute-based billing, 100 about for day-based billing (100 minutes) )
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'Creator Company GUID
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public lastchange As SYSTEMTIME 'Date and time of last valid change
        Public color As Integer 'Company color for website
        Public currency_lcid As Integer 'Currency used for client
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public maincontact_nr As String 'Main contact_nr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public created_workgroup_nr As String 'Creator workgroup_nr
        ''' <summary>
        ''' The reserved block after this field is 255 + 1 = 256 bytes, the same as in most other
        ''' records, which leaves room for 255 characters.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public pricetable_id_nr As String 'Pricetable identifier
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255 + 1)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTClientContactdata
    'Contains the client contact data
    ' Writable
    'XTAPI Version 1.00
    'Last changed: 11.04.2007
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTClientContactdata
        ''' <summary>
        ''' This record is read with XTClientContactGetData and written back whole with
        ''' XTClientContactSetData.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public contact_nr As String 'Contact_nr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public client_nr As String 'Related client
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public lastname As String 'Contact lastname
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public firstname As String 'Contact firstname
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public description As String 'Contact description
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public phone1 As String 'Contact phone
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public phone2 As String 'Contact phone 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public fax As String 'Contact fax
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public mobile As String 'Contact mobile phone
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public email1 As String 'Contact email
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public email2 As String 'Contact email 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public address1 As String 'Contact address line 1
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public address2 As String 'Contact address line 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public city As String 'Contact city
        ''' <summary>
        ''' The short fields follow the same SizeConst - 1 limit: zip holds 9 characters, and vatid
        ''' in XTClientdata holds 10.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=10)> Public zip As String 'Contact zip code
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public country As String 'Contact country
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=40)> Public state As String 'Contact state
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public website As String 'Contact Homepage URL
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public title As String 'Title of contact per string
        Public salutation As Integer 'Salutation of contact
        ''' <summary>
        ''' This takes an XTC_ContactType_* value, from 0 for Main to 6 for Misc.
        ''' </summary>
        Public contacttype As Integer 'Contacttype
        Public active As Short 'Active
        Public birthday As SYSTEMTIME 'Birthday
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public comment As String 'Detailed comment
        Public comment_overflow As Short
        '"comment" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public textualaddress As String 'Detailed address in any format
        Public textualaddress_overflow As Short
        '"textualaddress" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'Creator contact GUID
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public lastchange As SYSTEMTIME 'Date and time of last valid change
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined1 As String 'User defined field 1
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined2 As String 'User defined field 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined3 As String 'User defined field 3
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined4 As String 'User defined field 4
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined5 As String 'User defined field 5
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined6 As String 'User defined field 6
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined7 As String 'User defined field 7
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined8 As String 'User defined field 8
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined9 As String 'User defined field 9
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined10 As String 'User defined field 10
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTHistorydata
    'Contains the history record data
    ' Writable
    'XTAPI Version 1.00
    'Last changed: 11.04.2007
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTHistorydata
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public history_nr As String 'History_nr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public text As String 'History text
        Public text_overflow As Short
        '"text" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        Public itemdate As SYSTEMTIME 'Datetime of history item
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public project_nr As String 'Project_nr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public user_nr As String 'User_nr of author
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'User_nr of record creator
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public lastchange As SYSTEMTIME 'Date and time of last valid change
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public location As String 'Location string as set on time entry dialog
        Public location_overflow As Short
        '"location" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTProjectdata
    'Contains the project data
    ' Writable
    'XTAPI Version 3.00
    'Last changed: 11.04.2007
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTProjectdata
        ''' <summary>
        ''' The structure is named XTProjectdata, while the declarations in XTAPI.vb say
        ''' XTProjectData. VB identifiers are case-insensitive, so both names refer to this one
        ''' structure.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public project_nr As String 'Project GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public parent_project_nr As String 'Parent Project GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public client_nr As String 'Client GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public projectname As String 'Project Name
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public projecttype_nr As String 'Projecttype_nr
        ''' <summary>
        ''' This is the string that XTFindProjectGUIDByNr looks up. Its 20 bytes leave room for 19
        ''' characters.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public projectnumber As String 'Project number
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public description As String 'Project description
        ''' <summary>
        ''' This flag is UInt16, whereas the other records use Short for overflow flags. Both are 2
        ''' bytes, so the layout is the same.
        ''' </summary>
        Public description_overflow As UInt16
        '"description" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public incharge_nr As String 'User GUID of person in charge
        Public datebegin As SYSTEMTIME 'Project start date
        Public dateend As SYSTEMTIME 'Project end date
        Public datestarted As SYSTEMTIME 'Date of actual start (date of first timetracking start)
        Public datefinished As SYSTEMTIME 'Date of actual finish
        Public state As Integer 'Project Taskstate, same as projecttype
        Public priority As Integer 'Priority level for project
        Public progress As Integer 'Progress percentage
        Public minutesneeded As Integer 'Minutes needed for project including subprojects
        Public minutesestimated As Integer 'Minutes that should be needed for project
        Public progressmode As Integer 'Progress mode of project
        Public progressquery As Integer 'Progressquery as in userdata
        Public hastimeaccount As Short 'timetracking is performed for this project
        Public teamproject As Short 'project is team project
        ''' <summary>
        ''' The values match XTC_AccountMode_None (0), XTC_AccountMode_InternalOnly (1) and
        ''' XTC_AccountMode_InternalAndExternal (2).
        ''' </summary>
        Public Accountmode As Integer
        '0 time for this project is not tracked at all
        '1 internal time calculations (time time account will always have costs set to zero)
        '2 all time tracking is calculated in time account
        Public Fulltimestampmode As Integer ' Full timestamp mode
        Public FulltimestampThreshold As Integer  ' Threshold time from which on timestamps are cut
        ''' <summary>
        ''' This takes an XTC_GetPriceFromMode_* value, from 0 for project to 4 for pricetable.
        ''' </summary>
        Public GetPriceFrom As Integer
        ''' <summary>
        ''' Under Pack:=4 this Double and FlatratePrice align on 4 bytes, not 8, as
        ''' priceperbillingunit does in XTClientdata.
        ''' </summary>
        Public PricePerBillingUnit As Double
        Public FlatratePrice As Double
        Public BillingUnit As Integer
        '(set to 0 for minute-based billing, 100 about for day-based billing (100 minutes) )
        Public isinterrupt As Short 'Is project interrupt task
        Public blinking As Short 'Do not blink during timetracking
        Public noidlepause As Short 'Do not pause project
        Public addhistorymode As Integer 'Automatically add history item
        Public addtimestampmode As Integer 'Automatically add timestamp item
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public addhistorytext As String 'Standard history_text
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public addtimestamptext As String 'Standard timetecking_text
        Public subprojectorder As Integer 'sort order
        Public submenu As Short 'add submenu

        Public archived As SYSTEMTIME 'Archived timestamp
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'Creator User GUID
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public lastchange As SYSTEMTIME 'Date and time of last valid change

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public secondincharge_nr As String 'Second user GUID in charge
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public maincontact_nr As String 'Main contact_nr of project
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public created_workgroup_nr As String 'Creator workgroup_nr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public pricetable_id_nr As String 'Pricetable from which project products should be taken

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined1 As String 'User defined field 1
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined2 As String 'User defined field 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined3 As String 'User defined field 3
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined4 As String 'User defined field 4
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined5 As String 'User defined field 5
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined6 As String 'User defined field 6
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined7 As String 'User defined field 7
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined8 As String 'User defined field 8
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined9 As String 'User defined field 9
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined10 As String 'User defined field 10

        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public reserved As String

    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTTimestampdata
    'Contains the timestamp data
    ' Writable
    'XTAPI Version 2.11
    'Last changed: 01.08.2008
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTTimestampdata
        ''' <summary>
        ''' reserved here is 213 bytes rather than 256. Its size is part of the byte layout and must
        ''' stay as declared.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public times_nr As String 'Timestamp GUID
        Public FromTime As SYSTEMTIME ' From time
        Public TillTime As SYSTEMTIME 'Till time
        Public minutesneeded As Integer 'Minutes needed
        ''' <summary>
        ''' This takes an XTC_TimestampState_* value from 0 to 2.
        ''' </summary>
        Public state As Integer ' Timestampstat
        Public manualentry As Short 'Entry by hand
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public comment As String 'Comment 
        Public comment_overflow As Short
        '"comment" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public project_nr As String 'Project GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public user_nr As String 'User GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'User GUID of creator
        Public lastchange As SYSTEMTIME  'Date and time of last valid change
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public todo_nr As String 'Todo GUID of associated task
        Public minutespause As Integer 'Minutes of calculated pause beetwen this and last timestamp
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public activity_nr As String 'Activity GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public pricegroup_nr As String 'Pricegroup GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public location As String 'Location string as set on time entry dialog
        Public location_overflow As Short
        '"location" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=213)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTTododata
    'Contains the todo (task) data
    ' Writable
    'XTAPI Version 2.10
    'Last changed: 01.08.2008
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTTododata
        ''' <summary>
        ''' taskstatecomment is 200 bytes and reserved only 53. These sizes break the 255/256
        ''' pattern of the other records and must be kept exactly.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public todo_nr As String 'Task GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public subject As String 'Task subject
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=255)> Public text As String 'Task info
        Public text_overflow As Short
        '"text" should only contain text as long as it can be displayed in a control. That is in most cases 255 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        Public todonumber As Integer 'Tasknumber for this project
        ''' <summary>
        ''' This takes an XTC_Taskstate_* value, including the user-defined states 100 to 104.
        ''' </summary>
        Public taskstate As Integer 'Taskstate
        Public progress As Integer 'Progress percentage of task
        Public priority As Integer 'Priority level for task
        Public minutesestimated As Integer 'Estimated minutes for this task
        Public minutesneeded As Integer 'Minutes needed for this task
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public datedue As SYSTEMTIME 'Date of when todo is due
        Public datestart As SYSTEMTIME 'Date of when todo is started
        Public dateread As SYSTEMTIME 'Date of when todo was read
        Public datedone As SYSTEMTIME 'Date of when todo is done
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public todocategory_nr As String 'Todocategory GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public project_nr As String 'Projekt GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public user_nr As String 'User GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'User GUID of creator
        Public lastchange As SYSTEMTIME  'Date and time of last valid change
        ''' <summary>
        ''' The 200 bytes hold at most 199 characters plus the terminator.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=200)> Public taskstatecomment As String 'Taskstate comment
        Public taskstatecomment_overflow As Short
        '"taskstatecomment" should only contain text as long as it can be displayed in a control. That is in most cases 200 letters.
        'When a bigger text is to be stored, the overflow field will be set to true automatically by SetData().
        'The remenining text is stored in another table of the database and can be retrieved by Xtapi.GetOverflowText().
        'To set or write overflow text, SetOverflowText has to be called after SetData() to force the write of the
        'overflow text without destroying other fields of the record.
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined1 As String 'User defined field 1
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined2 As String 'User defined field 2
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined3 As String 'User defined field 3
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined4 As String 'User defined field 4
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public userdefined5 As String 'User defined field 5
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=53)> Public reserved As String
    End Structure
    '---------------------------------------------------------------------------------------------------------
    'XTUserdata
    'Contains the user data
    ' Writable
    'XTAPI Version 2.11
    'Last changed: 01.08.2008
    '---------------------------------------------------------------------------------------------------------
    <StructLayout(LayoutKind.Sequential, Pack:=4)> _
    Public Structure XTUserdata
        ''' <summary>
        ''' costcenter ends at byte 336. After one padding byte the four Short flags fill 338 to
        ''' 345, and two more padding bytes put persnr at 348 and securitylevel at 352.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public user_nr As String 'User GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public loginname As String 'Login ID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public firstname As String 'First name of user
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=50)> Public lastname As String 'Last name of user
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Public email As String 'E-Mail
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=20)> Public costcenter As String 'Costcenter number
        Public changepwonlogin As Short 'Query for password change on login
        Public active As Short 'Active
        Public isadmin As Short 'Administrator flag
        Public isloggedin As Short 'User is logged in flag
        ''' <summary>
        ''' This is the number that XTFindUserGUIDByNr looks up.
        ''' </summary>
        Public persnr As Integer 'Personnumber
        Public securitylevel As Integer 'Securitylevel
        ''' <summary>
        ''' This Double starts at byte 356. Pack:=4 keeps it there; 8-byte alignment would move it
        ''' to 360 and shift the rest of the record.
        ''' </summary>
        Public priceperbillingunitinternal As Double 'Hour rate for user as seen by user himself
        Public priceperbillingunit As Double 'Hour rate for user as seen by others
        Public billingunit As Integer
        '(set to 0 for minute-based billing, 100 about for day-based billing (100 minutes) )
        Public lastlogin As SYSTEMTIME 'Date and time of last login
        Public lastlogout As SYSTEMTIME 'Date and time of last logout
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public logincomputer As String 'Last login computer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public activeproject_nr As String 'Active project GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public activetodo_nr As String 'Activetodo GUID
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public creator_nr As String 'Creator User GUID
        Public datecreated As SYSTEMTIME 'Date and time of creation
        Public lastchange As SYSTEMTIME 'Date and time of last valid change
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public mainworkgroup_nr As String 'Main workgroup_nr of user
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=GUID_LENGTH)> Public pricegroup_nr As String 'Pricegroup GUID
        ' Reserved for future enhancements
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> Public reserved As String
    End Structure


End Module
