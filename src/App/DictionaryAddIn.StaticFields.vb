' Declares the shared state that the partial files of DictionaryAddIn read and write: option
' flags, message and title strings, dates, database connections, WinForms objects and Dexterity
' form, scroll and procedure references. Every field is Shared, so one copy exists per AppDomain
' and lives from the moment the type initializes until the AppDomain unloads. The initializers run
' once, top to bottom. Several call StringTable.ReadString, CDate, New Version or ConvertSetting,
' and an exception from any of them surfaces as a TypeInitializationException, which leaves the
' whole class unusable for the rest of the AppDomain. Friend fields can be reached anywhere in the
' assembly; Private ones only from this class's own partial files.
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics

Namespace App
Partial Class DictionaryAddIn
    Implements IDexterityAddIn

    ' #Static_Fields_Begin
    Private Shared Flag001 As Boolean = False
    ''' <summary>
    ''' Flag002 through Flag103, like Flag001, all start False, which is already the Boolean
    ''' default. The explicit initializer changes no value. Because each flag is Shared, a value set
    ''' while one window is open is still in place for every later caller until some code resets it.
    ''' </summary>
    Private Shared Flag002 As Boolean = False
    Private Shared Flag003 As Boolean = False
    Private Shared Flag004 As Boolean = False
    Private Shared Flag005 As Boolean = False
    Private Shared Flag006 As Boolean = False
    Private Shared Flag007 As Boolean = False
    Private Shared Flag008 As Boolean = False
    Private Shared Flag009 As Boolean = False
    Private Shared Flag010 As Boolean = False
    Private Shared Flag011 As Boolean = False
    Private Shared Flag012 As Boolean = False
    Private Shared Flag013 As Boolean = False
    Private Shared Flag014 As Boolean = False
    Private Shared Flag015 As Boolean = False
    Private Shared Flag016 As Boolean = False
    Private Shared Flag017 As Boolean = False
    Private Shared Flag018 As Boolean = False
    Private Shared Flag019 As Boolean = False
    Private Shared Flag020 As Boolean = False
    Private Shared Flag021 As Boolean = False
    Private Shared Flag022 As Boolean = False
    Private Shared Flag023 As Boolean = False
    Private Shared Flag024 As Boolean = False
    Private Shared Flag025 As Boolean = False
    Private Shared Flag026 As Boolean = False
    Private Shared Flag027 As Boolean = False
    Private Shared Flag028 As Boolean = False
    Private Shared Flag029 As Boolean = False
    Private Shared Flag030 As Boolean = False
    Private Shared Flag031 As Boolean = False
    Private Shared Flag032 As Boolean = False
    Private Shared Flag033 As Boolean = False
    Private Shared Flag034 As Boolean = False
    Private Shared Flag035 As Boolean = False
    Private Shared Flag036 As Boolean = False
    Private Shared Flag037 As Boolean = False
    Private Shared Flag038 As Boolean = False
    Private Shared Flag039 As Boolean = False
    Private Shared Flag040 As Boolean = False
    Private Shared Flag041 As Boolean = False
    Private Shared Flag042 As Boolean = False
    Private Shared Flag043 As Boolean = False
    Private Shared Flag044 As Boolean = False
    Private Shared Flag045 As Boolean = False
    Private Shared Flag046 As Boolean = False
    Private Shared Flag047 As Boolean = False
    Private Shared Flag048 As Boolean = False
    Private Shared Flag049 As Boolean = False
    Private Shared Flag050 As Boolean = False
    Private Shared Flag051 As Boolean = False
    Private Shared Flag052 As Boolean = False
    Private Shared Flag053 As Boolean = False
    Private Shared Flag054 As Boolean = False
    Private Shared Flag055 As Boolean = False
    Private Shared Flag056 As Boolean = False
    Private Shared Flag057 As Boolean = False
    Private Shared Flag058 As Boolean = False
    Private Shared Flag059 As Boolean = False
    Private Shared Flag060 As Boolean = False
    Private Shared Flag061 As Boolean = False
    Private Shared Flag062 As Boolean = False
    Private Shared Flag063 As Boolean = False
    Private Shared Flag064 As Boolean = False
    Private Shared Flag065 As Boolean = False
    Private Shared Flag066 As Boolean = False
    Private Shared Flag067 As Boolean = False
    Private Shared Flag068 As Boolean = False
    Private Shared Flag069 As Boolean = False
    Private Shared Flag070 As Boolean = False
    Private Shared Flag071 As Boolean = False
    Private Shared Flag072 As Boolean = False
    Private Shared Flag073 As Boolean = False
    Private Shared Flag074 As Boolean = False
    Private Shared Flag075 As Boolean = False
    Private Shared Flag076 As Boolean = False
    Private Shared Flag077 As Boolean = False
    Private Shared Flag078 As Boolean = False
    Private Shared Flag079 As Boolean = False
    Private Shared Flag080 As Boolean = False
    Private Shared Flag081 As Boolean = False
    Private Shared Flag082 As Boolean = False
    Private Shared Flag083 As Boolean = False
    Private Shared Flag084 As Boolean = False
    Private Shared Flag085 As Boolean = False
    Private Shared Flag086 As Boolean = False
    Private Shared Flag087 As Boolean = False
    Private Shared Flag088 As Boolean = False
    Private Shared Flag089 As Boolean = False
    Private Shared Flag090 As Boolean = False
    Private Shared Flag091 As Boolean = False
    Private Shared Flag092 As Boolean = False
    Private Shared Flag093 As Boolean = False
    Private Shared Flag094 As Boolean = False
    Private Shared Flag095 As Boolean = False
    Private Shared Flag096 As Boolean = False
    Private Shared Flag097 As Boolean = False
    Private Shared Flag098 As Boolean = False
    Private Shared Flag099 As Boolean = False
    Private Shared Flag100 As Boolean = False
    Private Shared Flag101 As Boolean = False
    Private Shared Flag102 As Boolean = False
    Private Shared Flag103 As Boolean = False
    ''' <summary>
    ''' These strings start as the empty string rather than Nothing. A call such as .Length, .Trim
    ''' or .Contains on one before it is assigned returns an ordinary result instead of throwing
    ''' NullReferenceException. Code that needs to know whether a value was loaded therefore cannot
    ''' test for Nothing; it has to compare with "" or check the length.
    ''' </summary>
    Friend Shared Choice42 As String = ""
    Friend Shared Choice44 As String = ""
    Private Shared Text01 As String = ""
    Private Shared Text02 As String = ""
    Friend Shared Choice48 As String = ""
    Friend Shared MessageKey01 As String = ""
    Friend Shared MessageKey02 As String = ""
    Private Shared Text03 As String = ""
    Friend Shared MessageKey03 As String = ""
    Friend Shared MessageKey04 As String = ""
    Friend Shared MessageKey05 As String = ""
    Friend Shared MessageKey06 As String = ""
    Friend Shared MessageKey07 As String = ""
    Friend Shared MessageKey08 As String = ""
    Friend Shared MessageKey09 As String = ""
    Friend Shared MessageKey10 As String = ""
    Private Shared Text04 As String = ""
    Friend Shared Choice43 As String = ""
    Friend Shared ScreenTitleSkipB As String = ""
    Friend Shared Choice46 As String = ""
    Friend Shared Choice47 As String = ""
    Friend Shared MessageKey11 As String = ""
    Friend Shared MessageKey12 As String = ""
    Friend Shared MessageKey13 As String = ""
    Friend Shared MessageKey14 As String = ""
    Private Shared Text05 As String = ""
    Private Shared Text06 As String = ""
    Private Shared Text07 As String = ""
    Friend Shared MessageKey15 As String = ""
    Private Shared Text08 As String = ""
    Friend Shared MessageKey16 As String = ""
    Friend Shared ScreenTitleProcB As String = ""
    Friend Shared ScreenTitleProcC As String = ""
    Friend Shared MessageKey17 As String = ""
    Friend Shared Choice33 As String = ""
    Friend Shared MessageKey18 As String = ""
    Friend Shared MessageKey19 As String = ""
    Friend Shared MessageKey20 As String = ""
    Friend Shared ScreenTitleSkipR As String = ""
    Friend Shared ScreenTitleSkipT As String = ""
    Friend Shared MessageKey21 As String = ""
    Private Shared Text09 As String = ""
    Private Shared Text10 As String = ""
    Friend Shared MessageKey22 As String = ""
    Friend Shared ScreenTitleSkipS As String = ""
    Friend Shared ScreenTitleSkipU As String = ""
    Friend Shared ScreenTitleSkipAh As String = ""
    Friend Shared ScreenTitleSkipAd As String = ""
    Friend Shared ScreenTitleSkipAe As String = ""
    Friend Shared ScreenTitleSkipAi As String = ""
    Friend Shared ScreenTitleSkipAf As String = ""
    Friend Shared ScreenTitleSkipAg As String = ""
    Friend Shared Choice03 As String = ""
    Friend Shared Choice04 As String = ""
    Friend Shared MessageKey23 As String = ""
    Friend Shared MessageKey24 As String = ""
    Friend Shared Choice19 As String = ""
    Friend Shared Choice18 As String = ""
    Friend Shared ScreenTitleSkipAu As String = ""
    Friend Shared MessageKey25 As String = ""
    Friend Shared MessageKey26 As String = ""
    Friend Shared MessageKey27 As String = ""
    Private Shared Text11 As String = ""
    ''' <summary>
    ''' MessageKey28 is Private while every other MessageKey field in this block is Friend, so only
    ''' code inside DictionaryAddIn can read or set it.
    ''' </summary>
    Private Shared MessageKey28 As String = ""
    Friend Shared ScreenTitleSkipAp As String = ""
    Friend Shared MessageKey29 As String = ""
    Friend Shared MessageKey30 As String = ""
    Friend Shared MessageKey31 As String = ""
    Private Shared Text12 As String = ""
    Private Shared Text13 As String = ""
    Private Shared Text14 As String = ""
    Friend Shared ScreenTitleSkipAq As String = ""
    Friend Shared ScreenTitleSkipAr As String = ""
    Friend Shared Choice32 As String = ""
    Private Shared Text15 As String = ""
    Friend Shared MessageKey32 As String = ""
    Friend Shared MessageKey33 As String = ""
    Friend Shared ScreenTitleSkipAt As String = ""
    Private Shared Text16 As String = ""
    Friend Shared MessageKey34 As String = ""
    Friend Shared ScreenTitleIndexC As String = ""
    Friend Shared Choice14 As String = ""
    Friend Shared Choice16 As String = ""
    Friend Shared MessageKey35 As String = ""
    Friend Shared MessageKey36 As String = ""
    Friend Shared Choice45 As String = ""
    Friend Shared ScreenTitleSkipBe As String = ""
    Friend Shared ScreenTitleSkipBf As String = ""
    Friend Shared MessageKey37 As String = ""
    Friend Shared MessageKey38 As String = ""
    Friend Shared Choice53 As String = ""
    Friend Shared Choice54 As String = ""
    Friend Shared Choice55 As String = ""
    Private Shared Text17 As String = ""
    Friend Shared Choice15 As String = ""
    Friend Shared MessageKey39 As String = ""
    Friend Shared MessageKey40 As String = ""
    Friend Shared Choice50 As String = ""
    Friend Shared MessageKey41 As String = ""
    Friend Shared MessageKey42 As String = ""
    Private Shared Text18 As String = ""
    Private Shared Text19 As String = ""
    Friend Shared Choice49 As String = ""
    Friend Shared MessageKey43 As String = ""
    Friend Shared ScreenTitleSkipBn As String = ""
    Friend Shared MessageKey44 As String = ""
    Friend Shared MessageKey45 As String = ""
    Private Shared Text20 As String = ""
    Friend Shared MessageKey46 As String = ""
    Private Shared Text21 As String = ""
    Friend Shared MessageKey47 As String = ""
    Friend Shared MessageKey48 As String = ""
    Friend Shared Choice05 As String = ""
    Private Shared Text22 As String = ""
    Friend Shared ScreenTitleMain As String = ""
    Friend Shared MessageKey49 As String = ""
    Friend Shared MessageKey50 As String = ""
    Friend Shared MessageKey51 As String = ""
    Private Shared Text23 As String = ""
    Friend Shared ScreenTitleSkipC As String = ""
    Private Shared Text24 As String = ""
    Private Shared Text25 As String = ""
    Private Shared Text26 As String = ""
    Private Shared Text27 As String = ""
    Private Shared Text28 As String = ""
    Friend Shared MessageKey52 As String = ""
    Private Shared Text29 As String = ""
    Private Shared Text30 As String = ""
    Private Shared Text31 As String = ""
    Private Shared Text32 As String = ""
    Private Shared Text33 As String = ""
    Friend Shared ScreenTitleSkipAm As String = ""
    Friend Shared ScreenTitleSkipAn As String = ""
    Friend Shared ScreenTitleSkipAo As String = ""
    Friend Shared ScreenTitleSkipAk As String = ""
    Friend Shared ScreenTitleSkipAj As String = ""
    Friend Shared ScreenTitleSkipAl As String = ""
    Private Shared Text34 As String = ""
    Private Shared Text35 As String = ""
    Friend Shared Choice06 As String = ""
    Friend Shared Choice57 As String = ""
    Friend Shared Choice56 As String = ""
    Private Shared Text36 As String = ""
    ''' <summary>
    ''' Decimal keeps base-10 amounts exact, so a value such as 0.1 added ten times gives exactly 1
    ''' here, where Double would not.
    ''' </summary>
    Private Shared AmountValue As Decimal = 0D
    Friend Shared HasErrors As Boolean = False
    Private Shared Switch01 As Boolean = False
    ''' <summary>
    ''' Initialized is a plain shared Boolean with no lock around it. Reads and writes of one
    ''' Boolean are atomic, but a check followed by a set from two threads can still let both pass;
    ''' any such sequence needs its own synchronisation.
    ''' </summary>
    Friend Shared Initialized As Boolean = False
    Private Shared Switch02 As Boolean = False
    Private Shared Number01 As Integer = 0
    Friend Shared _sessionLocked As Boolean = False
    Friend Shared IsDailyReportEnabled As Boolean = False
    Friend Shared IsAdminBypass As Boolean = False
    Private Shared Value01 As String = ""
    Friend Shared IsDebugMode As Boolean = False
    Friend Shared _isSiteLicensed As Boolean = False
    Friend Shared _userLoggedOn As Boolean = False
    Friend Shared Connected As Boolean = False
    Friend Shared UseDexWarnings As Boolean = False
    Private Shared Switch03 As Boolean = True
    Private Shared FormSettingsList As New List(Of FormSettings)
    Private Shared Value02 As String = ""
    Friend Shared IsAuthenticated As Boolean = False
    Friend Shared UseFlatTabs As Boolean = True
    ''' <summary>
    ''' ServerName2 is filled from the string table when the type initializes, while ServerName
    ''' further down starts empty. They are separate fields, and assigning one never changes the
    ''' other.
    ''' </summary>
    Friend Shared ServerName2 As String = StringTable.ReadString(92900)
    ''' <summary>
    ''' Now.ToString formats with the current thread's culture at the moment the type initializes.
    ''' The text in the middle of Value03 therefore depends on both that culture and that instant,
    ''' and it is never refreshed afterwards.
    ''' </summary>
    Private Shared Value03 As String = StringTable.ReadString(124031) & Now.ToString & StringTable.ReadString(87886)
    ''' <summary>
    ''' StartTime is captured once, during type initialization, and nothing in this declaration
    ''' updates it. Elapsed-time arithmetic against it measures from that first initialization, not
    ''' from any later reload.
    ''' </summary>
    Private Shared StartTime As Date = Now
    Friend Shared SelectedAccountNumber As String = ""
    Friend Shared Tab2 As String = ""
    Friend Shared Space2 As String = ""
    ''' <summary>
    ''' New Version parses a string of two to four dot-separated numeric parts. If the string-table
    ''' entry is missing or malformed, the constructor throws, and because this runs in the type
    ''' initializer the failure takes down every shared member of the class, not just this field.
    ''' </summary>
    Private Shared VersionValue As New Version(StringTable.ReadString(124046))
    Private Shared Value04 As String = ""
    Private Shared Value05 As String = StringTable.ReadString(11207)
    Private Shared Value06 As String = ""
    Friend Shared IsCloseSucceeded As Boolean = False
    ''' <summary>
    ''' Number02 starts at -1 rather than the Integer default of 0, so code can tell it apart from a
    ''' value of zero.
    ''' </summary>
    Private Shared Number02 As Integer = -1
    Private Shared Value07 As String = ""
    Private Shared Value08 As String = ""
    ''' <summary>
    ''' ResultTable is one DataTable shared by all callers. DataTable is not safe for concurrent
    ''' writes, so rows added, removed or cleared by one caller are visible to every other caller
    ''' and must not overlap with them.
    ''' </summary>
    Private Shared ResultTable As New DataTable
    Private Shared Value09 As String = StringTable.ReadString(124055)
    Private Shared Value10 As String = StringTable.ReadString(126691)
    Private Shared Switch04 As Boolean = True
    Private Shared Switch05 As Boolean = False
    Private Shared Switch06 As Boolean = False
    Friend Shared IsStopping As Boolean = False
    Friend Shared CurrentUser As Integer = 0
    ''' <summary>
    ''' CDate parses the string-table text using the current culture, so a culture that orders day
    ''' and month differently can yield a different date or an InvalidCastException during type
    ''' initialization. The same string id feeds LastRunTime, UserDate, DayStartTime and DayEndTime,
    ''' so all five start equal. Date is a value type, so assigning one later leaves the other four
    ''' unchanged.
    ''' </summary>
    Private Shared _lastCheckDate As Date = CDate(StringTable.ReadString(95327))
    Private Shared Value11 As String = ""
    ''' <summary>
    ''' Today carries only the date part, with the time at midnight. It is taken once when the type
    ''' initializes and does not roll forward if the process is still running after midnight.
    ''' </summary>
    Friend Shared BaseDate As Date = Today
    Friend Shared UseLocalSettings As Boolean = False
    Private Shared Switch07 As Boolean = True
    Friend Shared Importing As Boolean = False
    Private Shared Switch08 As Boolean = False
    Private Shared Switch09 As Boolean = False
    Private Shared Switch10 As Boolean = False
    Private Shared Switch11 As Boolean = False
    Private Shared Switch12 As Boolean = False
    Private Shared Switch13 As Boolean = False
    Private Shared Switch14 As Boolean = False
    Private Shared Switch15 As Boolean = True
    Private Shared Switch16 As Boolean = False
    Private Shared Switch17 As Boolean = False
    Friend Shared SiteMatches As Boolean = False
    Private Shared Switch18 As Boolean = False
    ''' <summary>
    ''' Both timeout-style integers are fixed at type initialization and shared by every caller;
    ''' Number03 is exactly ten times CommandTimeoutSeconds, 600000 against 60000.
    ''' </summary>
    Friend Shared CommandTimeoutSeconds As Integer = 60000
    Private Shared Number03 As Integer = 600000
    Private Shared Value12 As String = ""
    Private Shared Value13 As String = ""
    Private Shared Value14 As String = ""
    Private Shared Value15 As String = ""
    Friend Shared AuditEnabled As Boolean = False
    Private Shared Switch19 As Boolean = True
    Friend Shared ShowErrorMessages As Boolean = False
    Friend Shared LastRunTime As Date = CDate(StringTable.ReadString(95327))
    Private Shared Value16 As String = StringTable.ReadString(126738)
    Friend Shared IsProcessing As Boolean = False
    Private Shared Switch20 As Boolean = False
    Friend Shared ProductName As String = ""
    Private Shared Switch21 As Boolean = False
    Private Shared Value17 As String = ""
    Private Shared Number04 As Integer = 0
    Friend Shared LookupResult As String = ""
    Private Shared Switch22 As Boolean = False
    Friend Shared FixedAssetsEnabled As Boolean = False
    Private Shared Switch23 As Boolean = False
    Friend Shared CustomerNotesEnabled As Boolean = False
    Private Shared Switch24 As Boolean = False
    Friend Shared AnalyticalAccountingEnabled As Boolean = False
    Friend Shared FieldServiceEnabled As Boolean = False
    Friend Shared PrePaymentEnabled As Boolean = False
    Private Shared Switch25 As Boolean = False
    Friend Shared FlagsMenuEnabled As Boolean = False
    Private Shared ShowGreenFlag As Boolean = False
    Private Shared Number05 As Integer = 0
    Private Shared Value18 As String = StringTable.ReadString(126747)
    Private Shared DayStartTime As DateTime = CDate(StringTable.ReadString(95327))
    Private Shared DayEndTime As DateTime = CDate(StringTable.ReadString(95327))
    Private Shared IsDayCloseEnabled As Boolean = False
    Private Shared IsAlwaysCheck As Boolean = False
    Private Shared IsAutoLogoffEnabled As Boolean = False
    Friend Shared FlagsSuppressed As Boolean = False
    Friend Shared BypassTriggers As Boolean = False
    Friend Shared ExecutablePath As String = ""
    Private Shared Value19 As String = ""
    Friend Shared GrantFileAccess As Boolean = False
    ''' <summary>
    ''' Each TripleDESCryptoServiceProvider is created once and shared. Unless code assigns Key and
    ''' IV, the provider generates random ones the first time they are read, so data transformed in
    ''' one process cannot be reversed in another without those values being set explicitly. The
    ''' instances are IDisposable, are never recreated here, and a single instance should not be
    ''' used from two threads at once.
    ''' </summary>
    Private Shared TripleDes1 As New TripleDESCryptoServiceProvider
    Private Shared TripleDes2 As New TripleDESCryptoServiceProvider
    Private Shared TripleDes3 As New TripleDESCryptoServiceProvider
    Private Shared Number06 As Integer = 0
    Private Shared Reporter As New ClipboardReporter
    Private Shared Value20 As String = ""
    Private Shared Switch26 As Boolean = False
    Private Shared Value21 As String = ""
    Private Shared CurrentLookup As New LookupRecord
    ''' <summary>
    ''' The 200 passed to List is only the initial capacity, not a limit. Adding a 201st command
    ''' makes the list grow its backing array, and Count starts at 0.
    ''' </summary>
    Private Shared CommandQueue As New List(Of daltaDex.TGPCommand)(200)
    ''' <summary>
    ''' The NotifyIcon is created invisible and appears in the tray only once Visible is set to
    ''' True. If it is not hidden or disposed before the process exits, its icon can remain in the
    ''' tray until the user moves the mouse over it.
    ''' </summary>
    Friend Shared TrayIcon As New NotifyIcon
    ''' <summary>
    ''' TrayMenu is created by whatever thread first touches the type. WinForms controls belong to
    ''' the thread that creates their handle, so it should be shown and changed only from the UI
    ''' thread.
    ''' </summary>
    Private Shared TrayMenu As New ContextMenuStrip
    ''' <summary>
    ''' ConvertSetting runs during type initialization, and its result is stored as a String.
    ''' Anything that needs a number has to parse it again, and an exception inside ConvertSetting
    ''' prevents the whole class from initializing.
    ''' </summary>
    Private Shared UiRefreshInterval As String = ConvertSetting(StringTable.ReadString(107527))
    ''' <summary>
    ''' Zero is the null handle, so a check against IntPtr.Zero tells whether a real window handle
    ''' has been stored yet.
    ''' </summary>
    Private Shared WindowHandle As IntPtr = 0
    Private Shared Switch27 As Boolean = False
    ''' <summary>
    ''' SchemaChecked starts at -1, a value distinct from both 0 and 1, so a check for "not yet set"
    ''' cannot be confused with a stored result.
    ''' </summary>
    Private Shared SchemaChecked As Integer = -1
    Friend Shared IsReloading As Boolean = False
    Private Shared Switch28 As Boolean = False
    Private Shared ReloadPending As Boolean = False
    Private Shared Value22 As String = ""
    Private Shared Value23 As String = ""
    Friend Shared ClientName As String = ""
    Friend Shared UserName As String = ""
    Friend Shared DatabaseName As String = ""
    Friend Shared CompanyId As Integer = 0
    Friend Shared SiteName As String = ""
    Private Shared Value24 As String = ""
    Private Shared Value25 As String = ""
    Private Shared SqlServer As String = ""
    Friend Shared ServerName As String = ""
    Private Shared Password As String = ""
    Private Shared Value26 As String = ""
    Friend Shared UserDate As Date = CDate(StringTable.ReadString(95327))
    Friend Shared CompanyName As String = ""
    ''' <summary>
    ''' FlagBit0 through FlagBit15 are declared out of numeric order, with 7 and 9 before 6 and 8
    ''' and Switch29 placed between 0 and 1. Every one starts False and none reads another, so the
    ''' order has no effect. FlagBit15 is Private while the other fifteen are Friend.
    ''' </summary>
    Friend Shared FlagBit0 As Boolean = False
    Private Shared Switch29 As Boolean = False
    Friend Shared FlagBit1 As Boolean = False
    Friend Shared FlagBit2 As Boolean = False
    Friend Shared FlagBit3 As Boolean = False
    Friend Shared FlagBit4 As Boolean = False
    Friend Shared FlagBit5 As Boolean = False
    Friend Shared FlagBit7 As Boolean = False
    Friend Shared FlagBit9 As Boolean = False
    Friend Shared FlagBit6 As Boolean = False
    Friend Shared FlagBit8 As Boolean = False
    Friend Shared FlagBit10 As Boolean = False
    Friend Shared FlagBit11 As Boolean = False
    Friend Shared FlagBit12 As Boolean = False
    Friend Shared FlagBit13 As Boolean = False
    Friend Shared FlagBit14 As Boolean = False
    Private Shared FlagBit15 As Boolean = False
    Friend Shared CanAddMenuHandlers As Boolean = False
    Private Shared Switch30 As Boolean = False
    Friend Shared DeferredFlag As Boolean = False
    Friend Shared LookupMenuEnabled As Boolean = False
    Private Shared Switch31 As Boolean = False
    Private Shared Switch32 As Boolean = False
    Private Shared Switch33 As Boolean = False
    Private Shared Switch34 As Boolean = False
    Private Shared Switch35 As Boolean = False
    Friend Shared IsEnabled As Boolean = False
    Private Shared Switch36 As Boolean = False
    Friend Shared DynamicTabEnabled As Boolean = False
    Friend Shared FlagsRoleAllowed As Boolean = False
    ''' <summary>
    ''' Feature001 through Feature125 all start False and are Private, so only code in
    ''' DictionaryAddIn's partial files can switch them on.
    ''' </summary>
    Private Shared Feature001 As Boolean = False
    Private Shared Feature002 As Boolean = False
    Private Shared Feature003 As Boolean = False
    Private Shared Feature004 As Boolean = False
    Private Shared Feature005 As Boolean = False
    Private Shared Feature006 As Boolean = False
    Private Shared Feature007 As Boolean = False
    Private Shared Feature008 As Boolean = False
    Private Shared Feature009 As Boolean = False
    Private Shared Feature010 As Boolean = False
    Private Shared Feature011 As Boolean = False
    Private Shared Feature012 As Boolean = False
    Private Shared Feature013 As Boolean = False
    Private Shared Feature014 As Boolean = False
    Private Shared Feature015 As Boolean = False
    Private Shared Feature016 As Boolean = False
    Private Shared Feature017 As Boolean = False
    Private Shared Feature018 As Boolean = False
    Private Shared Feature019 As Boolean = False
    Private Shared Feature020 As Boolean = False
    Private Shared Feature021 As Boolean = False
    Private Shared Feature022 As Boolean = False
    Private Shared Feature023 As Boolean = False
    Private Shared Feature024 As Boolean = False
    Private Shared Feature025 As Boolean = False
    Private Shared Feature026 As Boolean = False
    Private Shared Feature027 As Boolean = False
    Private Shared Feature028 As Boolean = False
    Private Shared Feature029 As Boolean = False
    Private Shared Feature030 As Boolean = False
    Private Shared Feature031 As Boolean = False
    Private Shared Feature032 As Boolean = False
    Private Shared Feature033 As Boolean = False
    Private Shared Feature034 As Boolean = False
    Private Shared Feature035 As Boolean = False
    Private Shared Feature036 As Boolean = False
    Private Shared Feature037 As Boolean = False
    Private Shared Feature038 As Boolean = False
    Private Shared Feature039 As Boolean = False
    Private Shared Feature040 As Boolean = False
    Private Shared Feature041 As Boolean = False
    Private Shared Feature042 As Boolean = False
    Private Shared Feature043 As Boolean = False
    Private Shared Feature044 As Boolean = False
    Private Shared Feature045 As Boolean = False
    Private Shared Feature046 As Boolean = False
    Private Shared Feature047 As Boolean = False
    Private Shared Feature048 As Boolean = False
    Private Shared Feature049 As Boolean = False
    Private Shared Feature050 As Boolean = False
    Private Shared Feature051 As Boolean = False
    Private Shared Feature052 As Boolean = False
    Private Shared Feature053 As Boolean = False
    Private Shared Feature054 As Boolean = False
    Private Shared Feature055 As Boolean = False
    Private Shared Feature056 As Boolean = False
    Private Shared Feature057 As Boolean = False
    Private Shared Feature058 As Boolean = False
    Private Shared Feature059 As Boolean = False
    Private Shared Feature060 As Boolean = False
    Private Shared Feature061 As Boolean = False
    Private Shared Feature062 As Boolean = False
    Private Shared Feature063 As Boolean = False
    Private Shared Feature064 As Boolean = False
    Private Shared Feature065 As Boolean = False
    Private Shared Feature066 As Boolean = False
    Private Shared Feature067 As Boolean = False
    Private Shared Feature068 As Boolean = False
    Private Shared Feature069 As Boolean = False
    Private Shared Feature070 As Boolean = False
    Private Shared Feature071 As Boolean = False
    Private Shared Feature072 As Boolean = False
    Private Shared Feature073 As Boolean = False
    Private Shared Feature074 As Boolean = False
    Private Shared Feature075 As Boolean = False
    Private Shared Feature076 As Boolean = False
    Private Shared Feature077 As Boolean = False
    Private Shared Feature078 As Boolean = False
    Private Shared Feature079 As Boolean = False
    Private Shared Feature080 As Boolean = False
    Private Shared Feature081 As Boolean = False
    Private Shared Feature082 As Boolean = False
    Private Shared Feature083 As Boolean = False
    Private Shared Feature084 As Boolean = False
    Private Shared Feature085 As Boolean = False
    Private Shared Feature086 As Boolean = False
    Private Shared Feature087 As Boolean = False
    Private Shared Feature088 As Boolean = False
    Private Shared Feature089 As Boolean = False
    Private Shared Feature090 As Boolean = False
    Private Shared Feature091 As Boolean = False
    Private Shared Feature092 As Boolean = False
    Private Shared Feature093 As Boolean = False
    Private Shared Feature094 As Boolean = False
    Private Shared Feature095 As Boolean = False
    Private Shared Feature096 As Boolean = False
    Private Shared Feature097 As Boolean = False
    Private Shared Feature098 As Boolean = False
    Private Shared Feature099 As Boolean = False
    Private Shared Feature100 As Boolean = False
    Private Shared Feature101 As Boolean = False
    Private Shared Feature102 As Boolean = False
    Private Shared Feature103 As Boolean = False
    Private Shared Feature104 As Boolean = False
    Private Shared Feature105 As Boolean = False
    Private Shared Feature106 As Boolean = False
    Private Shared Feature107 As Boolean = False
    Private Shared Feature108 As Boolean = False
    Private Shared Feature109 As Boolean = False
    Private Shared Feature110 As Boolean = False
    Private Shared Feature111 As Boolean = False
    Private Shared Feature112 As Boolean = False
    Private Shared Feature113 As Boolean = False
    Private Shared Feature114 As Boolean = False
    Private Shared Feature115 As Boolean = False
    Private Shared Feature116 As Boolean = False
    Private Shared Feature117 As Boolean = False
    Private Shared Feature118 As Boolean = False
    Private Shared Feature119 As Boolean = False
    Private Shared Feature120 As Boolean = False
    Private Shared Feature121 As Boolean = False
    Private Shared Feature122 As Boolean = False
    Private Shared Feature123 As Boolean = False
    Private Shared Feature124 As Boolean = False
    Private Shared Feature125 As Boolean = False
    ''' <summary>
    ''' Each New SqlConnection starts with an empty ConnectionString and closed. Calling Open before
    ''' a ConnectionString is assigned throws InvalidOperationException. Without Multiple Active
    ''' Result Sets, one connection can hold only one open reader at a time. Keeping four separate
    ''' connection objects lets four commands or readers be open side by side, and each one is
    ''' shared by every caller that uses it.
    ''' </summary>
    Friend Shared Connection As New SqlClient.SqlConnection
    Friend Shared ReportConnection As New SqlClient.SqlConnection
    Friend Shared AuxConnection As New SqlClient.SqlConnection
    Friend Shared FourthConnection As New SqlClient.SqlConnection
    ''' <summary>
    ''' These forms are built when the type initializes, not when they are first shown. A form that
    ''' is shown modelessly and then closed is disposed, so calling Show again on the same shared
    ''' instance throws ObjectDisposedException unless the field is first replaced with a new
    ''' instance.
    ''' </summary>
    Friend Shared ViewerForm As New LicenseForm
    Private Shared CompaniesForm As New GenerateCompaniesForm
    ''' <summary>
    ''' Fields declared without an As clause are typed Object, which also requires Option Strict
    ''' Off. Every member access on them from here down is late-bound and resolved only at run time,
    ''' so a misspelt form, window or scroll name still compiles and fails only when that line first
    ''' runs.
    ''' </summary>
    ''' <summary>
    ''' LoginForm must stay declared above this line. Shared field initializers run in textual
    ''' order, so if the two were swapped, LoginForm would still be Nothing here and the late-bound
    ''' .Login access would throw while the type initializes. The same holds for every window,
    ''' preview and scroll below that reads an earlier field.
    ''' </summary>
    ''' <summary>
    ''' AsiExplorerForm is taken from SmartList.Forms, not from the Dynamics Forms used by the
    ''' fields around it.
    ''' </summary>
    ''' <summary>
    ''' RegisteredForms and RegisteredElements are shared for the AppDomain. Anything added stays
    ''' referenced until it is removed, and the lists share the single-writer rule of List(Of T).
    ''' </summary>
    Private Shared RegisteredForms As New List(Of DictionaryForm)
    ''' <summary>
    ''' RegisteredElements starts empty. If the same element is added twice, it is held twice and
    ''' needs two removals before the list lets go of it.
    ''' </summary>
    Private Shared RegisteredElements As New List(Of DictionaryElement)
    ''' <summary>
    ''' This reads its scroll from Forms.GlJournalEntryInquiry directly rather than from any field
    ''' above it, so it does not depend on declaration order and can be moved without becoming
    ''' Nothing.
    ''' </summary>
    Private Shared JournalTransactionScroll2 = Forms.GlJournalEntryInquiry.GlJournalEntryInquiry.TransactionScroll
    ''' <summary>
    ''' This reads Forms.RmAddressEftMaint directly rather than the field above. Unlike its
    ''' neighbours, it does not depend on declaration order.
    ''' </summary>
    ''' <summary>
    ''' SopLineScroll reaches through EntryWindow, which in turn reads SopEntry. All three must
    ''' stay in this order.
    ''' </summary>
    ''' <summary>
    ''' SopBoAllocationForm, SopBoAllocationPreview and SopBoAllocationScroll form a chain. Each one
    ''' reads the field directly above it.
    ''' </summary>
    Private Shared Switch37 As Boolean = False
    ''' <summary>
    ''' SopInquiryWindow reads SopInquiryForm, which is declared much higher up. Moving
    ''' SopInquiryForm below this line would leave it Nothing here.
    ''' </summary>
    ''' <summary>
    ''' Like RmAddressEftMaintWindow, this goes straight to Forms.PmAddressEftMaint, so moving the
    ''' form field would not affect it.
    ''' </summary>
    ''' <summary>
    ''' StockCountLineScroll reads IvStockCountEntryWindow, which in turn reads
    ''' IvStockCountEntryForm. Both must stay above it.
    ''' </summary>
    Private Shared AddRecordDeletedRecordProcedure = Dynamics.Procedures.AddRecordDeletedRecord
    ''' <summary>
    ''' Each procedure reference is read from Dynamics.Procedures once, while the type initializes,
    ''' and stored in an Object-typed field. Calls made through these fields are late-bound, so a
    ''' wrong member name or a mismatched argument list only fails when that call actually runs.
    ''' </summary>
    Private Shared IvcDeleteLineProcedure = Dynamics.Procedures.IvcDeleteLine
    Private Shared IvDeleteLineItemProcedure = Dynamics.Procedures.IvDeleteLineItem
    Private Shared SopDeleteLineProcedure = Dynamics.Procedures.SopDeleteLine
    Private Shared SopDeleteDocumentProcedure = Dynamics.Procedures.SopDeleteDocument
    Private Shared IvDeleteDocumentProcedure = Dynamics.Procedures.IvDeleteDocument
    Private Shared PmTransactionEntryDeleteProcedure = Dynamics.Procedures.PmTransactionEntryDelete
    ''' <summary>
    ''' SmartListIvDocumentLookupForm and IvDocumentLookupForm below come from different
    ''' dictionaries, SmartList and Dynamics, even though the form names match.
    ''' </summary>
    ''' <summary>
    ''' This goes through AccountLookupForm directly rather than through AccountLookupWindow, so it
    ''' depends only on the form field.
    ''' </summary>
    Private Shared AccountLookupScroll = SmartList.Forms.AccountLookup.AccountLookup.AccountScroll
    ''' <summary>
    ''' Each Pending flag, apart from PrimaryKeyPending, has a matching Target string below, from
    ''' CustomerTarget through AssetTarget. PrimaryKeyPending has no Target field. Setting a flag
    ''' does not fill its Target; the two are separate fields and must be set together.
    ''' </summary>
    Friend Shared CustomerPending As Boolean = False
    Friend Shared VendorPending As Boolean = False
    Friend Shared PoPending As Boolean = False
    Friend Shared SopPending As Boolean = False
    Friend Shared ProspectPending As Boolean = False
    Friend Shared ItemPending As Boolean = False
    Friend Shared LocationPending As Boolean = False
    Friend Shared ClassPending As Boolean = False
    Friend Shared EmployeeClassPending As Boolean = False
    Friend Shared VendorClassPending As Boolean = False
    Friend Shared ItemClassPending As Boolean = False
    ''' <summary>
    ''' DocumentPending is Private, unlike the other Pending flags, so code outside this class
    ''' cannot set it directly.
    ''' </summary>
    Private Shared DocumentPending As Boolean = False
    Friend Shared AssetPending As Boolean = False
    Friend Shared PrimaryKeyPending As Boolean = False
    ''' <summary>
    ''' ClassTarget, EmployeeClassTarget, VendorClassTarget, ItemClassTarget and DocumentTarget are
    ''' Private, while their matching Pending flags are Friend apart from DocumentPending. Code
    ''' elsewhere in the assembly can set those Friend flags but cannot read or fill the matching
    ''' Target directly.
    ''' </summary>
    Friend Shared CustomerTarget As String = ""
    Friend Shared VendorTarget As String = ""
    Friend Shared PoTarget As String = ""
    Friend Shared SopTarget As String = ""
    Friend Shared ProspectTarget As String = ""
    Friend Shared ItemTarget As String = ""
    Friend Shared LocationTarget As String = ""
    Private Shared ClassTarget As String = ""
    Private Shared EmployeeClassTarget As String = ""
    Private Shared VendorClassTarget As String = ""
    Private Shared ItemClassTarget As String = ""
    Private Shared DocumentTarget As String = ""
    Friend Shared AssetTarget As String = ""
    ''' <summary>
    ''' CurrentExportOptions is one instance shared by all callers, so changes made in one export
    ''' carry over to the next unless the field is replaced or reset.
    ''' </summary>
    Private Shared CurrentExportOptions As New ExportOptions
    ''' <summary>
    ''' This form is created during type initialization, like the other form fields, so its
    ''' constructor runs the first time any shared member of the class is used.
    ''' </summary>
    Private Shared _pendingWindow As New CaptchaRecoveryForm
    Private Shared FlaggedIndex As Integer = 0
    ''' <summary>
    ''' RecordCount and RecordTotal both start at 0. Any ratio computed from them must guard against
    ''' a RecordTotal of zero, or an integer division throws DivideByZeroException.
    ''' </summary>
    Friend Shared RecordCount As Integer = 0
    Friend Shared RecordTotal As Integer = 0
    ''' <summary>
    ''' LookupValue is read from the string table once, during type initialization. If code later
    ''' assigns a new value, the original is lost unless it is read from the string table again.
    ''' </summary>
    Friend Shared LookupValue As String = StringTable.ReadString(108101)
    ' #Static_Fields_End
End Class
End Namespace
