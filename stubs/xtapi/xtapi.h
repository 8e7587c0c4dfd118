/* Stand-in for xtapi.dll, the API DLL of the time-tracking program, which can't be had here.
 * The records are those of 001_DemoXTAPIVB/src/XTYPES.vb, laid out as Mono marshals them
 * (Pack 4, ByValTStr as char[N]). Data lives in an SQLite file; dialogs are plain zenity ones. */
#ifndef XTAPI_H
#define XTAPI_H

#include <stddef.h>

#define GUID_LENGTH 39
#define EXPORT __attribute__((visibility("default")))

#pragma pack(push, 4)
typedef struct {
    unsigned short wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds;
} SYSTEMTIME;

typedef struct {
    char ConnectionIniFilename[255];
    char ReportPath[255];
    char DLLFilename[255];
    char AppFilename[255];
    char Licenseholder[80];
    int PatchlevelDB;
    int PatchlevelApplication;
    int CurrentUserCount;
    int LicenceUserCount;
    int Revision;
    char Version[16];
    short ModuleActive[10];
    char pricetable_id_nr[GUID_LENGTH];
    char reserved[254];
} XTSystemdata;

typedef struct {
    char client_nr[GUID_LENGTH];
    char clientname[80];
    char vatid[11];
    char info[255];
    short info_overflow;
    char clientreference[20];
    int clientid;
    short active;
    char userdefined[10][80];
    int relationstate;
    char relationcomment[255];
    SYSTEMTIME relationstatedate;
    double priceperbillingunit;
    int billingunit;
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME datecreated;
    SYSTEMTIME lastchange;
    int color;
    int currency_lcid;
    char maincontact_nr[GUID_LENGTH];
    char created_workgroup_nr[GUID_LENGTH];
    char pricetable_id_nr[GUID_LENGTH];
    char reserved[256];
} XTClientdata;

typedef struct {
    char contact_nr[GUID_LENGTH];
    char client_nr[GUID_LENGTH];
    char lastname[50];
    char firstname[50];
    char description[50];
    char phone1[40], phone2[40], fax[40], mobile[40], email1[40], email2[40];
    char address1[40], address2[40], city[40];
    char zip[10];
    char country[20];
    char state[40];
    char website[255];
    char title[20];
    int salutation;
    int contacttype;
    short active;
    SYSTEMTIME birthday;
    char comment[255];
    short comment_overflow;
    char textualaddress[255];
    short textualaddress_overflow;
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME datecreated;
    SYSTEMTIME lastchange;
    char userdefined[10][80];
    char reserved[256];
} XTClientContactdata;

typedef struct {
    char project_nr[GUID_LENGTH];
    char parent_project_nr[GUID_LENGTH];
    char client_nr[GUID_LENGTH];
    char projectname[80];
    char projecttype_nr[GUID_LENGTH];
    char projectnumber[20];
    char description[255];
    unsigned short description_overflow;
    char incharge_nr[GUID_LENGTH];
    SYSTEMTIME datebegin, dateend, datestarted, datefinished;
    int state, priority, progress, minutesneeded, minutesestimated, progressmode, progressquery;
    short hastimeaccount, teamproject;
    int Accountmode, Fulltimestampmode, FulltimestampThreshold, GetPriceFrom;
    double PricePerBillingUnit, FlatratePrice;
    int BillingUnit;
    short isinterrupt, blinking, noidlepause;
    int addhistorymode, addtimestampmode;
    char addhistorytext[255];
    char addtimestamptext[255];
    int subprojectorder;
    short submenu;
    SYSTEMTIME archived;
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME datecreated;
    SYSTEMTIME lastchange;
    char secondincharge_nr[GUID_LENGTH];
    char maincontact_nr[GUID_LENGTH];
    char created_workgroup_nr[GUID_LENGTH];
    char pricetable_id_nr[GUID_LENGTH];
    char userdefined[10][80];
    char reserved[256];
} XTProjectdata;

typedef struct {
    char times_nr[GUID_LENGTH];
    SYSTEMTIME FromTime;
    SYSTEMTIME TillTime;
    int minutesneeded;
    int state;
    short manualentry;
    char comment[255];
    short comment_overflow;
    char project_nr[GUID_LENGTH];
    char user_nr[GUID_LENGTH];
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME lastchange;
    char todo_nr[GUID_LENGTH];
    int minutespause;
    char activity_nr[GUID_LENGTH];
    char pricegroup_nr[GUID_LENGTH];
    char location[255];
    short location_overflow;
    char reserved[213];
} XTTimestampdata;

typedef struct {
    char todo_nr[GUID_LENGTH];
    char subject[255];
    char text[255];
    short text_overflow;
    int todonumber, taskstate, progress, priority, minutesestimated, minutesneeded;
    SYSTEMTIME datecreated, datedue, datestart, dateread, datedone;
    char todocategory_nr[GUID_LENGTH];
    char project_nr[GUID_LENGTH];
    char user_nr[GUID_LENGTH];
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME lastchange;
    char taskstatecomment[200];
    short taskstatecomment_overflow;
    char userdefined[5][80];
    char reserved[53];
} XTTododata;

typedef struct {
    char user_nr[GUID_LENGTH];
    char loginname[50];
    char firstname[50];
    char lastname[50];
    char email[128];
    char costcenter[20];
    short changepwonlogin, active, isadmin, isloggedin;
    int persnr;
    int securitylevel;
    double priceperbillingunitinternal;
    double priceperbillingunit;
    int billingunit;
    SYSTEMTIME lastlogin;
    SYSTEMTIME lastlogout;
    char logincomputer[80];
    char activeproject_nr[GUID_LENGTH];
    char activetodo_nr[GUID_LENGTH];
    char creator_nr[GUID_LENGTH];
    SYSTEMTIME datecreated;
    SYSTEMTIME lastchange;
    char mainworkgroup_nr[GUID_LENGTH];
    char pricegroup_nr[GUID_LENGTH];
    char reserved[256];
} XTUserdata;
#pragma pack(pop)

/* Shared by xtapi.c and dialogs.c; not exported. */
extern char current_user[GUID_LENGTH];
int connected(void);
void put(char *dst, size_t size, const char *src);
int empty(const char *s);
void now(SYSTEMTIME *st);
int rec_get(const char *table, const char *guid, void *rec, int size);
void *rec_all(const char *table, int size, int *count);
int assigned(const char *user, const char *project);
int client_add(char *guid, const char *name);
int project_add(char *guid, const char *name, const char *client, const char *parent);
int user_add(char *guid, const char *login, const char *first, const char *last);
int task_add(char *guid, const char *user, const char *project, const char *subject, const char *text);
int timestamp_add(const char *user, const char *project, SYSTEMTIME from, SYSTEMTIME till,
                  int manual, const char *comment);
int client_set(XTClientdata *rec);
int project_set(XTProjectdata *rec);
int user_set(XTUserdata *rec);
int timestamp_set(XTTimestampdata *rec);
int task_set(XTTododata *rec);
void user_name(char *out, size_t size, const XTUserdata *u);
int parse_time(const char *text, SYSTEMTIME *st);
long minutes_between(SYSTEMTIME from, SYSTEMTIME till);

#endif
