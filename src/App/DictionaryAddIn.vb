Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports daltaDex

Namespace App
<SupportedDexPlatforms(DexPlatforms.DesktopClient Or DexPlatforms.WebClient)>
Partial Friend Class DictionaryAddIn
    Implements IDexterityAddIn
    ''' <summary>
    ''' Apart from InstanceText, IsUnlocked, InstanceHandler1 and InstanceHandler2, every field in
    ''' this class is Shared. There is one copy per application domain, common to all instances and
    ''' all parts of this partial class. Each starts at its type default (Nothing, False, 0 or
    ''' DateTime.MinValue) until assigned, so the HookedForm references are Nothing until set and
    ''' must be tested before use.
    ''' </summary>
    Friend Shared GlAccountMaintenanceHookedForm As DictionaryForm
    Friend Shared GlSegmentMaintenanceHookedForm As DictionaryForm
    Friend Shared GlTransactionEntryHookedForm As DictionaryForm
    Friend Shared GlBusinessFormEntryHookedForm As DictionaryForm
    Friend Shared CmTransactionEntryHookedForm As DictionaryForm
    Friend Shared GlJournalEntryInquiryHookedForm As DictionaryForm
    Friend Shared GlZoomHistoryTransactionHookedForm As DictionaryForm
    Friend Shared CmTransferEntryHookedForm As DictionaryForm
    Friend Shared AccountLookupHookedForm As DictionaryForm
    Friend Shared RmCustomerMaintenanceExtensionHookedForm As DictionaryForm
    Friend Shared RmCustomerInquiryHookedForm As DictionaryForm
    Friend Shared RmCustomerAddressHookedForm As DictionaryForm
    Friend Shared SopCustomerItemMntHookedForm As DictionaryForm
    Friend Shared SopProspectMaintenanceHookedForm As DictionaryForm
    Friend Shared RmSalespersonHookedForm As DictionaryForm
    Friend Shared RmSalesTerritoryHookedForm As DictionaryForm
    Friend Shared SopEntryHookedForm As DictionaryForm
    Friend Shared SopLotEntryHookedForm As DictionaryForm
    Friend Shared SopSerialEntryHookedForm As DictionaryForm
    Friend Shared SopInquiryHookedForm As DictionaryForm
    Friend Shared RmSalesEntryHookedForm As DictionaryForm
    Friend Shared RmSalesInquiryHookedForm As DictionaryForm
    Friend Shared PmVendorInquiryHookedForm As DictionaryForm
    Friend Shared PmVendorAddressHookedForm As DictionaryForm
    Friend Shared PmTransactionEntryHookedForm As DictionaryForm
    Friend Shared PmTransactionEntryDistributionHookedForm As DictionaryForm
    Friend Shared PmDistributionZoomHookedForm As DictionaryForm
    Friend Shared PmEditCheckBatchHookedForm As DictionaryForm
    Friend Shared PmTransactionEntryZoomHookedForm As DictionaryForm
    Friend Shared PmManualPaymentsZoomHookedForm As DictionaryForm
    Friend Shared PopPoEntryExtensionHookedForm As DictionaryForm
    Friend Shared PopInquiryPoEntryHookedForm As DictionaryForm
    Friend Shared PopRequisitionEntryHookedForm As DictionaryForm
    Friend Shared PopRequisitionInquiryZoomHookedForm As DictionaryForm
    Friend Shared PopReceivingsEntryExtensionHookedForm As DictionaryForm
    Friend Shared PopInquiryReceivingsEntryHookedForm As DictionaryForm
    Friend Shared PorReturnsEntryHookedForm As DictionaryForm
    Friend Shared PopLotEntryHookedForm As DictionaryForm
    Friend Shared PopSerialEntryHookedForm As DictionaryForm
    Friend Shared PopInquirySerialLotHookedForm As DictionaryForm
    Friend Shared PopDistributionEntryHookedForm As DictionaryForm
    Friend Shared PopInvoiceEntryHookedForm As DictionaryForm
    Friend Shared PopInquiryInvoiceEntryHookedForm As DictionaryForm
    Friend Shared IvItemMaintenanceHookedForm As DictionaryForm
    Friend Shared IvItemInquiryHookedForm As DictionaryForm
    Friend Shared IvLotNumberInquiryHookedForm As DictionaryForm
    Friend Shared IvSerialNumberInquiryHookedForm As DictionaryForm
    Friend Shared IvItemQtysLocsHookedForm As DictionaryForm
    Friend Shared IvLocationSetupHookedForm As DictionaryForm
    Friend Shared IvSiteBinMntHookedForm As DictionaryForm
    Friend Shared IvRpItemSiteMntHookedForm As DictionaryForm
    Friend Shared IvItemVendorsHookedForm As DictionaryForm
    Friend Shared SopPriceSheetMaintenanceHookedForm As DictionaryForm
    Friend Shared IvItemPriceListMntHookedForm As DictionaryForm
    Friend Shared IvStockCountEntryHookedForm As DictionaryForm
    Friend Shared BmBillMaintenanceHookedForm As DictionaryForm
    Friend Shared BmTrxEntryHookedForm As DictionaryForm
    Friend Shared BmTrxInquiryHookedForm As DictionaryForm
    Friend Shared IvTransactionEntryHookedForm As DictionaryForm
    Friend Shared IvTransactionInquiryHookedForm As DictionaryForm
    Friend Shared IvTransferEntryHookedForm As DictionaryForm
    Friend Shared IvBinToBinTransferEntryHookedForm As DictionaryForm
    Friend Shared IvBinToBinTransferInquiryHookedForm As DictionaryForm
    Friend Shared UprInquiryEmployeeHookedForm As DictionaryForm
    Friend Shared UprEmployeeMntDeductionHookedForm As DictionaryForm
    Friend Shared UprEmployeeMntBenefitHookedForm As DictionaryForm
    Friend Shared SyCompanyOptionsHookedForm As DictionaryForm
    Friend Shared CoINetAddrsEntryHookedForm As DictionaryForm
    Friend Shared SyPaymentTermsHookedForm As DictionaryForm
    Friend Shared EnterUserNamesHookedForm As DictionaryForm
    Friend Shared PaUprEmployeeMntHookedForm As DictionaryForm
    Friend Shared PaRmCashApplyHookedForm As DictionaryForm
    Friend Shared PaPmVoidPaymentsHookedForm As DictionaryForm
    Friend Shared PaPmVoidVouchersHookedForm As DictionaryForm
    ''' <summary>
    ''' HookedForm075 to HookedForm116 carry only a number and continue after the 74 named
    ''' HookedForm fields above. The number alone says nothing about which form a field holds. None
    ''' of them has an initializer, so moving one within the file changes nothing.
    ''' </summary>
    Friend Shared HookedForm075 As DictionaryForm
    Friend Shared HookedForm076 As DictionaryForm
    Friend Shared HookedForm077 As DictionaryForm
    Friend Shared HookedForm078 As DictionaryForm
    Friend Shared HookedForm079 As DictionaryForm
    Friend Shared HookedForm080 As DictionaryForm
    Friend Shared HookedForm081 As DictionaryForm
    Friend Shared HookedForm082 As DictionaryForm
    Friend Shared HookedForm083 As DictionaryForm
    Friend Shared HookedForm084 As DictionaryForm
    Friend Shared HookedForm085 As DictionaryForm
    Friend Shared HookedForm086 As DictionaryForm
    Friend Shared HookedForm087 As DictionaryForm
    Friend Shared HookedForm088 As DictionaryForm
    Friend Shared HookedForm089 As DictionaryForm
    Friend Shared HookedForm090 As DictionaryForm
    Friend Shared HookedForm091 As DictionaryForm
    Friend Shared HookedForm092 As DictionaryForm
    Friend Shared HookedForm093 As DictionaryForm
    Friend Shared HookedForm094 As DictionaryForm
    Friend Shared HookedForm095 As DictionaryForm
    Friend Shared HookedForm096 As DictionaryForm
    Friend Shared HookedForm097 As DictionaryForm
    Friend Shared HookedForm098 As DictionaryForm
    Friend Shared HookedForm099 As DictionaryForm
    Friend Shared HookedForm100 As DictionaryForm
    Friend Shared HookedForm101 As DictionaryForm
    Friend Shared HookedForm102 As DictionaryForm
    Friend Shared HookedForm103 As DictionaryForm
    Friend Shared HookedForm104 As DictionaryForm
    Friend Shared HookedForm105 As DictionaryForm
    Friend Shared HookedForm106 As DictionaryForm
    Friend Shared HookedForm107 As DictionaryForm
    Friend Shared HookedForm108 As DictionaryForm
    Friend Shared HookedForm109 As DictionaryForm
    Friend Shared HookedForm110 As DictionaryForm
    Friend Shared HookedForm111 As DictionaryForm
    Friend Shared HookedForm112 As DictionaryForm
    Friend Shared HookedForm113 As DictionaryForm
    Friend Shared HookedForm114 As DictionaryForm
    ''' <summary>
    ''' HookedWindow is declared as Window rather than DictionaryForm, so it holds a single window
    ''' object, not a form. Only Window members are reachable through it without a cast. It sits
    ''' between HookedForm114 and HookedForm115 without breaking their numbering.
    ''' </summary>
    Friend Shared HookedWindow As Window
    Friend Shared HookedForm115 As DictionaryForm
    Friend Shared HookedForm116 As DictionaryForm
    ''' <summary>
    ''' The seven Window fields from here to ItemNumberLookupWindow also use the base Window type,
    ''' so each accepts a window of any form. Reaching a field on the window needs a cast to that
    ''' window's own class first, for example SopEntryForm.SopEntryWindow, which is the type
    ''' EntryWindow is declared with further down.
    ''' </summary>
    Friend Shared SalesOrderProcessingEntryWindow As Window
    Friend Shared SalesTransactionEntryWindow As Window
    Friend Shared PurchaseReturnEntryWindow As Window
    Friend Shared ShipViaHistoryEntryWindow As Window
    Friend Shared ReceivingTransactionsEntryWindow As Window
    Friend Shared SalesQuoteEntryWindow As Window
    Friend Shared ItemNumberLookupWindow As Window
    ''' <summary>
    ''' These six fields and PopPoEntryHookedForm below share names with form fields declared later
    ''' from ProjectAccountingDictionary, such as RmBatchEntry, PmVendorMaintenance and PopPoEntry.
    ''' As DictionaryForm references they can hold a form from either dictionary, and only the
    ''' assignment that fills each one decides which it holds.
    ''' </summary>
    Friend Shared RmBatchEntryHookedForm As DictionaryForm
    Friend Shared RmCashReceiptsHookedForm As DictionaryForm
    Friend Shared PmVendorMaintenanceHookedForm As DictionaryForm
    Friend Shared UprEmployeeMntHookedForm As DictionaryForm
    Friend Shared RmCustomerMaintenanceHookedForm As DictionaryForm
    Friend Shared PopReceivingsEntryHookedForm As DictionaryForm
    ''' <summary>
    ''' ActiveDictionaryForm keeps one reference, so storing a form replaces whatever was there
    ''' before. It cannot remember several forms at once. OpenForms, declared later as a List, can
    ''' hold several.
    ''' </summary>
    Friend Shared ActiveDictionaryForm As DictionaryForm

    ''' <summary>
    ''' Placing this field after ActiveDictionaryForm, away from the other Pop fields, changes
    ''' nothing. Field order matters only for initializers that read earlier fields, and this field
    ''' has none.
    ''' </summary>
    Friend Shared PopPoEntryHookedForm As DictionaryForm
    ''' <summary>
    ''' All FormFlag fields start False until something sets them.
    ''' </summary>
    Friend Shared FormFlag001 As Boolean
    ''' <summary>
    ''' FormFlag001 to FormFlag102 are ordinary Shared Booleans with no lock and no Volatile access.
    ''' A value written on one thread, such as UpdateThread, is not guaranteed to be seen at once by
    ''' code on another thread. Any flag shared across threads therefore needs synchronisation
    ''' around both its reads and its writes.
    ''' </summary>
    Friend Shared FormFlag002 As Boolean
    Friend Shared FormFlag003 As Boolean
    Friend Shared FormFlag004 As Boolean
    Friend Shared FormFlag005 As Boolean
    Friend Shared FormFlag006 As Boolean
    Friend Shared FormFlag007 As Boolean
    Friend Shared FormFlag008 As Boolean
    Friend Shared FormFlag009 As Boolean
    Friend Shared FormFlag010 As Boolean
    Friend Shared FormFlag011 As Boolean
    Friend Shared FormFlag012 As Boolean
    Friend Shared FormFlag013 As Boolean
    Friend Shared FormFlag014 As Boolean
    Friend Shared FormFlag015 As Boolean
    Friend Shared FormFlag016 As Boolean
    Friend Shared FormFlag017 As Boolean
    Friend Shared FormFlag018 As Boolean
    Friend Shared FormFlag019 As Boolean
    Friend Shared FormFlag020 As Boolean
    Friend Shared FormFlag021 As Boolean
    Friend Shared FormFlag022 As Boolean
    Friend Shared FormFlag023 As Boolean
    Friend Shared FormFlag024 As Boolean
    Friend Shared FormFlag025 As Boolean
    Friend Shared FormFlag026 As Boolean
    Friend Shared FormFlag027 As Boolean
    Friend Shared FormFlag028 As Boolean
    Friend Shared FormFlag029 As Boolean
    Friend Shared FormFlag030 As Boolean
    Friend Shared FormFlag031 As Boolean
    Friend Shared FormFlag032 As Boolean
    Friend Shared FormFlag033 As Boolean
    Friend Shared FormFlag034 As Boolean
    Friend Shared FormFlag035 As Boolean
    Friend Shared FormFlag036 As Boolean
    Friend Shared FormFlag037 As Boolean
    Friend Shared FormFlag038 As Boolean
    Friend Shared FormFlag039 As Boolean
    Friend Shared FormFlag040 As Boolean
    Friend Shared FormFlag041 As Boolean
    Friend Shared FormFlag042 As Boolean
    Friend Shared FormFlag043 As Boolean

    ''' <summary>
    ''' Writing a single Boolean is atomic, but a test followed by a set, such as If Not FormFlag044
    ''' Then FormFlag044 = True, is two separate steps. Two threads can both read False and both
    ''' carry on. A flag meant to admit only one caller therefore needs a lock held over the whole
    ''' test-and-set.
    ''' </summary>
    Friend Shared FormFlag044 As Boolean
    Friend Shared FormFlag045 As Boolean
    Friend Shared FormFlag046 As Boolean
    Friend Shared FormFlag047 As Boolean
    Friend Shared FormFlag048 As Boolean
    Friend Shared FormFlag049 As Boolean
    Friend Shared FormFlag050 As Boolean
    Friend Shared FormFlag051 As Boolean
    Friend Shared FormFlag052 As Boolean
    Friend Shared FormFlag053 As Boolean
    Friend Shared FormFlag054 As Boolean
    Friend Shared FormFlag055 As Boolean
    Friend Shared FormFlag056 As Boolean
    Friend Shared FormFlag057 As Boolean
    Friend Shared FormFlag058 As Boolean
    Friend Shared FormFlag059 As Boolean
    Friend Shared FormFlag060 As Boolean
    Friend Shared FormFlag061 As Boolean
    Friend Shared FormFlag062 As Boolean
    Friend Shared FormFlag063 As Boolean
    Friend Shared FormFlag064 As Boolean
    Friend Shared FormFlag065 As Boolean
    Friend Shared FormFlag066 As Boolean
    Friend Shared FormFlag067 As Boolean
    Friend Shared FormFlag068 As Boolean
    Friend Shared FormFlag069 As Boolean
    Friend Shared FormFlag070 As Boolean
    Friend Shared FormFlag071 As Boolean
    Friend Shared FormFlag072 As Boolean
    Friend Shared FormFlag073 As Boolean
    Friend Shared FormFlag074 As Boolean
    Friend Shared FormFlag075 As Boolean
    Friend Shared FormFlag076 As Boolean
    Friend Shared FormFlag077 As Boolean
    Friend Shared FormFlag078 As Boolean
    Friend Shared FormFlag079 As Boolean
    Friend Shared FormFlag080 As Boolean
    Friend Shared FormFlag081 As Boolean
    Friend Shared FormFlag082 As Boolean
    Friend Shared FormFlag083 As Boolean
    Friend Shared FormFlag084 As Boolean
    Friend Shared FormFlag085 As Boolean
    Friend Shared FormFlag086 As Boolean
    Friend Shared FormFlag087 As Boolean
    Friend Shared FormFlag088 As Boolean
    Friend Shared FormFlag089 As Boolean
    Friend Shared FormFlag090 As Boolean
    Friend Shared FormFlag091 As Boolean
    Friend Shared FormFlag092 As Boolean
    Friend Shared FormFlag093 As Boolean
    Friend Shared FormFlag094 As Boolean
    Friend Shared FormFlag095 As Boolean
    Friend Shared FormFlag096 As Boolean
    Friend Shared FormFlag097 As Boolean
    Friend Shared FormFlag098 As Boolean
    Friend Shared FormFlag099 As Boolean
    Friend Shared FormFlag100 As Boolean
    Friend Shared FormFlag101 As Boolean
    Friend Shared FormFlag102 As Boolean
    ''' <summary>
    ''' Like every String field in this class, each TextValue field starts as Nothing rather than an
    ''' empty string. VB treats Nothing as equal to "" under = and Len(Nothing) is 0. Calling an
    ''' instance member such as .Length, .Trim or .ToUpper on Nothing throws NullReferenceException,
    ''' so check with String.IsNullOrEmpty before such calls.
    ''' </summary>
    Friend Shared TextValue01 As String
    Friend Shared TextValue02 As String
    Friend Shared TextValue03 As String
    Friend Shared TextValue04 As String
    Friend Shared TextValue05 As String
    Friend Shared TextValue06 As String
    Friend Shared TextValue07 As String
    Friend Shared TextValue08 As String
    Friend Shared TextValue09 As String
    Friend Shared TextValue10 As String
    Friend Shared TextValue11 As String
    Friend Shared TextValue12 As String
    Friend Shared TextValue13 As String
    Friend Shared TextValue14 As String
    Friend Shared TextValue15 As String
    Friend Shared TextValue16 As String

    ''' <summary>
    ''' TextValue01 to TextValue35 form one numbered series, blank lines included. Strings are
    ''' immutable, so assigning one of these fields points it at another string. Any string that
    ''' another variable already holds stays unchanged.
    ''' </summary>
    Friend Shared TextValue17 As String
    Friend Shared TextValue18 As String
    Friend Shared TextValue19 As String

    Friend Shared TextValue20 As String
    Friend Shared TextValue21 As String
    Friend Shared TextValue22 As String
    Friend Shared TextValue23 As String
    Friend Shared TextValue24 As String
    Friend Shared TextValue25 As String
    Friend Shared TextValue26 As String
    Friend Shared TextValue27 As String
    Friend Shared TextValue28 As String
    Friend Shared TextValue29 As String
    Friend Shared TextValue30 As String

    Friend Shared TextValue31 As String
    Friend Shared TextValue32 As String
    Friend Shared TextValue33 As String
    Friend Shared TextValue34 As String
    Friend Shared TextValue35 As String
    ''' <summary>
    ''' As a Const, AppTitle is substituted at compile time into each use, here and in the other classes.
    ''' </summary>
    Friend Const AppTitle As String = "TitaniumGP"
    ''' <summary>
    ''' Before assignment, joining SettingText01 with &amp; treats its Nothing as an empty string,
    ''' so "Id: " &amp; SettingText01 yields "Id: ". Only an Is Nothing test tells an unassigned
    ''' SettingText field apart from one set to an empty string.
    ''' </summary>
    Friend Shared SettingText01 As String

    ''' <summary>
    ''' Decimal starts at 0 and holds base-10 fractions exactly, so 0.1D + 0.2D equals 0.3D.
    ''' Converting it to Double can lose that exactness. Converting a Double back to Decimal throws
    ''' OverflowException for magnitudes above about 7.9E28.
    ''' </summary>
    Friend Shared DecimalSetting As Decimal
    ''' <summary>
    ''' StateFlag01 to StateFlag28 are Boolean variables. They are unrelated to the Integer
    ''' constants StateFlag1, StateFlag2, StateFlag4 and StateFlag8 declared further down, whose
    ''' names differ only by the leading zero. StateFlag01 can change at run time, while StateFlag1
    ''' is always the constant 1.
    ''' </summary>
    Friend Shared StateFlag01 As Boolean
    Friend Shared StateFlag02 As Boolean
    ''' <summary>
    ''' CountSetting01 to CountSetting05 are Integers starting at 0. VB checks integer overflow by
    ''' default, so adding 1 to Integer.MaxValue (2147483647) throws OverflowException instead of
    ''' wrapping to a negative number. That holds unless the project turns integer overflow checks
    ''' off.
    ''' </summary>
    Friend Shared CountSetting01 As Integer
    Friend Shared SettingText02 As String
    ''' <summary>
    ''' A NativeWindow given a handle through AssignHandle subclasses that window. ReleaseHandle
    ''' should run before the window is destroyed or the field is dropped.
    ''' </summary>
    Friend Shared OwnerWindow As NativeWindow
    Friend Shared StateFlag03 As Boolean

    Friend Shared SettingText03 As String
    ''' <summary>
    ''' As Object, ObjectSetting can hold any value, and a value type stored in it is boxed. Reading
    ''' it back needs a conversion. CType(ObjectSetting, Integer) converts a boxed Long, but
    ''' DirectCast(ObjectSetting, Integer) on the same boxed Long throws InvalidCastException,
    ''' because DirectCast unboxes only to the exact stored type.
    ''' </summary>
    Friend Shared ObjectSetting As Object
    Friend Shared SettingText04 As String
    ''' <summary>
    ''' TimeSpanSetting starts at TimeSpan.Zero, and DateSetting01 and the other DateTime fields
    ''' start at DateTime.MinValue. Compared with the current time, an unassigned date therefore
    ''' always reads as long past.
    ''' </summary>
    Friend Shared TimeSpanSetting As TimeSpan
    Friend Shared DateSetting01 As DateTime
    ''' <summary>
    ''' Version compares its parts as numbers, so 1.10 is greater than 1.9. Comparing their ToString
    ''' text ordinally would put "1.10" before "1.9". The field holds no Version until one is
    ''' assigned, so test it with Is Nothing before calling members such as CompareTo on it.
    ''' </summary>
    Friend Shared VersionSetting As Version
    Friend Shared SettingText05 As String
    Friend Shared SettingText06 As String
    Friend Shared SettingText07 As String
    Friend Shared CountSetting02 As Integer
    Friend Shared SettingText08 As String
    Friend Shared SettingText09 As String
    ''' <summary>
    ''' DataTable supports concurrent reads only, so writes from more than one thread need outside
    ''' locking.
    ''' </summary>
    Friend Shared TableSetting As DataTable
    Friend Shared SettingText10 As String
    Friend Shared SettingText11 As String
    Friend Shared StateFlag04 As Boolean
    Friend Shared StateFlag05 As Boolean
    Friend Shared StateFlag06 As Boolean

    Friend Shared SettingText12 As String
    Friend Shared StateFlag07 As Boolean
    Friend Shared StateFlag08 As Boolean
    Friend Shared StateFlag09 As Boolean
    Friend Shared StateFlag10 As Boolean
    Friend Shared StateFlag11 As Boolean
    Friend Shared StateFlag12 As Boolean
    Friend Shared StateFlag13 As Boolean
    Friend Shared StateFlag14 As Boolean
    Friend Shared StateFlag15 As Boolean
    Friend Shared StateFlag16 As Boolean
    Friend Shared StateFlag17 As Boolean
    Friend Shared StateFlag18 As Boolean
    Friend Shared CountSetting03 As Integer
    Friend Shared SettingText13 As String
    Friend Shared SettingText14 As String
    Friend Shared SettingText15 As String
    Friend Shared SettingText16 As String
    Friend Shared StateFlag19 As Boolean
    Friend Shared SettingText17 As String
    Friend Shared StateFlag20 As Boolean
    Friend Shared StateFlag21 As Boolean
    Friend Shared SettingText18 As String
    Friend Shared CountSetting04 As Integer
    Friend Shared StateFlag22 As Boolean
    Friend Shared StateFlag23 As Boolean
    Friend Shared StateFlag24 As Boolean
    Friend Shared StateFlag25 As Boolean
    Friend Shared CountSetting05 As Integer
    Friend Shared SettingText19 As String
    ''' <summary>
    ''' DayCloseMinutes and DefaultIntervalMinutes count minutes and start at 0. In Integer
    ''' arithmetic, minutes times 60000 fits only up to 35791 minutes. 35792 × 60000 = 2147520000
    ''' exceeds Integer.MaxValue and throws OverflowException under VB's default checks. Converting
    ''' to Long first, or using TimeSpan.FromMinutes, avoids this.
    ''' </summary>
    Friend Shared DayCloseMinutes As Integer
    Friend Shared DefaultIntervalMinutes As Integer
    Friend Shared SettingText20 As String
    ''' <summary>
    ''' Each provider is IDisposable and holds key material. An encryptor or decryptor created from
    ''' one must not be used by two threads at once.
    ''' </summary>
    Friend Shared CryptoProvider1 As TripleDESCryptoServiceProvider
    ''' <summary>
    ''' CryptoProvider2 is a separate object from CryptoProvider1, so each keeps its own Key and IV,
    ''' and assigning a key to one leaves the others unchanged. Reading Key or IV before they are
    ''' set makes the provider generate random values. A provider whose key was never set therefore
    ''' cannot decrypt what another provider encrypted.
    ''' </summary>
    Friend Shared CryptoProvider2 As TripleDESCryptoServiceProvider
    ''' <summary>
    ''' For TripleDES the Key must be 16 or 24 bytes and the IV 8 bytes, matching its 64-bit block.
    ''' Setting a Key of any other length throws CryptographicException. So does setting a key that
    ''' TripleDES treats as weak, such as one whose halves are equal.
    ''' </summary>
    Friend Shared CryptoProvider3 As TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Windows Forms objects held in the fields of this class belong to the thread that created
    ''' them. Work running on UpdateThread must go through Control.Invoke or BeginInvoke before
    ''' touching them. A thread whose IsBackground is False keeps the process alive until it ends.
    ''' </summary>
    Friend Shared UpdateThread As Threading.Thread

    ''' <summary>
    ''' CurrentCommand and CommandIndex are Private Shared, so only code inside the parts of
    ''' DictionaryAddIn can read or change them. The Friend fields around them are open to the whole
    ''' assembly. CommandIndex starts at 0, which is also the first valid index of a zero-based list
    ''' or array.
    ''' </summary>
    Private Shared CurrentCommand As TGPCommand
    Private Shared CommandIndex As Integer
    Friend Shared SettingText21 As String
    Friend Shared StateFlag26 As Boolean
    Friend Shared SettingText22 As String


    ''' <summary>
    ''' InstanceText is an instance field, so each DictionaryAddIn object keeps its own value,
    ''' unlike the Shared fields that all instances see in common. It is declared Public, but
    ''' because the class is Friend, code outside this assembly still cannot reach it.
    ''' </summary>
    Public InstanceText As String

    ''' <summary>
    ''' ReservedValue is a Private Const, so the compiler replaces every use of it within the parts
    ''' of this class with its literal value. No field is stored for it at run time.
    ''' </summary>
    Private Const ReservedValue As Integer = 86
    ''' <summary>
    ''' As a ReadOnly instance field, IsUnlocked can only be assigned in a constructor of this
    ''' class. It stays False for any instance whose constructor leaves it alone, and each instance
    ''' has its own copy, unlike the Shared fields.
    ''' </summary>
    Private ReadOnly IsUnlocked As Boolean


    ''' <summary>
    ''' This is the Win32 GWL_HWNDPARENT index for GetWindowLong. On a top-level window it yields
    ''' the owner's handle, not a parent.
    ''' </summary>
    Friend Const GwlHwndParent As Integer = -8
    ''' <summary>
    ''' SopLockValue and OtherLockValue are distinct bits, so both can be set in one Integer (1 Or 2
    ''' = 3). They share their values with StateFlag1 and StateFlag2.
    ''' </summary>
    Friend Const SopLockValue As Integer = 1
    Friend Const OtherLockValue As Integer = 2
    ''' <summary>
    ''' LockMaskValue (64) is a separate bit from SopLockValue and OtherLockValue, so all three fit
    ''' in one Integer: 1 Or 2 Or 64 = 67. For 67, (67 And LockMaskValue) &lt;&gt; 0 is True but 67
    ''' = LockMaskValue is False, so test this bit with And.
    ''' </summary>
    Friend Const LockMaskValue As Integer = 64

    ''' <summary>
    ''' PendingNames has no List until one is created with New, so calling Add or Count on it first
    ''' throws NullReferenceException. A List keeps insertion order and accepts duplicates. It is
    ''' not safe to write on one thread while another thread reads or writes it.
    ''' </summary>
    Friend Shared PendingNames As List(Of String)
    ''' <summary>
    ''' LockState starts at 0, meaning no lock bit is set. Set a bit with LockState Or SopLockValue
    ''' and clear one with LockState And Not OtherLockValue. For example, clearing OtherLockValue
    ''' from 3 leaves 1. As one Shared Integer, LockState gives every instance and thread the same
    ''' bits.
    ''' </summary>
    Friend Shared LockState As Integer
    ''' <summary>
    ''' Each constant from here to SkipScroll is a single bit, so one Integer can carry several at
    ''' once. GridReplaceRow Or GridCopyOldRecord is 1 + 4 = 5, and (value And GridCopyOldRecord)
    ''' &lt;&gt; 0 tests for one of them. No constant in this group uses &amp;H8 or &amp;H8000.
    ''' </summary>
    Friend Const GridReplaceRow As Integer = &H1
    ''' <summary>
    ''' To clear one of these flags and keep the rest, use value And Not GridRestoreColor. For
    ''' example, 7 holds GridReplaceRow, GridRestoreColor and GridCopyOldRecord, and clearing
    ''' GridRestoreColor leaves 5, with the other two still set.
    ''' </summary>
    Friend Const GridRestoreColor As Integer = &H2
    Friend Const GridCopyOldRecord As Integer = &H4
    ''' <summary>
    ''' SaveExcelAndExit is 16 and SaveExcelRecord is 32, so a value carrying both is 48. For that
    ''' value, value = SaveExcelRecord is False while (value And SaveExcelRecord) &lt;&gt; 0 is
    ''' True, so test a single bit with And.
    ''' </summary>
    Friend Const SaveExcelAndExit As Integer = &H10
    Friend Const SaveExcelRecord As Integer = &H20
    ''' <summary>
    ''' LotSerialDone is &amp;H40 = 64, the same number as LockMaskValue. A value holding one cannot
    ''' be told apart from a value holding the other.
    ''' </summary>
    Friend Const LotSerialDone As Integer = &H40
    ''' <summary>
    ''' LockScrollWindow is 128 and InScrollWindow is 256, so a value with both set is 384, or
    ''' &amp;H180.
    ''' </summary>
    Friend Const LockScrollWindow As Integer = &H80
    Friend Const InScrollWindow As Integer = &H100
    ''' <summary>
    ''' LockWindowFlag (512) and UnlockWindowFlag (1024) are separate bits, so nothing in their
    ''' values prevents both from being set at once, giving 1536 or &amp;H600. Finding one of them
    ''' set does not rule out the other.
    ''' </summary>
    Friend Const LockWindowFlag As Integer = &H200
    Friend Const UnlockWindowFlag As Integer = &H400
    ''' <summary>
    ''' StoreSuppressed is 2048 and UnlockSuppressed is 4096; together they make 6144, or
    ''' &amp;H1800.
    ''' </summary>
    Friend Const StoreSuppressed As Integer = &H800
    Friend Const UnlockSuppressed As Integer = &H1000
    ''' <summary>
    ''' RemoveDelay is 8192 and UnlockedPo is 16384; UnlockedPo is the highest bit in this group
    ''' below &amp;H10000.
    ''' </summary>
    Friend Const RemoveDelay As Integer = &H2000
    Friend Const UnlockedPo As Integer = &H4000
    ''' <summary>
    ''' SkipScroll is 65536, the largest constant in this group. Or-ing every constant from
    ''' GridReplaceRow to SkipScroll gives 98295, or &amp;H17FF7, which fits easily in a 32-bit
    ''' Integer.
    ''' </summary>
    Friend Const SkipScroll As Integer = &H10000

    ''' <summary>
    ''' Each ModeFlag is the single bit its name spells in hex, so ModeFlag2000 is &amp;H2000 =
    ''' 8192. From &amp;H100 to &amp;H4000, and again at &amp;H10000, these bits have the same
    ''' values as the Grid/Lock constants above. For example, ModeFlag200 equals LockWindowFlag and
    ''' ModeFlag10000 equals SkipScroll. One Integer therefore cannot carry flags from both groups
    ''' without them clashing. Only ModeFlag8000 and ModeFlag20000 have no counterpart in that
    ''' group.
    ''' </summary>
    Friend Const ModeFlag100 As Integer = &H100
    ''' <summary>
    ''' ModeFlag100 Or ModeFlag200 Or ModeFlag400 is &amp;H700, or 1792. A single ModeFlag is found
    ''' in such a combined value with a test like (value And ModeFlag200) &lt;&gt; 0.
    ''' </summary>
    Friend Const ModeFlag200 As Integer = &H200
    Friend Const ModeFlag400 As Integer = &H400
    Friend Const ModeFlag800 As Integer = &H800
    Friend Const ModeFlag1000 As Integer = &H1000
    Friend Const ModeFlag2000 As Integer = &H2000

    Friend Const ModeFlag4000 As Integer = &H4000
    ''' <summary>
    ''' ModeFlag8000 is 32768. VB reads the literal &amp;H8000 as a positive Integer, whereas
    ''' &amp;H8000S, with the Short suffix, would be -32768. Keeping these constants as Integer
    ''' keeps every ModeFlag positive.
    ''' </summary>
    Friend Const ModeFlag8000 As Integer = &H8000
    Friend Const ModeFlag10000 As Integer = &H10000
    ''' <summary>
    ''' ModeFlag20000 is 131072, the highest bit among the constants in this class. All ten
    ''' ModeFlags Or'd together give &amp;H3FF00 (261888), which covers bits 8 to 17.
    ''' </summary>
    Friend Const ModeFlag20000 As Integer = &H20000

    ''' <summary>
    ''' StateNone is zero, so (value And StateNone) is always zero. Test for it with value =
    ''' StateNone, not with And. The other State constants are the bits 1, 2, 4, 8 and 16; for
    ''' example, StateFlag1 Or StateFlag8 is 9.
    ''' </summary>
    Friend Const StateNone As Integer = 0
    Friend Const StateFlag1 As Integer = 1
    ''' <summary>
    ''' Or-ing the five nonzero State constants, StateFlag1 through StateFlag16Value, gives 31, or
    ''' &amp;H1F, which fills the lowest five bits.
    ''' </summary>
    Friend Const StateFlag2 As Integer = &H2
    Friend Const StateFlag4 As Integer = &H4
    Friend Const StateFlag8 As Integer = &H8
    ''' <summary>
    ''' StateFlag16Value is 16 (&amp;H10), the next bit after StateFlag8. For a value holding
    ''' StateFlag8 Or StateFlag16Value (24), value = StateFlag8 is False while (value And
    ''' StateFlag8) &lt;&gt; 0 is True.
    ''' </summary>
    Friend Const StateFlag16Value As Integer = &H10

    Friend Shared InputFlag1 As Boolean
    Friend Shared InputFlag2 As Boolean

    ''' <summary>
    ''' These timers are declared WithEvents, so any Handles clause in this class follows whichever
    ''' instance the field holds. Assigning a new timer moves the handlers to it, and setting the
    ''' field to Nothing detaches them. Neither step stops or disposes the timer that was replaced.
    ''' </summary>
    Friend Shared WithEvents tmrDelayExtend As New Timer
    ''' <summary>
    ''' Each timer is created with As New in its declaration, so it exists as soon as the class is
    ''' first used. Creating a timer this way does not start it: it raises no Tick or Elapsed event
    ''' until it is enabled or started.
    ''' </summary>
    Friend Shared WithEvents tmrDelayDisplayRecord As New Timer
    Friend Shared WithEvents tmrTGPCommand As New Timer
    Friend Shared WithEvents tmrDayClose As New Timer
    ''' <summary>
    ''' Date is VB's keyword for System.DateTime, so DayCloseTime has the same type as
    ''' DateSetting01. DateTime comparison ignores Kind: a UTC value and a local value with the same
    ''' ticks compare equal. Take both sides of a comparison in the same kind.
    ''' </summary>
    Friend Shared DayCloseTime As Date
    Friend Shared WithEvents tmrDayChange As New Timer
    Friend Shared WithEvents tmrTGPCheckUpdates As New Timer
    Friend Shared WithEvents tmrPasteProgress As New Timer
    Friend Shared WithEvents tmrTurnOn As New Timer


    Friend Shared SettingText23 As String
    ''' <summary>
    ''' ActiveElastic holds one frmElastic at a time. Storing another reference replaces the old
    ''' one, and the assignment itself does not close or dispose the object that was replaced.
    ''' </summary>
    Friend Shared ActiveElastic As frmElastic
    Friend Shared SearchResults As ResultsForm
    Friend Shared SettingText24 As String
    Friend Shared SettingText25 As String
    Friend Shared SettingText26 As String
    Friend Shared SettingText27 As String
    Friend Shared FlagBitExtra As Boolean
    Friend Shared StateFlag27 As Boolean
    ''' <summary>
    ''' OptionFlag001 to OptionFlag136 are separate named fields, not an array, so they cannot be
    ''' read by index without reflection. Code that needs several of them has to name each one.
    ''' </summary>
    Friend Shared OptionFlag001 As Boolean
    Friend Shared OptionFlag002 As Boolean
    Friend Shared OptionFlag003 As Boolean
    Friend Shared OptionFlag004 As Boolean
    Friend Shared OptionFlag005 As Boolean
    Friend Shared OptionFlag006 As Boolean
    Friend Shared OptionFlag007 As Boolean
    Friend Shared OptionFlag008 As Boolean
    Friend Shared OptionFlag009 As Boolean
    Friend Shared OptionFlag010 As Boolean
    Friend Shared OptionFlag011 As Boolean
    Friend Shared OptionFlag012 As Boolean
    Friend Shared OptionFlag013 As Boolean
    Friend Shared OptionFlag014 As Boolean
    Friend Shared OptionFlag015 As Boolean
    Friend Shared OptionFlag016 As Boolean
    Friend Shared OptionFlag017 As Boolean
    Friend Shared OptionFlag018 As Boolean
    Friend Shared OptionFlag019 As Boolean
    Friend Shared OptionFlag020 As Boolean
    Friend Shared OptionFlag021 As Boolean
    Friend Shared OptionFlag022 As Boolean
    Friend Shared OptionFlag023 As Boolean
    Friend Shared OptionFlag024 As Boolean
    Friend Shared OptionFlag025 As Boolean
    Friend Shared OptionFlag026 As Boolean
    Friend Shared OptionFlag027 As Boolean
    Friend Shared OptionFlag028 As Boolean
    Friend Shared OptionFlag029 As Boolean
    Friend Shared OptionFlag030 As Boolean
    Friend Shared OptionFlag031 As Boolean
    Friend Shared OptionFlag032 As Boolean
    Friend Shared OptionFlag033 As Boolean
    Friend Shared OptionFlag034 As Boolean
    Friend Shared OptionFlag035 As Boolean
    Friend Shared OptionFlag036 As Boolean
    Friend Shared OptionFlag037 As Boolean
    Friend Shared OptionFlag038 As Boolean
    Friend Shared OptionFlag039 As Boolean
    Friend Shared OptionFlag040 As Boolean
    Friend Shared OptionFlag041 As Boolean
    Friend Shared OptionFlag042 As Boolean
    Friend Shared OptionFlag043 As Boolean
    Friend Shared OptionFlag044 As Boolean
    Friend Shared OptionFlag045 As Boolean
    Friend Shared OptionFlag046 As Boolean
    Friend Shared OptionFlag047 As Boolean
    Friend Shared OptionFlag048 As Boolean
    Friend Shared OptionFlag049 As Boolean
    Friend Shared OptionFlag050 As Boolean
    Friend Shared OptionFlag051 As Boolean
    Friend Shared OptionFlag052 As Boolean
    Friend Shared OptionFlag053 As Boolean
    Friend Shared OptionFlag054 As Boolean
    Friend Shared OptionFlag055 As Boolean
    Friend Shared OptionFlag056 As Boolean
    Friend Shared OptionFlag057 As Boolean
    Friend Shared OptionFlag058 As Boolean
    Friend Shared OptionFlag059 As Boolean
    Friend Shared OptionFlag060 As Boolean
    Friend Shared OptionFlag061 As Boolean
    Friend Shared OptionFlag062 As Boolean
    Friend Shared OptionFlag063 As Boolean
    Friend Shared OptionFlag064 As Boolean
    Friend Shared OptionFlag065 As Boolean
    Friend Shared OptionFlag066 As Boolean
    Friend Shared OptionFlag067 As Boolean
    Friend Shared OptionFlag068 As Boolean
    Friend Shared OptionFlag069 As Boolean
    Friend Shared OptionFlag070 As Boolean
    Friend Shared OptionFlag071 As Boolean
    Friend Shared OptionFlag072 As Boolean
    Friend Shared OptionFlag073 As Boolean
    Friend Shared OptionFlag074 As Boolean
    Friend Shared OptionFlag075 As Boolean
    Friend Shared OptionFlag076 As Boolean
    Friend Shared OptionFlag077 As Boolean
    Friend Shared OptionFlag078 As Boolean
    Friend Shared OptionFlag079 As Boolean
    Friend Shared OptionFlag080 As Boolean
    Friend Shared OptionFlag081 As Boolean
    Friend Shared OptionFlag082 As Boolean
    Friend Shared OptionFlag083 As Boolean
    Friend Shared OptionFlag084 As Boolean
    Friend Shared OptionFlag085 As Boolean
    Friend Shared OptionFlag086 As Boolean
    Friend Shared OptionFlag087 As Boolean
    Friend Shared OptionFlag088 As Boolean
    Friend Shared OptionFlag089 As Boolean
    Friend Shared OptionFlag090 As Boolean
    Friend Shared OptionFlag091 As Boolean
    Friend Shared OptionFlag092 As Boolean
    Friend Shared OptionFlag093 As Boolean
    Friend Shared OptionFlag094 As Boolean
    Friend Shared OptionFlag095 As Boolean
    Friend Shared OptionFlag096 As Boolean
    Friend Shared OptionFlag097 As Boolean
    Friend Shared OptionFlag098 As Boolean
    Friend Shared OptionFlag099 As Boolean
    Friend Shared OptionFlag100 As Boolean
    Friend Shared OptionFlag101 As Boolean
    Friend Shared OptionFlag102 As Boolean
    Friend Shared OptionFlag103 As Boolean
    Friend Shared OptionFlag104 As Boolean
    Friend Shared OptionFlag105 As Boolean
    Friend Shared OptionFlag106 As Boolean
    Friend Shared OptionFlag107 As Boolean
    Friend Shared OptionFlag108 As Boolean
    Friend Shared OptionFlag109 As Boolean
    Friend Shared OptionFlag110 As Boolean
    Friend Shared OptionFlag111 As Boolean
    Friend Shared OptionFlag112 As Boolean
    Friend Shared OptionFlag113 As Boolean
    Friend Shared OptionFlag114 As Boolean
    Friend Shared OptionFlag115 As Boolean
    Friend Shared OptionFlag116 As Boolean
    Friend Shared OptionFlag117 As Boolean
    Friend Shared OptionFlag118 As Boolean
    Friend Shared OptionFlag119 As Boolean
    Friend Shared OptionFlag120 As Boolean
    Friend Shared OptionFlag121 As Boolean
    Friend Shared OptionFlag122 As Boolean
    Friend Shared OptionFlag123 As Boolean
    Friend Shared OptionFlag124 As Boolean
    Friend Shared OptionFlag125 As Boolean
    Friend Shared OptionFlag126 As Boolean
    Friend Shared OptionFlag127 As Boolean
    Friend Shared OptionFlag128 As Boolean
    Friend Shared OptionFlag129 As Boolean
    Friend Shared OptionFlag130 As Boolean
    Friend Shared OptionFlag131 As Boolean
    Friend Shared OptionFlag132 As Boolean
    Friend Shared OptionFlag133 As Boolean
    Friend Shared OptionFlag134 As Boolean
    Friend Shared OptionFlag135 As Boolean
    Friend Shared OptionFlag136 As Boolean
    ''' <summary>
    ''' A Shared field keeps the object it refers to reachable for as long as it holds it.
    ''' CountdownForm must be set back to Nothing before the garbage collector can reclaim the
    ''' object it held.
    ''' </summary>
    Friend Shared CountdownForm As CommandCountdownForm
    ''' <summary>
    ''' InstanceHandler1 and InstanceHandler2 are instance fields, so each DictionaryAddIn object
    ''' keeps its own delegates. RemoveHandler matches delegates by target and method, so passing
    ''' the same stored field to RemoveHandler removes exactly the handler that AddHandler attached
    ''' from this instance.
    ''' </summary>
    Private InstanceHandler1 As EventHandler

    ''' <summary>
    ''' LogText &amp;= "text" works even before LogText is first assigned, because &amp; treats
    ''' Nothing as an empty string. Each append builds a new string containing all the earlier text,
    ''' so the cost of appending grows with the length already held.
    ''' </summary>
    Friend Shared LogText As String

#Region "Window Events"
    ''' <summary>
    ''' Each of these fields holds one delegate. While a delegate is assigned, its target object
    ''' stays reachable, so clearing the field after removing the handler lets the target be
    ''' collected.
    ''' </summary>
    Private Shared GlAccountMaintenanceExtensionMenuHandler As EventHandler
    ''' <summary>
    ''' Keeping each delegate in a field lets RemoveHandler undo AddHandler exactly. This matters
    ''' for lambdas: two lambdas with the same body are different delegates. RemoveHandler given a
    ''' fresh lambda removes nothing and leaves the first handler attached.
    ''' </summary>
    Private Shared GlSegmentMaintenanceExtensionMenuHandler As EventHandler
    Private Shared GlTransactionEntryExtensionMenuHandler As EventHandler
    Private Shared GlBusinessFormEntryExtensionMenuHandler As EventHandler
    Private Shared CmTransactionEntryExtensionMenuHandler As EventHandler
    Private Shared GlJournalEntryInquiryExtensionMenuHandler As EventHandler
    Private Shared GlZoomHistoryTransactionExtensionMenuHandler As EventHandler
    Private Shared CmTransferEntryExtensionMenuHandler As EventHandler
    Private Shared RmCustomerMaintenanceExtensionMenuHandler As EventHandler
    Private Shared RmCustomerInquiryExtensionMenuHandler As EventHandler
    Private Shared RmCustomerAddressExtensionMenuHandler As EventHandler
    Private Shared SopCustomerItemMntExtensionMenuHandler As EventHandler
    Private Shared SopProspectMaintenanceExtensionMenuHandler As EventHandler
    Private Shared RmSalespersonExtensionMenuHandler As EventHandler
    Private Shared RmSalesTerritoryExtensionMenuHandler As EventHandler
    Private Shared SopEntryExtensionMenuHandler As EventHandler
    Private Shared SopLotEntryExtensionMenuHandler As EventHandler

    Private Shared SopSerialEntryExtensionMenuHandler As EventHandler
    Private Shared SopInquiryExtensionMenuHandler As EventHandler
    Private Shared RmSalesEntryExtensionMenuHandler As EventHandler
    ''' <summary>
    ''' CompaniesGenerator holds a GenerateCompaniesForm, not an EventHandler, despite sitting among
    ''' the handler fields. It is Private, so only the parts of this class can reach it.
    ''' </summary>
    Private Shared CompaniesGenerator As GenerateCompaniesForm
    Private Shared RmSalesInquiryExtensionMenuHandler As EventHandler
    Private Shared PmVendorInquiryExtensionMenuHandler As EventHandler
    Private Shared PmVendorAddressExtensionMenuHandler As EventHandler
    Private Shared PmTransactionEntryExtensionMenuHandler As EventHandler
    Private Shared PmTransactionEntryDistributionExtensionMenuHandler As EventHandler
    Private Shared PmDistributionZoomExtensionMenuHandler As EventHandler
    Private Shared PmEditCheckBatchExtensionMenuHandler As EventHandler
    Private Shared PmTransactionEntryZoomExtensionMenuHandler As EventHandler
    Private Shared PmManualPaymentsZoomExtensionMenuHandler As EventHandler
    Private Shared PopPoEntryExtensionMenuHandler As EventHandler
    Private Shared PopInquiryPoEntryExtensionMenuHandler As EventHandler
    Private Shared PopRequisitionEntryExtensionMenuHandler As EventHandler
    Private Shared PopRequisitionInquiryZoomExtensionMenuHandler As EventHandler
    Private Shared PopReceivingsEntryExtensionMenuHandler As EventHandler
    Private Shared PopInquiryReceivingsEntryExtensionMenuHandler As EventHandler
    Private Shared PorReturnsEntryExtensionMenuHandler As EventHandler
    Private Shared PopLotEntryExtensionMenuHandler As EventHandler
    Private Shared PopSerialEntryExtensionMenuHandler As EventHandler
    ''' <summary>
    ''' TransferEntryMenuHandler and SerialMaintenanceMenuHandler are separate fields from
    ''' TransferEntryAltMenuHandler and SerialMaintenanceAltMenuHandler further down. Each holds its
    ''' own delegate, so removing a handler needs the same field that held it when it was added.
    ''' </summary>
    Private Shared TransferEntryMenuHandler As EventHandler
    Private Shared SerialMaintenanceMenuHandler As EventHandler
    Private Shared PopInquirySerialLotExtensionMenuHandler As EventHandler

    Private Shared PopDistributionEntryExtensionMenuHandler As EventHandler
    Private Shared PopInvoiceEntryExtensionMenuHandler As EventHandler
    Private Shared PopInquiryInvoiceEntryExtensionMenuHandler As EventHandler
    Private Shared IvItemMaintenanceExtensionMenuHandler As EventHandler
    Private Shared IvItemInquiryExtensionMenuHandler As EventHandler
    Private Shared IvLotNumberInquiryExtensionMenuHandler As EventHandler
    Private Shared IvSerialNumberInquiryExtensionMenuHandler As EventHandler
    Private Shared IvItemQtysLocsExtensionMenuHandler As EventHandler
    Private Shared IvLocationSetupExtensionMenuHandler As EventHandler
    Private Shared IvSiteBinMntExtensionMenuHandler As EventHandler
    Private Shared IvRpItemSiteMntExtensionMenuHandler As EventHandler
    Private Shared IvItemVendorsExtensionMenuHandler As EventHandler
    Private Shared SopPriceSheetMaintenanceExtensionMenuHandler As EventHandler
    Private Shared IvItemPriceListMntExtensionMenuHandler As EventHandler
    Private Shared IvStockCountEntryExtensionMenuHandler As EventHandler
    Private Shared BmBillMaintenanceExtensionMenuHandler As EventHandler
    Private Shared BmTrxEntryExtensionMenuHandler As EventHandler
    Private Shared BmTrxInquiryExtensionMenuHandler As EventHandler
    Private Shared IvTransactionEntryExtensionMenuHandler As EventHandler
    Private Shared IvTransactionInquiryExtensionMenuHandler As EventHandler
    Private Shared IvTransferEntryExtensionMenuHandler As EventHandler

    Private Shared IvBinToBinTransferEntryExtensionMenuHandler As EventHandler
    Private Shared IvBinToBinTransferInquiryExtensionMenuHandler As EventHandler
    Private Shared UprInquiryEmployeeExtensionMenuHandler As EventHandler
    Private Shared UprEmployeeMntDeductionExtensionMenuHandler As EventHandler
    Private Shared UprEmployeeMntBenefitExtensionMenuHandler As EventHandler
    Private Shared SyCompanyOptionsExtensionMenuHandler As EventHandler
    Private Shared CoINetAddrsEntryExtensionMenuHandler As EventHandler
    Private Shared SyPaymentTermsExtensionMenuHandler As EventHandler
    ''' <summary>
    ''' FaGeneralMenuHandler and FaGeneralMaintenanceMenuHandler, declared later, are likewise two
    ''' distinct fields that can hold two different delegates.
    ''' </summary>
    Private Shared FaGeneralMenuHandler As EventHandler

    Private Shared FaBookMenuHandler As EventHandler
    Private Shared RmaUpdateMenuHandler As EventHandler
    Private Shared ContractMaintenanceMenuHandler As EventHandler
    Private Shared ServiceEntryMenuHandler As EventHandler
    Private Shared EnterUserNamesExtensionMenuHandler As EventHandler
    Private Shared PaUprEmployeeMntExtensionMenuHandler As EventHandler
    Private Shared PaRmCashApplyExtensionMenuHandler As EventHandler
    Private Shared PaPmVoidPaymentsExtensionMenuHandler As EventHandler

    Private Shared PaPmVoidVouchersExtensionMenuHandler As EventHandler
    ''' <summary>
    ''' MenuHandler074 to MenuHandler135 are numbered handler fields spread through the rest of the
    ''' class. They have no initializers, so where each is declared has no effect. Like the named
    ''' handler fields they are Private Shared, reachable only within the parts of this class.
    ''' </summary>
    Private Shared MenuHandler074 As EventHandler
    Private Shared MenuHandler075 As EventHandler
    Private Shared MenuHandler076 As EventHandler
    Private Shared MenuHandler077 As EventHandler
    Private Shared MenuHandler078 As EventHandler

    Private Shared MenuHandler079 As EventHandler
    Private Shared MenuHandler080 As EventHandler

    ''' <summary>
    ''' CommandSystem and the initialized fields after it get their values from Dynamics.Forms when
    ''' the class is initialized, before the first use of any Shared member. Within this file the
    ''' initializers run in the order written. If any one throws, type initialization fails, and
    ''' every later access to the class throws TypeInitializationException.
    ''' </summary>
    Friend Shared CommandSystem As CommandSystemForm = Dynamics.Forms.CommandSystem
    Friend Shared GpMainMenu As MainMenuForm = Dynamics.Forms.MainMenu
    Friend Shared CommandSbm As CommandSbmForm = Dynamics.Forms.CommandSbm
    ''' <summary>
    ''' Login has to be assigned before LoginWindow reads Login.Login on the next line. With
    ''' LoginWindow moved above Login, its initializer would read a field that is still Nothing and
    ''' throw NullReferenceException, so type initialization would fail as a whole.
    ''' </summary>
    Friend Shared Login As LoginForm = Dynamics.Forms.Login
    Friend Shared LoginWindow As LoginForm.LoginWindow = Login.Login
    Friend Shared AsiExplorer As SmartListDictionary.AsiExplorerForm = SmartList.Forms.AsiExplorer

#End Region
    ''' <summary>
    ''' OpenForms and OpenElements hold no List until one is created for each. List.Remove deletes
    ''' only the first matching entry, so a form added twice needs two Remove calls before it is
    ''' gone from the list.
    ''' </summary>
    Friend Shared OpenForms As List(Of DictionaryForm)
    Friend Shared OpenElements As List(Of DictionaryElement)
    Private InstanceHandler2 As EventHandler


#Region "Sales Order Processing"
    ''' <summary>
    ''' SopInquiry is initialized here, well before SopInquiryWindow reads SopInquiry.SopInquiry
    ''' further down. Because initializers run top to bottom, that later field finds the form
    ''' already set. Moving SopInquiryWindow above this line would break that order.
    ''' </summary>
    Public Shared SopInquiry As SopInquiryForm = Dynamics.Forms.SopInquiry
#End Region
    Public Shared IvReconcile As IvReconcileForm = Dynamics.Forms.IvReconcile
    Public Shared IvReconcileWindow As IvReconcileForm.IvReconcileWindow = IvReconcile.IvReconcile
    Private Shared MenuHandler081 As EventHandler
    Private Shared MenuHandler082 As EventHandler
    Private Shared MenuHandler083 As EventHandler
    Private Shared MenuHandler084 As EventHandler
    Private Shared MenuHandler085 As EventHandler
    Private Shared MenuHandler086 As EventHandler
    Private Shared MenuHandler087 As EventHandler
    ''' <summary>
    ''' SyCompanyOptions and the pairs below follow one pattern: a form taken from Dynamics.Forms,
    ''' then on the next line a window read from that form. The window field keeps the window object
    ''' found at initialization. It does not change if a different form is later assigned to the
    ''' form field.
    ''' </summary>
    Public Shared SyCompanyOptions As SyCompanyOptionsForm = Dynamics.Forms.SyCompanyOptions
    Public Shared SyCompanyOptionsWindow As SyCompanyOptionsForm.SyCompanyOptionsWindow = SyCompanyOptions.SyCompanyOptions
    Public Shared CoINetAddrsEntry As CoINetAddrsEntryForm = Dynamics.Forms.CoINetAddrsEntry
    Public Shared InternetAddressesWindow As CoINetAddrsEntryForm.InternetAddressesWindow = CoINetAddrsEntry.InternetAddresses
    Public Shared AboutBox As AboutBoxForm = Dynamics.Forms.AboutBox
    Public Shared AboutBoxWindow As AboutBoxForm.AboutBoxWindow = AboutBox.AboutBox
    ''' <summary>
    ''' SyErrorMessage is Private while its window, SyErrorMessageWindow, is Public. Code outside
    ''' this class can reach the window but not the form field.
    ''' </summary>
    Private Shared SyErrorMessage As SyErrorMessageForm = Dynamics.Forms.SyErrorMessage
    Public Shared SyErrorMessageWindow As SyErrorMessageForm.SyErrorMessageWindow = SyErrorMessage.SyErrorMessage
    Private Shared MenuHandler088 As EventHandler
#Region "General Ledger Processing Form"
    ''' <summary>
    ''' GlAccountMaintenance reads Dynamics.Forms.GlAccountMaintenance once, when the class is
    ''' initialized. The field keeps that reference and does not look it up again afterwards.
    ''' </summary>
    Public Shared GlAccountMaintenance As GlAccountMaintenanceForm = Dynamics.Forms.GlAccountMaintenance
    Public Shared GlAccountMaintenanceWindow As GlAccountMaintenanceForm.GlAccountMaintenanceWindow = GlAccountMaintenance.GlAccountMaintenance
    Private Shared MenuHandler089 As EventHandler
    Public Shared GlSegmentMaintenance As GlSegmentMaintenanceForm = Dynamics.Forms.GlSegmentMaintenance
    Public Shared GlSegmentMaintenanceWindow As GlSegmentMaintenanceForm.GlSegmentMaintenanceWindow = GlSegmentMaintenance.GlSegmentMaintenance
    Private Shared MenuHandler090 As EventHandler
    Public Shared GlTransactionEntry As GlTransactionEntryForm = Dynamics.Forms.GlTransactionEntry
    Public Shared GlTransactionEntryWindow As GlTransactionEntryForm.GlTransactionEntryWindow = GlTransactionEntry.GlTransactionEntry
    Private Shared MenuHandler091 As EventHandler
    Private Shared PrePaymentEntryMenuHandler As EventHandler
    ''' <summary>
    ''' PrePaymentEntryForm and PrePaymentEntryWindow get no value at initialization, unlike the
    ''' Dynamics.Forms fields around them. Their types come from RevenueExpenseDeferralsDictionary,
    ''' written out here with its full namespace.
    ''' </summary>
    Public Shared PrePaymentEntryForm As Microsoft.Dexterity.Applications.RevenueExpenseDeferralsDictionary.PpGlPrePaymentEntryForm
    Public Shared PrePaymentEntryWindow As Microsoft.Dexterity.Applications.RevenueExpenseDeferralsDictionary.PpGlPrePaymentEntryForm.PpGlPrePaymentEntryWindow
    Private Shared MenuHandler092 As EventHandler
    Public Shared GlJournalEntryInquiry As GlJournalEntryInquiryForm = Dynamics.Forms.GlJournalEntryInquiry
    Public Shared GlJournalEntryInquiryWindow As GlJournalEntryInquiryForm.GlJournalEntryInquiryWindow = GlJournalEntryInquiry.GlJournalEntryInquiry
    ''' <summary>
    ''' JournalTransactionScroll reaches the scrolling window through
    ''' GlJournalEntryInquiry.GlJournalEntryInquiry, the same window object that
    ''' GlJournalEntryInquiryWindow holds. Its initializer depends on GlJournalEntryInquiry being
    ''' set two lines above.
    ''' </summary>
    Public Shared JournalTransactionScroll As GlJournalEntryInquiryForm.TransactionScrollScrollingWindow = GlJournalEntryInquiry.GlJournalEntryInquiry.TransactionScroll
    Private Shared MenuHandler093 As EventHandler
    Public Shared GlZoomHistoryTransaction As GlZoomHistoryTransactionForm = Dynamics.Forms.GlZoomHistoryTransaction
    Public Shared GlZoomHistoryTransactionsWindow As GlZoomHistoryTransactionForm.GlZoomHistoryTransactionsWindow = GlZoomHistoryTransaction.GlZoomHistoryTransactions
    ''' <summary>
    ''' HistoryTransactionScroll is declared with the scrolling-window type of
    ''' GlJournalEntryInquiryForm and has no initializer, so only a scrolling window of that class
    ''' can be stored in it.
    ''' </summary>
    Public Shared HistoryTransactionScroll As GlJournalEntryInquiryForm.TransactionScrollScrollingWindow
    Private Shared MenuHandler094 As EventHandler
    Private Shared MenuHandler095 As EventHandler
#End Region
#Region "Cash Management Form"
    Public Shared CmTransactionEntry As CmTransactionEntryForm = Dynamics.Forms.CmTransactionEntry           'Cash Management Trx Entry
    Public Shared CmTransactionEntryWindow As CmTransactionEntryForm.CmTransactionEntryWindow = CmTransactionEntry.CmTransactionEntry
    Private Shared MenuHandler096 As EventHandler

    Public Shared CmTransferEntry As CmTransferEntryForm = Dynamics.Forms.CmTransferEntry            'Cash Management Funds Transfer Entry
    ''' <summary>
    ''' CmTransferEntryWindow reads the form's TransferEntry member. Its name differs from the
    ''' form's, unlike most pairs here, where the window shares the form's name.
    ''' </summary>
    Public Shared CmTransferEntryWindow As CmTransferEntryForm.TransferEntryWindow = CmTransferEntry.TransferEntry
    Private Shared MenuHandler097 As EventHandler

    Public Shared GlBusinessFormEntry As GlBusinessFormEntryForm = Dynamics.Forms.GlBusinessFormEntry
    Public Shared GlBusinessFormEntryWindow As GlBusinessFormEntryForm.GlBusinessFormEntryWindow = GlBusinessFormEntry.GlBusinessFormEntry
    Private Shared FaGeneralMaintenanceMenuHandler As EventHandler

#End Region
    ''' <summary>
    ''' GeneralMaintenanceForm, BookMaintenanceForm and their windows come from
    ''' FixedAssetsDictionary and get no value at initialization. Assigning one of these form fields
    ''' does not fill its window field, which needs its own assignment.
    ''' </summary>
    Public Shared GeneralMaintenanceForm As FixedAssetsDictionary.FaGeneralMaintenanceForm
    Public Shared GeneralMaintenanceWindow As FixedAssetsDictionary.FaGeneralMaintenanceForm.FaGeneralMaintenanceWindow
    Public Shared BookMaintenanceForm As FixedAssetsDictionary.FaBookMaintenanceForm
    Public Shared BookMaintenanceWindow As FixedAssetsDictionary.FaBookMaintenanceForm.FaBookMaintenanceWindow
    Private Shared MenuHandler098 As EventHandler
    Private Shared MenuHandler099 As EventHandler
    Public Shared XFieldInformation As XFieldInformationForm = Dynamics.Forms.XFieldInformation
    Public Shared XTableInformation As XTableInformationForm = Dynamics.Forms.XTableInformation
    ''' <summary>
    ''' RmCustomerMaintenance and its window are typed from ProjectAccountingDictionary and declared
    ''' Friend, while most form fields here are Public. Because the class itself is Friend, both are
    ''' reachable throughout the assembly and nowhere else either way.
    ''' </summary>
    Friend Shared RmCustomerMaintenance As ProjectAccountingDictionary.RmCustomerMaintenanceForm
    Friend Shared RmCustomerMaintenanceWindow As ProjectAccountingDictionary.RmCustomerMaintenanceForm.RmCustomerMaintenanceWindow
    Public Shared RmAddressEftMaint As RmAddressEftMaintForm = Dynamics.Forms.RmAddressEftMaint
    ''' <summary>
    ''' RmAddressEftMaintWindow reads its form through Dynamics.Forms again rather than through the
    ''' RmAddressEftMaint field. Its initializer therefore does not depend on the line above having
    ''' run first.
    ''' </summary>
    Public Shared RmAddressEftMaintWindow As RmAddressEftMaintForm.RmAddressEftMaintWindow = Dynamics.Forms.RmAddressEftMaint.RmAddressEftMaint
    Private Shared MenuHandler100 As EventHandler
    Public Shared SopCustomerItemMnt As SopCustomerItemMntForm = Dynamics.Forms.SopCustomerItemMnt
    Public Shared SopCustomerItemMntWindow As SopCustomerItemMntForm.SopCustomerItemMntWindow = SopCustomerItemMnt.SopCustomerItemMnt
    Private Shared MenuHandler101 As EventHandler
    Public Shared RmCustomerInquiry As RmCustomerInquiryForm = Dynamics.Forms.RmCustomerInquiry
    Public Shared RmCustomerInquiryWindow As RmCustomerInquiryForm.RmCustomerInquiryWindow = RmCustomerInquiry.RmCustomerInquiry
    Private Shared MenuHandler102 As EventHandler
    Public Shared IvItemInquiry As IvItemInquiryForm = Dynamics.Forms.IvItemInquiry
    Public Shared IvItemInquiryWindow As IvItemInquiryForm.IvItemInquiryWindow = IvItemInquiry.IvItemInquiry
    Private Shared MenuHandler103 As EventHandler
    Public Shared IvLotNumberInquiry As IvLotNumberInquiryForm = Dynamics.Forms.IvLotNumberInquiry
    Public Shared IvLotNumberInquiryWindow As IvLotNumberInquiryForm.IvLotNumberInquiryWindow = IvLotNumberInquiry.IvLotNumberInquiry
    Private Shared MenuHandler104 As EventHandler
    Public Shared IvSerialNumberInquiry As IvSerialNumberInquiryForm = Dynamics.Forms.IvSerialNumberInquiry
    Public Shared IvSerialNumberInquiryWindow As IvSerialNumberInquiryForm.IvSerialNumberInquiryWindow = IvSerialNumberInquiry.IvSerialNumberInquiry
    Private Shared MenuHandler105 As EventHandler
    Public Shared PmVendorInquiry As PmVendorInquiryForm = Dynamics.Forms.PmVendorInquiry
    Public Shared PmVendorInquiryWindow As PmVendorInquiryForm.PmVendorInquiryWindow = PmVendorInquiry.PmVendorInquiry
    Private Shared MenuHandler106 As EventHandler
    Public Shared UprInquiryEmployee As UprInquiryEmployeeForm = Dynamics.Forms.UprInquiryEmployee
    Public Shared UprInquiryEmployeeWindow As UprInquiryEmployeeForm.UprInquiryEmployeeWindow = UprInquiryEmployee.UprInquiryEmployee
    Private Shared MenuHandler107 As EventHandler
    Public Shared RmCustomerAddress As RmCustomerAddressForm = Dynamics.Forms.RmCustomerAddress          'Customer address form
    Public Shared RmCustomerAddressWindow As RmCustomerAddressForm.RmCustomerAddressWindow = RmCustomerAddress.RmCustomerAddress
    Private Shared MenuHandler108 As EventHandler
    Private Shared MenuHandler109 As EventHandler
    Public Shared SopProspectMaintenance As SopProspectMaintenanceForm = Dynamics.Forms.SopProspectMaintenance       'Prospect Form
    Public Shared SopProspectMaintenanceWindow As SopProspectMaintenanceForm.SopProspectMaintenanceWindow = SopProspectMaintenance.SopProspectMaintenance
    Private Shared MenuHandler110 As EventHandler
    Public Shared RmSalesperson As RmSalespersonForm = Dynamics.Forms.RmSalesperson                'Salesperson maintenance form
    Public Shared RmSalespersonWindow As RmSalespersonForm.RmSalespersonWindow = RmSalesperson.RmSalesperson
    Private Shared MenuHandler111 As EventHandler
    Public Shared RmSalesTerritory As RmSalesTerritoryForm = Dynamics.Forms.RmSalesTerritory             'Salesperson Territory Form
    Public Shared RmSalesTerritoryWindow As RmSalesTerritoryForm.RmSalesTerritoryWindow = RmSalesTerritory.RmSalesTerritory

    Private Shared MenuHandler112 As EventHandler
    Private Shared MenuHandler113 As EventHandler
    Private Shared MenuHandler114 As EventHandler
    Public Shared SopEntry As SopEntryForm = Dynamics.Forms.SopEntry
    Public Shared EntryWindow As SopEntryForm.SopEntryWindow = SopEntry.SopEntry
    ''' <summary>
    ''' SopLineScroll ends a chain: SopEntry is set first, EntryWindow reads SopEntry.SopEntry, and
    ''' SopLineScroll reads EntryWindow.LineScroll. Reordering these three lines would pass Nothing
    ''' to the next initializer and fail type initialization.
    ''' </summary>
    Public Shared SopLineScroll As SopEntryForm.LineScrollScrollingWindow = EntryWindow.LineScroll
    Public Shared SopLotEntry As SopLotEntryForm = Dynamics.Forms.SopLotEntry            'Lot Entry Form
    Public Shared SopLotEntryWindow As SopLotEntryForm.SopLotEntryWindow = SopLotEntry.SopLotEntry
    Public Shared SopSerialEntry As SopSerialEntryForm = Dynamics.Forms.SopSerialEntry         'Serial Entry Form
    Public Shared SopSerialEntryWindow As SopSerialEntryForm.SopSerialEntryWindow = SopSerialEntry.SopSerialEntry
    Public Shared SopAllocateFulfillOptions As SopAllocateFulfillOptionsForm = Dynamics.Forms.SopAllocateFulfillOptions 'Allocate Fulfill Options Form
    Public Shared SopAllocateFulfillOptionsWindow As SopAllocateFulfillOptionsForm.SopAllocateFulfillOptionsWindow = SopAllocateFulfillOptions.SopAllocateFulfillOptions
    Private Shared MenuHandler115 As EventHandler
    Public Shared SopBoAllocation As SopBoAllocationForm = Dynamics.Forms.SopBoAllocation            'Sales Back Order Allocation Form
    Public Shared SopBoAllocationPreview As SopBoAllocationForm.PreviewWindow = SopBoAllocation.Preview
    ''' <summary>
    ''' SopBoAllocationScroll reads SopBoAllocationPreview, which reads SopBoAllocation, so these
    ''' three lines must also keep their order.
    ''' </summary>
    Public Shared SopBoAllocationScroll As SopBoAllocationForm.ScrollScrollingWindow = SopBoAllocationPreview.Scroll
    Private Shared MenuHandler116 As EventHandler
    Public Shared SopPriceSheetMaintenance As SopPriceSheetMaintenanceForm = Dynamics.Forms.SopPriceSheetMaintenance     'SOP Price Sheet Maintenance form
    Public Shared SopPriceSheetMaintenanceWindow As SopPriceSheetMaintenanceForm.SopPriceSheetMaintenanceWindow = SopPriceSheetMaintenance.SopPriceSheetMaintenance
#Region "Batch Entry Form"
    Public Shared SopBatchEntry As SopBatchEntryForm = Dynamics.Forms.SopBatchEntry
    Public Shared SopBatchEntryWindow As SopBatchEntryForm.SopBatchEntryWindow = SopBatchEntry.SopBatchEntry
    Private Shared CustomerNotesMenuHandler As EventHandler
#End Region

    ''' <summary>
    ''' SettingText28 and StateFlag28 are Public, unlike the Friend settings above. A Public member
    ''' of a Friend class still cannot be reached from outside the assembly, so for callers the
    ''' difference has no effect.
    ''' </summary>
    Public Shared SettingText28 As String
    Public Shared StateFlag28 As Boolean
#Region "Collections"
    Public Shared CustomerNotesForm As VelveTiaCollectionsDictionary.CnCustomerNotesForm
    Public Shared CustomerNotesWindow As VelveTiaCollectionsDictionary.CnCustomerNotesForm.CustomerNotesMainWindow
    Private Shared MenuHandler117 As EventHandler
#End Region
    Public Shared SopInquiryWindow As SopInquiryForm.SopInquiryWindow = SopInquiry.SopInquiry
    Private Shared MenuHandler118 As EventHandler

    Public Shared PmVendorAddress As PmVendorAddressForm = Dynamics.Forms.PmVendorAddress
    Public Shared PmVendorAddressWindow As PmVendorAddressForm.PmVendorAddressWindow = PmVendorAddress.PmVendorAddress
    Public Shared PmAddressEftMaint As PmAddressEftMaintForm = Dynamics.Forms.PmAddressEftMaint         'EFT address window
    Public Shared PmAddressEftMaintWindow As PmAddressEftMaintForm.PmAddressEftMaintWindow = Dynamics.Forms.PmAddressEftMaint.PmAddressEftMaint
    Private Shared MenuHandler119 As EventHandler
    Private Shared MenuHandler120 As EventHandler
    Private Shared MenuHandler121 As EventHandler
    Private Shared MenuHandler122 As EventHandler
    Private Shared MenuHandler123 As EventHandler
    Private Shared MenuHandler124 As EventHandler
    Private Shared MenuHandler125 As EventHandler
    Private Shared MenuHandler126 As EventHandler

    Private Shared MenuHandler127 As EventHandler
    Private Shared MenuHandler128 As EventHandler
    Private Shared MenuHandler129 As EventHandler
    ''' <summary>
    ''' In a declaration such as MenuHandler130 As EventHandler, MenuHandler131 As EventHandler,
    ''' each name is a separate field. The Private Shared modifiers at the start apply to every name
    ''' in the list.
    ''' </summary>
    Private Shared MenuHandler130 As EventHandler, MenuHandler131 As EventHandler
    Private Shared MenuHandler132 As EventHandler, MenuHandler133 As EventHandler, MenuHandler134 As EventHandler, MenuHandler135 As EventHandler, ConfigurationMenuHandler As EventHandler, PmVendorMaintenanceExtensionMenuHandler As EventHandler, IvItemMaintenanceNextIdMenuHandler As EventHandler, SopProspectMaintenanceNextIdMenuHandler As EventHandler

    Friend Shared PmVendorMaintenance As ProjectAccountingDictionary.PmVendorMaintenanceForm
    Friend Shared PmVendorMaintenanceWindow As ProjectAccountingDictionary.PmVendorMaintenanceForm.PmVendorMaintenanceWindow

    Public Shared PopPoEntry As ProjectAccountingDictionary.PopPoEntryForm
    Public Shared PopPoEntryWindow As ProjectAccountingDictionary.PopPoEntryForm.PopPoEntryWindow
    Public Shared PopBatchEntry As ProjectAccountingDictionary.PopBatchEntryForm           'POP Batch Entry Form
    Public Shared PopBatchEntryWindow As ProjectAccountingDictionary.PopBatchEntryForm.PopBatchEntryWindow
    Public Shared PopPoItemDetailEntry As ProjectAccountingDictionary.PopPoItemDetailEntryForm    'POP Item Detailed Entry Form
    Public Shared PopPoItemDetailEntryWindow As ProjectAccountingDictionary.PopPoItemDetailEntryForm.PopPoItemDetailEntryWindow
    Public Shared PopRequisitionEntry As PopRequisitionEntryForm = Dynamics.Forms.PopRequisitionEntry     'POP Requisition Entry Form
    Public Shared PopRequisitionEntryWindow As PopRequisitionEntryForm.PopRequisitionEntryWindow = PopRequisitionEntry.PopRequisitionEntry
    Public Shared PopRequisitionInquiryZoom As PopRequisitionInquiryZoomForm = Dynamics.Forms.PopRequisitionInquiryZoom   'POP Requisition Inquiry Form
    Public Shared PopRequisitionInquiryZoomWindow As PopRequisitionInquiryZoomForm.PopRequisitionInquiryZoomWindow = PopRequisitionInquiryZoom.PopRequisitionInquiryZoom
    Public Shared PopInquiryPoEntry As ProjectAccountingDictionary.PopInquiryPoEntryForm
    Public Shared PopInquiryPoEntryWindow As ProjectAccountingDictionary.PopInquiryPoEntryForm.PopInquiryPoEntryWindow

    ''' <summary>
    ''' PaymentScreen and PaymentScroll belong to PmVoidPayments, and TransactionsScreen and
    ''' TransactionsScroll belong to PmVoidVouchers, even though their names do not say so. Their
    ''' declared types are the only link.
    ''' </summary>
    Public Shared PmVoidPayments As ProjectAccountingDictionary.PmVoidPaymentsForm
    Public Shared PaymentScreen As ProjectAccountingDictionary.PmVoidPaymentsForm.PmVoidPaymentsWindow
    Public Shared PaymentScroll As ProjectAccountingDictionary.PmVoidPaymentsForm.PaymentScrollScrollingWindow
    Public Shared PmVoidVouchers As ProjectAccountingDictionary.PmVoidVouchersForm
    Public Shared TransactionsScreen As ProjectAccountingDictionary.PmVoidVouchersForm.PmVoidVouchersWindow
    Public Shared TransactionsScroll As ProjectAccountingDictionary.PmVoidVouchersForm.TransactionsScrollScrollingWindow

    ''' <summary>
    ''' Pm1099Detail is declared without a dictionary prefix, like the fields assigned from
    ''' Dynamics.Forms, yet it has no initializer and stays unset until code stores a form. The same
    ''' holds for PopDistributionEntry, PopSerialEntry, PopLotEntry, PopInquirySerialLot,
    ''' PopInquiryDistribution and RmSalesInquiry.
    ''' </summary>
    Public Shared Pm1099Detail As Pm1099DetailForm
    Public Shared Pm1099DetailWindow As Pm1099DetailForm.Pm1099DetailWindow

    Public Shared PopReceivingsEntry As ProjectAccountingDictionary.PopReceivingsEntryForm
    Public Shared PopReceivingsEntryWindow As ProjectAccountingDictionary.PopReceivingsEntryForm.PopReceivingsEntryWindow
    Public Shared PorReturnsEntry As ProjectAccountingDictionary.PorReturnsEntryForm
    Public Shared PorReturnsEntryWindow As ProjectAccountingDictionary.PorReturnsEntryForm.PorReturnsEntryWindow
    Public Shared PopDistributionEntry As PopDistributionEntryForm
    Public Shared PopDistributionEntryWindow As PopDistributionEntryForm.PopDistributionEntryWindow
    Public Shared PopInvoiceEntry As ProjectAccountingDictionary.PopInvoiceEntryForm
    Public Shared PaPopInvoiceEntryWindow As ProjectAccountingDictionary.PopInvoiceEntryForm.PopInvoiceEntryWindow
    Public Shared PopSerialEntry As PopSerialEntryForm          'Serial Entry Form
    ''' <summary>
    ''' PopReceiptLineScreen holds the PopSerialEntryWindow of PopSerialEntryForm despite its name.
    ''' The declared type, not the name, shows which window it takes.
    ''' </summary>
    Public Shared PopReceiptLineScreen As PopSerialEntryForm.PopSerialEntryWindow
    Public Shared PopLotEntry As PopLotEntryForm            'Lot Entry Form
    Public Shared PopLotEntryWindow As PopLotEntryForm.PopLotEntryWindow
    Public Shared PopInquiryInvoiceEntry As ProjectAccountingDictionary.PopInquiryInvoiceEntryForm
    ''' <summary>
    ''' PopReceiptScreen has the same type as PopInquiryInvoiceEntryWindow2, and
    ''' PopInquiryInvoiceEntry the same type as PopInquiryInvoiceEntry2. Each pair may refer to one
    ''' object or to two, depending on what is assigned.
    ''' </summary>
    Public Shared PopReceiptScreen As ProjectAccountingDictionary.PopInquiryInvoiceEntryForm.PopInquiryInvoiceEntryWindow
    Public Shared PopInquiryPoItemDetail As ProjectAccountingDictionary.PopInquiryPoItemDetailForm
    Public Shared PopInquiryPurchasingItemDetailWindow As ProjectAccountingDictionary.PopInquiryPoItemDetailForm.PopInquiryPurchasingItemDetailWindow
    Public Shared PopInquiryReceivingsEntry As ProjectAccountingDictionary.PopInquiryReceivingsEntryForm
    Public Shared PopInquiryReceivingsEntryWindow As ProjectAccountingDictionary.PopInquiryReceivingsEntryForm.PopInquiryReceivingsEntryWindow
    Public Shared PopInquiryRecItemDetail As ProjectAccountingDictionary.PopInquiryRecItemDetailForm
    Public Shared PopInquiryReceivingsItemDetailWindow As ProjectAccountingDictionary.PopInquiryRecItemDetailForm.PopInquiryReceivingsItemDetailWindow
    Public Shared PopInquirySerialLot As PopInquirySerialLotForm      'Serial Lot Inquiry
    Public Shared PopInquirySerialLotWindow As PopInquirySerialLotForm.PopInquirySerialLotWindow
    Public Shared PopInquiryInvoiceEntry2 As ProjectAccountingDictionary.PopInquiryInvoiceEntryForm
    Public Shared PopInquiryInvoiceEntryWindow2 As ProjectAccountingDictionary.PopInquiryInvoiceEntryForm.PopInquiryInvoiceEntryWindow
    Public Shared PopInquiryDistribution As PopInquiryDistributionForm  'POP Inquiry Invoice Distribution Form
    Public Shared PopInquiryDistributionWindow As PopInquiryDistributionForm.PopInquiryDistributionWindow
    Private Shared PmVendorMaintenanceNextIdMenuHandler As EventHandler


    Public Shared PmTransactionEntry As PmTransactionEntryForm = Dynamics.Forms.PmTransactionEntry        'Payables Management Transaction Entry
    ''' <summary>
    ''' VoucherScreen is the window of PmTransactionEntry, read from the form set on the line above.
    ''' DistributionScreen, BatchScreen, VendorVoucherScreen and PayablesScreen below follow the
    ''' same form-then-window order.
    ''' </summary>
    Public Shared VoucherScreen As PmTransactionEntryForm.PmTransactionEntryWindow = PmTransactionEntry.PmTransactionEntry
    Private Shared UprEmployeeMntNextIdMenuHandler As EventHandler
    Public Shared PmManualPayments As PmManualPaymentsForm = Dynamics.Forms.PmManualPayments
    Public Shared PmManualPaymentsWindow As PmManualPaymentsForm.PmManualPaymentsWindow = PmManualPayments.PmManualPayments
    Private Shared RmCustomerMaintenanceNextIdMenuHandler As EventHandler
    Public Shared PmTransactionEntryDistribution As PmTransactionEntryDistributionForm = Dynamics.Forms.PmTransactionEntryDistribution  'PM Distribution Data Entry Form
    Public Shared DistributionScreen As PmTransactionEntryDistributionForm.PmTransactionEntryDistributionWindow = PmTransactionEntryDistribution.PmTransactionEntryDistribution
    Private Shared IvTransferEntrySaveToExcelMenuHandler As EventHandler


    Public Shared PmEditCheckBatch As PmEditCheckBatchForm = Dynamics.Forms.PmEditCheckBatch
    Public Shared BatchScreen As PmEditCheckBatchForm.EditCheckBatchWindow = PmEditCheckBatch.EditCheckBatch
    Private Shared IvTransactionEntrySaveToExcelMenuHandler As EventHandler

    Public Shared PmTransactionEntryZoom As PmTransactionEntryZoomForm = Dynamics.Forms.PmTransactionEntryZoom
    Public Shared PmTransactionEntryZoomWindow As PmTransactionEntryZoomForm.PmTransactionEntryZoomWindow = PmTransactionEntryZoom.PmTransactionEntryZoom
    Private Shared PopReceivingsEntrySaveToExcelMenuHandler As EventHandler

    Public Shared PmManualPaymentsZoom As PmManualPaymentsZoomForm = Dynamics.Forms.PmManualPaymentsZoom
    Public Shared VendorVoucherScreen As PmManualPaymentsZoomForm.PmManualPaymentsZoomWindow = PmManualPaymentsZoom.PmManualPaymentsZoom
    Private Shared PopPoEntrySaveToExcelMenuHandler As EventHandler

    Public Shared PmDistributionZoom As PmDistributionZoomForm = Dynamics.Forms.PmDistributionZoom        'PM Distribution Zoom Window
    Public Shared PayablesScreen As PmDistributionZoomForm.PmDistributionZoomWindow = PmDistributionZoom.PmDistributionZoom
    Public Shared PmBatchEntry As PmBatchEntryForm = Dynamics.Forms.PmBatchEntry
    Public Shared PmBatchEntryWindow As PmBatchEntryForm.PmBatchEntryWindow = PmBatchEntry.PmBatchEntry
    Public Shared RmSalesEntry As ProjectAccountingDictionary.RmSalesEntryForm
    Public Shared RmSalesEntryWindow As ProjectAccountingDictionary.RmSalesEntryForm.RmSalesEntryWindow
    Public Shared RmSalesInquiry As RmSalesInquiryForm
    Public Shared RmSalesInquiryWindow As RmSalesInquiryForm.RmSalesInquiryWindow
    Public Shared RmCashApply As ProjectAccountingDictionary.RmCashApplyForm             'Cash Receipt Apply Form

    Public Shared PaRmApplyDocumentWindow As ProjectAccountingDictionary.RmCashApplyForm.RmApplyDocumentWindow  'Cash Receipt Apply Window
    Public Shared AppliedDocumentScroll As ProjectAccountingDictionary.RmCashApplyForm.RmAppliedDocumentScrollScrollingWindow
    Public Shared RmBatchEntry As ProjectAccountingDictionary.RmBatchEntryForm             'Cash Receipt Batch Form
    Public Shared RmBatchEntryWindow As ProjectAccountingDictionary.RmBatchEntryForm.RmBatchEntryWindow

    Public Shared RmCashReceipts As ProjectAccountingDictionary.RmCashReceiptsForm
    Public Shared RmCashReceiptsWindow As ProjectAccountingDictionary.RmCashReceiptsForm.RmCashReceiptsWindow
    ''' <summary>
    ''' GlSeriesPost, IvSeriesPost, PmSeriesPost and RmSeriesPost each pair a form with its window,
    ''' and both are set at initialization. GlSeriesPost's window is its SeriesPost member, whose
    ''' name differs from the form's.
    ''' </summary>
    Public Shared GlSeriesPost As GlSeriesPostForm = Dynamics.Forms.GlSeriesPost          'GL Series Post Form
    Public Shared GlSeriesPostWindow As GlSeriesPostForm.SeriesPostWindow = GlSeriesPost.SeriesPost

    Public Shared GlBatchEntry As GlBatchEntryForm = Dynamics.Forms.GlBatchEntry             'Batch Entry Form
    Public Shared GlBatchEntryWindow As GlBatchEntryForm.GlBatchEntryWindow = GlBatchEntry.GlBatchEntry


    Public Shared IvSeriesPost As IvSeriesPostForm = Dynamics.Forms.IvSeriesPost
    Public Shared IvSeriesPostWindow As IvSeriesPostForm.IvSeriesPostWindow = IvSeriesPost.IvSeriesPost
    Public Shared PmSeriesPost As PmSeriesPostForm = Dynamics.Forms.PmSeriesPost
    Public Shared PmSeriesPostWindow As PmSeriesPostForm.PmSeriesPostWindow = PmSeriesPost.PmSeriesPost
    Public Shared RmSeriesPost As RmSeriesPostForm = Dynamics.Forms.RmSeriesPost
    Public Shared RmSeriesPostWindow As RmSeriesPostForm.RmSeriesPostWindow = RmSeriesPost.RmSeriesPost
#Region "Inventory Item Maintenance Form Item Class Maintenance Forms"
    Private Shared GlTransactionEntrySaveToExcelMenuHandler As EventHandler
    Private Shared SopEntrySaveToExcelMenuHandler As EventHandler
    ''' <summary>
    ''' IvItemMaintenanceWindow and IvItemAdditionalInfoWindow are two windows read from the same
    ''' form object, IvItemMaintenance, so both belong to one form instance.
    ''' </summary>
    Public Shared IvItemMaintenance As IvItemMaintenanceForm = Dynamics.Forms.IvItemMaintenance
    Public Shared IvItemMaintenanceWindow As IvItemMaintenanceForm.IvItemMaintenanceWindow = IvItemMaintenance.IvItemMaintenance
    Public Shared IvItemAdditionalInfoWindow As IvItemMaintenanceForm.IvItemAdditionalInfoWindow = IvItemMaintenance.IvItemAdditionalInfo
    Public Shared IvClassMaintenance As IvClassMaintenanceForm = Dynamics.Forms.IvClassMaintenance
    Public Shared IvClassMaintenanceWindow As IvClassMaintenanceForm.IvClassMaintenanceWindow = IvClassMaintenance.IvClassMaintenance
    Public Shared IvItemCurrMnt As IvItemCurrMntForm = Dynamics.Forms.IvItemCurrMnt
    Public Shared IvItemCurrMntWindow As IvItemCurrMntForm.IvItemCurrMntWindow = IvItemCurrMnt.IvItemCurrMnt

    Private Shared PaRmCashApplyCopyMenuHandler As EventHandler
    Public Shared IvLocationSetup As IvLocationSetupForm = Dynamics.Forms.IvLocationSetup
    Public Shared IvLocationSetupWindow As IvLocationSetupForm.IvLocationSetupWindow = IvLocationSetup.IvLocationSetup
    Private Shared PaPopInvoiceEntryCopyMenuHandler As EventHandler

    Public Shared IvRpItemSiteMnt As IvRpItemSiteMntForm = Dynamics.Forms.IvRpItemSiteMnt
    Public Shared IvRpItemSiteMntWindow As IvRpItemSiteMntForm.IvRpItemSiteMntWindow = IvRpItemSiteMnt.IvRpItemSiteMnt
    Private Shared GlBusinessFormEntryCopyMenuHandler As EventHandler
#End Region
    Public Shared IvItemQtysLocs As IvItemQtysLocsForm = Dynamics.Forms.IvItemQtysLocs        'Item Quantities Maintenance Form
    Public Shared IvItemQtysLocsWindow As IvItemQtysLocsForm.IvItemQtysLocsWindow = IvItemQtysLocs.IvItemQtysLocs
    Private Shared RmBatchEntryCopyMenuHandler As EventHandler
    Public Shared IvItemVendors As IvItemVendorsForm = Dynamics.Forms.IvItemVendors          'Item Vendor Form.
    Public Shared IvItemVendorsWindow As IvItemVendorsForm.IvItemVendorsWindow = IvItemVendors.IvItemVendors
    Private Shared PmBatchEntryCopyMenuHandler As EventHandler
#Region "Inventory Transaction Entry Form"
    Public Shared IvTransactionEntry As IvTransactionEntryForm = Dynamics.Forms.IvTransactionEntry
    Public Shared InventoryVoucherScreen As IvTransactionEntryForm.IvTransactionEntryWindow = IvTransactionEntry.IvTransactionEntry
    ''' <summary>
    ''' SerialSelectionScreen and LotSelectionScreen are further windows of IvTransactionEntry,
    ''' alongside InventoryVoucherScreen. The transfer, transaction inquiry and both bin-to-bin
    ''' blocks below likewise read three windows each from a single form.
    ''' </summary>
    Public Shared SerialSelectionScreen As IvTransactionEntryForm.IvTransactionSerialNumbersWindow = IvTransactionEntry.IvTransactionSerialNumbers
    Public Shared LotSelectionScreen As IvTransactionEntryForm.IvTransactionLotNumbersWindow = IvTransactionEntry.IvTransactionLotNumbers
    Private Shared BmBillMaintenanceCopyMenuHandler As EventHandler
#End Region

#Region "Inventory Transfer Entry Form"
    Public Shared IvTransferEntry As IvTransferEntryForm = Dynamics.Forms.IvTransferEntry          'Inventory Transfer Entry Form
    Public Shared TransferScreen As IvTransferEntryForm.IvTransferEntryWindow = IvTransferEntry.IvTransferEntry
    Public Shared IvTransferSerialNumbersWindow As IvTransferEntryForm.IvTransferSerialNumbersWindow = IvTransferEntry.IvTransferSerialNumbers
    Public Shared IvTransferLotNumbersWindow As IvTransferEntryForm.IvTransferLotNumbersWindow = IvTransferEntry.IvTransferLotNumbers
    Private Shared IvStockCountScheduleMntCopyMenuHandler As EventHandler
#End Region

#Region "Inventory Transaction Inquiry"
    Public Shared IvTransactionInquiry As IvTransactionInquiryForm = Dynamics.Forms.IvTransactionInquiry
    Public Shared InventoryDocumentScreen As IvTransactionInquiryForm.IvTransactionInquiryWindow = IvTransactionInquiry.IvTransactionInquiry
    Public Shared SerialInquiryScreen As IvTransactionInquiryForm.IvTransactionInquirySerialsWindow = IvTransactionInquiry.IvTransactionInquirySerials
    Public Shared LotInquiryScreen As IvTransactionInquiryForm.IvTransactionInquiryLotsWindow = IvTransactionInquiry.IvTransactionInquiryLots
    Private Shared IvStockCountEntryCopyMenuHandler As EventHandler
#End Region

#Region "Inventory Bin-to-Bin Transfer Form"
    Public Shared IvBinToBinTransferEntry As IvBinToBinTransferEntryForm = Dynamics.Forms.IvBinToBinTransferEntry  'Inventory Bin to Bin Transfer
    Public Shared IvBinToBinTransferEntryWindow As IvBinToBinTransferEntryForm.IvBinToBinTransferEntryWindow = IvBinToBinTransferEntry.IvBinToBinTransferEntry
    Public Shared IvBinToBinLotEntryWindow As IvBinToBinTransferEntryForm.IvBinToBinLotEntryWindow = IvBinToBinTransferEntry.IvBinToBinLotEntry
    Public Shared IvBinToBinSerialEntryWindow As IvBinToBinTransferEntryForm.IvBinToBinSerialEntryWindow = IvBinToBinTransferEntry.IvBinToBinSerialEntry
    Private Shared IvTransferEntryCopyMenuHandler As EventHandler
#End Region
#Region "Inventory Bin-to-Bin Transfer Inquiry"
    Public Shared IvBinToBinTransferInquiry As IvBinToBinTransferInquiryForm = Dynamics.Forms.IvBinToBinTransferInquiry      'Inventory Bin to Bin Transfer inquiry

    Public Shared IvBinToBinTransferInquiryWindow As IvBinToBinTransferInquiryForm.IvBinToBinTransferInquiryWindow = IvBinToBinTransferInquiry.IvBinToBinTransferInquiry
    Public Shared IvBinToBinLotInquiryWindow As IvBinToBinTransferInquiryForm.IvBinToBinLotInquiryWindow = IvBinToBinTransferInquiry.IvBinToBinLotInquiry
    Public Shared IvBinToBinSerialInquiryWindow As IvBinToBinTransferInquiryForm.IvBinToBinSerialInquiryWindow = IvBinToBinTransferInquiry.IvBinToBinSerialInquiry
    Private Shared IvTransactionEntryCopyMenuHandler As EventHandler
#End Region
    Public Shared IvItemPriceListMnt As IvItemPriceListMntForm = Dynamics.Forms.IvItemPriceListMnt        'Item Pricing Maintenance Form
    Public Shared IvItemPriceListMntWindow As IvItemPriceListMntForm.IvItemPriceListMntWindow = IvItemPriceListMnt.IvItemPriceListMnt
    Private Shared PopReceivingsEntryCopyMenuHandler As EventHandler
    Public Shared BmTrxEntry As BmTrxEntryForm = Dynamics.Forms.BmTrxEntry
    Public Shared BmTrxEntryWindow As BmTrxEntryForm.BmTrxEntryWindow = BmTrxEntry.BmTrxEntry
    Private Shared PopPoEntryCopyMenuHandler As EventHandler
    Public Shared BmTrxInquiry As BmTrxInquiryForm = Dynamics.Forms.BmTrxInquiry
    Public Shared BmTrxInquiryWindow As BmTrxInquiryForm.BmTrxInquiryWindow = BmTrxInquiry.BmTrxInquiry
    Private Shared SopInquiryCopyMenuHandler As EventHandler

#Region "Inventory Physical Count"
    Public Shared IvStockCountScheduleMnt As IvStockCountScheduleMntForm = Dynamics.Forms.IvStockCountScheduleMnt
    Public Shared IvStockCountScheduleMntWindow As IvStockCountScheduleMntForm.IvStockCountScheduleMntWindow = IvStockCountScheduleMnt.IvStockCountScheduleMnt
    Private Shared SopPriceSheetMaintenanceCopyMenuHandler As EventHandler

    Public Shared IvStockCountEntry As IvStockCountEntryForm = Dynamics.Forms.IvStockCountEntry
    Public Shared IvStockCountEntryWindow As IvStockCountEntryForm.IvStockCountEntryWindow = IvStockCountEntry.IvStockCountEntry
    ''' <summary>
    ''' StockCountLineScroll depends on IvStockCountEntryWindow, which depends on IvStockCountEntry,
    ''' so these three lines have to stay in this order.
    ''' </summary>
    Public Shared StockCountLineScroll As IvStockCountEntryForm.LineScrollScrollingWindow = IvStockCountEntryWindow.LineScroll
    Private Shared SopEntryCopyMenuHandler As EventHandler

#End Region

    Public Shared BmBillMaintenance As BmBillMaintenanceForm = Dynamics.Forms.BmBillMaintenance             'Bill Maintenance Form
    Public Shared BmBillMaintenanceWindow As BmBillMaintenanceForm.BmBillMaintenanceWindow = BmBillMaintenance.BmBillMaintenance
    Private Shared GlJournalEntryInquiryCopyMenuHandler As EventHandler

    Public Shared IvBatchEntry As IvBatchEntryForm = Dynamics.Forms.IvBatchEntry        'Inventory Batch Entry Window
    Public Shared IvBatchEntryWindow As IvBatchEntryForm.IvBatchEntryWindow = IvBatchEntry.IvBatchEntry
    Private Shared GlTransactionEntryCopyMenuHandler As EventHandler

    Public Shared IvSiteBinMnt As IvSiteBinMntForm = Dynamics.Forms.IvSiteBinMnt
    Public Shared IvSiteBinMntWindow As IvSiteBinMntForm.IvSiteBinMntWindow = IvSiteBinMnt.IvSiteBinMnt

    Public Shared IvItemStandardCostChange As IvItemStandardCostChangeForm = Dynamics.Forms.IvItemStandardCostChange           'Item Standard Cost Change Form
    Public Shared IvItemStandardCostChangeWindow As IvItemStandardCostChangeForm.IvItemStandardCostChangeWindow = IvItemStandardCostChange.IvItemStandardCostChange
    Private Shared PaPopInvoiceEntryPasteMenuHandler As EventHandler
    Private Shared UprEmployeeMntBenefitPasteMenuHandler As EventHandler
    Private Shared PaUprEmployeeMntPasteMenuHandler As EventHandler
    Private Shared PaRmCashApplyPasteMenuHandler As EventHandler

    Public Shared UprEmpAddr As UprEmpAddrForm = Dynamics.Forms.UprEmpAddr
    Private Shared AaTrxMenuHandler As EventHandler

#Region "Analytical Accounting Form"
    Public Shared DimensionCodeForm As AnalyticalAccountingDictionary.AaTrxDimensionCodeMntForm         'Analytical Accounting Form
    Public Shared DimensionCodeWindow As AnalyticalAccountingDictionary.AaTrxDimensionCodeMntForm.MainWindow
#End Region
    ''' <summary>
    ''' UprEmployeeMnt has two window fields, PaUprEmployeeMntWindow and
    ''' UprEmployeeMntAddressWindow. Both are typed from the same ProjectAccountingDictionary form,
    ''' and neither gets a value at initialization.
    ''' </summary>
    Public Shared UprEmployeeMnt As ProjectAccountingDictionary.UprEmployeeMntForm
    Public Shared PaUprEmployeeMntWindow As ProjectAccountingDictionary.UprEmployeeMntForm.UprEmployeeMntWindow
    Public Shared UprEmployeeMntAddressWindow As ProjectAccountingDictionary.UprEmployeeMntForm.UprEmployeeMntAddressWindow

    Public Shared UprEmployeeMntDeduction As UprEmployeeMntDeductionForm = Dynamics.Forms.UprEmployeeMntDeduction
    Public Shared UprEmployeeMntDeductionWindow As UprEmployeeMntDeductionForm.UprEmployeeMntDeductionWindow = UprEmployeeMntDeduction.UprEmployeeMntDeduction
    Public Shared UprEmployeeMntBenefit As UprEmployeeMntBenefitForm = Dynamics.Forms.UprEmployeeMntBenefit
    Public Shared UprEmployeeMntBenefitWindow As UprEmployeeMntBenefitForm.UprEmployeeMntBenefitWindow = UprEmployeeMntBenefit.UprEmployeeMntBenefit
    Public Shared UprEmployeeMntPayType As UprEmployeeMntPayTypeForm = Dynamics.Forms.UprEmployeeMntPayType
    Public Shared EmployeePayTypeMntWindow As UprEmployeeMntPayTypeForm.UprEmployeeMntPayTypeWindow = UprEmployeeMntPayType.UprEmployeeMntPayType
    Public Shared UprTrxStandardEntry As UprTrxStandardEntryForm = Dynamics.Forms.UprTrxStandardEntry
    Public Shared UprTrxStandardEntryWindow As UprTrxStandardEntryForm.UprTrxStandardEntryWindow = UprTrxStandardEntry.UprTrxStandardEntry
#Region "Project Accounting Dictionary"
    Public Shared PaEmployeeExpenseEntry As ProjectAccountingDictionary.PaEmployeeExpenseEntryForm
    Public Shared PaEmployeeExpenseEntryWindow As ProjectAccountingDictionary.PaEmployeeExpenseEntryForm.PaEmployeeExpenseEntryWindow

    Public Shared PaTimesheetEntry As ProjectAccountingDictionary.PaTimesheetEntryForm
    Public Shared PaTimesheetEntryWindow As ProjectAccountingDictionary.PaTimesheetEntryForm.PaTimesheetEntryWindow


    Public Shared PaMiscellaneousLogEntry As ProjectAccountingDictionary.PaMiscellaneousLogEntryForm
    Public Shared PaMiscellaneousLogEntryWindow As ProjectAccountingDictionary.PaMiscellaneousLogEntryForm.PaMiscellaneousLogEntryWindow
    Public Shared PaInventoryTransferEntry As ProjectAccountingDictionary.PaInventoryTransferEntryForm
    Public Shared PaInventoryTransferEntryWindow As ProjectAccountingDictionary.PaInventoryTransferEntryForm.PaInventoryTransferEntryWindow
    Private Shared IvItemMaintenancePasteMenuHandler As EventHandler
    Public Shared PaContractMaintenance As ProjectAccountingDictionary.PaContractMaintenanceForm
    Public Shared PaContractMaintenanceWindow As ProjectAccountingDictionary.PaContractMaintenanceForm.PaContractMaintenanceWindow
    Private Shared SopEntryPasteMenuHandler As EventHandler
    Public Shared PaProjectMaintenance As ProjectAccountingDictionary.PaProjectMaintenanceForm
    Public Shared PaProjectMaintenanceWindow As ProjectAccountingDictionary.PaProjectMaintenanceForm.PaProjectMaintenanceWindow
    Private Shared IvTransactionEntryPasteMenuHandler As EventHandler
    Private Shared IvStockCountEntryPasteMenuHandler As EventHandler
    Private Shared PopReceivingsEntryPasteMenuHandler As EventHandler
    Private Shared BmBillMaintenancePasteMenuHandler As EventHandler
    Private Shared SopPriceSheetMaintenancePasteMenuHandler As EventHandler
    Private Shared SopCustomerItemMntPasteMenuHandler As EventHandler
    Private Shared PopPoEntryPasteMenuHandler As EventHandler
#End Region
#Region "HUMAN RESOURCES FORMS"
    ''' <summary>
    ''' The human resources region declares seven form fields but window fields for only two of
    ''' them: HrApplicant and HrDisciplineV2.
    ''' </summary>
    Public Shared HrApplicant As HumanResourcesDictionary.HrApplicantForm
    Public Shared HrApplicantCosts As HumanResourcesDictionary.HrApplicantCostsForm
    Public Shared HrApplicantEducation As HumanResourcesDictionary.HrApplicantEducationForm
    Public Shared HrApplicantHire As HumanResourcesDictionary.HrApplicantHireForm
    Public Shared HrApplicantInterviewAreas As HumanResourcesDictionary.HrApplicantInterviewAreasForm
    Public Shared HrApplicantOffer As HumanResourcesDictionary.HrApplicantOfferForm
    Public Shared HrDisciplineV2 As HumanResourcesDictionary.HrDisciplineV2Form
    Public Shared HrApplicantTrackingWindow As HumanResourcesDictionary.HrApplicantForm.HrApplicantTrackingWindow
    Public Shared HrDisciplineWindow As HumanResourcesDictionary.HrDisciplineV2Form.HrDisciplineWindow
    Public Shared TaTransactionEntry As HumanResourcesDictionary.TaTransactionEntryForm
    Public Shared TaTransactionEntryWindow As HumanResourcesDictionary.TaTransactionEntryForm.TaTransactionEntryWindow
    Public Shared TaEmployeeMntPayType As HumanResourcesDictionary.TaEmployeeMntPayTypeForm
    Public Shared TaEmployeeMntPayTypeWindow As HumanResourcesDictionary.TaEmployeeMntPayTypeForm.TaEmployeeMntPayTypeWindow
    Private Shared RmaDropDownMenuHandler As EventHandler


#End Region
#Region "Field Service Dictionary"


    ''' <summary>
    ''' RmaUpdateForm and the other FieldServiceDictionary fields in this region get no value at
    ''' initialization. TransferEntryForm has both a window field and a separate scrolling-window
    ''' field, TransferEntryScrollWindow.
    ''' </summary>
    Public Shared RmaUpdateForm As FieldServiceDictionary.SvcRmaUpdateForm
    Public Shared RmaEntryDropDownWindow As FieldServiceDictionary.SvcRmaUpdateForm.SvcRmaEntryDropDownWindow
    Private Shared RtvMaintenanceMenuHandler As EventHandler

    Public Shared RtvMaintenanceForm As FieldServiceDictionary.SvcRtvMaintenanceForm
    Public Shared RtvMaintenanceWindow As FieldServiceDictionary.SvcRtvMaintenanceForm.SvcRtvMaintenanceWindow
    Private Shared RtvReceivingMenuHandler As EventHandler

    Public Shared RtvReceivingForm As FieldServiceDictionary.SvcRtvReceivingForm
    Public Shared RtvReceivingMultiUserWindow As FieldServiceDictionary.SvcRtvReceivingForm.SvcRtvReceivingMultiUserWindow
    Private Shared RtvShippingMenuHandler As EventHandler

    Public Shared RtvShippingMultiUserForm As FieldServiceDictionary.SvcRtvShippingMultiUserForm
    Public Shared RtvShippingMultiUserWindow As FieldServiceDictionary.SvcRtvShippingMultiUserForm.SvcRtvShippingMultiUserWindow
    Private Shared RtvCloseMenuHandler As EventHandler
    Public Shared RtvCloseForm As FieldServiceDictionary.SvcRtvCloseForm
    Public Shared RtvClosingMultiUserWindow As FieldServiceDictionary.SvcRtvCloseForm.SvcRtvClosingMultiUserWindow
    Public Shared ServiceEntryForm As FieldServiceDictionary.SvcServiceEntryForm
    Public Shared ServiceEntryWindow As FieldServiceDictionary.SvcServiceEntryForm.SvcServiceEntryWindow
    Public Shared ContractMaintenanceForm As FieldServiceDictionary.SvcContractMaintenanceForm
    Public Shared ContractMaintenanceWindow As FieldServiceDictionary.SvcContractMaintenanceForm.SvcContractMaintenanceWindow
    Private Shared TransferEntryAltMenuHandler As EventHandler

    Public Shared TransferEntryForm As FieldServiceDictionary.SvcTransferEntryForm
    Public Shared TransferEntryWindow As FieldServiceDictionary.SvcTransferEntryForm.SvcTransferEntryWindow
    Public Shared TransferEntryScrollWindow As FieldServiceDictionary.SvcTransferEntryForm.SvcTransferEntryScrollScrollingWindow
    Private Shared SerialMaintenanceAltMenuHandler As EventHandler

    Public Shared SerialMaintenanceForm As FieldServiceDictionary.SvcSerialMaintenanceForm
    Public Shared SerialMaintenanceWindow As FieldServiceDictionary.SvcSerialMaintenanceForm.SvcSerialMaintenanceWindow
    Private Shared IvLocationSetupPasteMenuHandler As EventHandler
    Private Shared IvItemCurrMntPasteMenuHandler As EventHandler
    Private Shared CmTransactionEntryPasteMenuHandler As EventHandler
    Private Shared PmManualPaymentsPasteMenuHandler As EventHandler
    Private Shared UprEmployeeMntPayTypePasteMenuHandler As EventHandler
    Private Shared RmCashReceiptsPasteMenuHandler As EventHandler

#End Region
    ''' <summary>
    ''' The manufacturing fields, WoEntry through MopReceiptEntryWindow, each pair a form with one
    ''' window, and none is assigned at initialization. GraphicalBomEdit's window field is named
    ''' GraphicalBomWindow, without Edit.
    ''' </summary>
    Public Shared WoEntry As ManufacturingDictionary.WoEntryForm
    Public Shared WoEntryWindow As ManufacturingDictionary.WoEntryForm.WoEntryWindow
    Public Shared MrpItem As ManufacturingDictionary.MrpItemForm
    Public Shared MrpItemWindow As ManufacturingDictionary.MrpItemForm.MrpItemWindow
    Public Shared MrpWorkBench As ManufacturingDictionary.MrpWorkBenchForm
    Public Shared MrpWorkBenchWindow As ManufacturingDictionary.MrpWorkBenchForm.MrpWorkBenchWindow
    Public Shared GraphicalBomView As ManufacturingDictionary.GraphicalBomViewForm
    Public Shared GraphicalBomViewWindow As ManufacturingDictionary.GraphicalBomViewForm.GraphicalBomViewWindow
    Public Shared GraphicalBomEdit As ManufacturingDictionary.GraphicalBomEditForm
    Public Shared GraphicalBomWindow As ManufacturingDictionary.GraphicalBomEditForm.GraphicalBomWindow


    Public Shared MopComponentTrxEntry As ManufacturingDictionary.MopComponentTrxEntryForm
    Public Shared ComponentTrxEntryWindow As ManufacturingDictionary.MopComponentTrxEntryForm.ComponentTrxEntryWindow
    Public Shared MopRequirements As ManufacturingDictionary.MopRequirementsForm
    Public Shared MopRequirementsWindow As ManufacturingDictionary.MopRequirementsForm.MopRequirementsWindow

    Public Shared MopReceiptEntry As ManufacturingDictionary.MopReceiptEntryForm
    Public Shared MopReceiptEntryWindow As ManufacturingDictionary.MopReceiptEntryForm.MopReceiptEntryWindow
    Private Shared IvBinToBinTransferEntryPasteMenuHandler As EventHandler



#Region "Payment Terms Form"
    Public Shared SyPaymentTerms As SyPaymentTermsForm = Dynamics.Forms.SyPaymentTerms
    Public Shared SyPaymentTermsWindow As SyPaymentTermsForm.SyPaymentTermsWindow = SyPaymentTerms.SyPaymentTerms
    Private Shared BmTrxEntryPasteMenuHandler As EventHandler
#End Region

    Public Shared EnterUserNames As EnterUserNamesForm = Dynamics.Forms.EnterUserNames
    Public Shared EnterUserNamesWindow As EnterUserNamesForm.EnterUserNamesWindow = EnterUserNames.EnterUserNames
    ''' <summary>
    ''' The Procedure fields from AddRecordDeletedRecord to PmTransactionEntryDelete are not
    ''' WithEvents. Events on them are attached with AddHandler and must be detached with
    ''' RemoveHandler using the same delegate. None of them is assigned at initialization.
    ''' </summary>
    Public Shared AddRecordDeletedRecord As AddRecordDeletedRecordProcedure
    Public Shared IvcDeleteLine As IvcDeleteLineProcedure
    Public Shared IvDeleteLineItem As IvDeleteLineItemProcedure
    Public Shared SopDeleteLine As SopDeleteLineProcedure
    Public Shared SopDeleteDocument As SopDeleteDocumentProcedure
    Public Shared IvDeleteDocument As IvDeleteDocumentProcedure
    Public Shared PmTransactionEntryDelete As PmTransactionEntryDeleteProcedure

    ''' <summary>
    ''' AccountLookup and the lookups from CustomerClassLookup to IvDocumentLookup are taken from
    ''' SmartList.Forms. PopDocumentLookup, PopReceiptLookup, SopDocumentLookup and
    ''' IvDocumentLookup2 come from Dynamics.Forms instead. GeneralLookupForm has no initializer.
    ''' </summary>
    Public Shared AccountLookup As SmartListDictionary.AccountLookupForm = SmartList.Forms.AccountLookup

    Public Shared CustomerClassLookup As SmartListDictionary.CustomerClassLookupForm = SmartList.Forms.CustomerClassLookup
    Public Shared EmployeeClassLookup As SmartListDictionary.EmployeeClassLookupForm = SmartList.Forms.EmployeeClassLookup
    Public Shared VendorClassLookup As SmartListDictionary.VendorClassLookupForm = SmartList.Forms.VendorClassLookup
    Public Shared IvItemClassLookup As SmartListDictionary.IvItemClassLookupForm = SmartList.Forms.IvItemClassLookup
    Public Shared CustomerLookup As SmartListDictionary.CustomerLookupForm = SmartList.Forms.CustomerLookup
    Public Shared IvItemNumberLookup As SmartListDictionary.IvItemNumberLookupForm = SmartList.Forms.IvItemNumberLookup
    Public Shared IvLocationLookup As SmartListDictionary.IvLocationLookupForm = SmartList.Forms.IvLocationLookup
    Public Shared VendorLookup As SmartListDictionary.VendorLookupForm = SmartList.Forms.VendorLookup               'Vendor LookupForm
    Public Shared SopProspectLookup As SmartListDictionary.SopProspectLookupForm = SmartList.Forms.SopProspectLookup
    Public Shared VoucherLookup As SmartListDictionary.VoucherLookupForm = SmartList.Forms.VoucherLookup
    Public Shared IvDocumentLookup As SmartListDictionary.IvDocumentLookupForm = SmartList.Forms.IvDocumentLookup
    Public Shared GeneralLookupForm As FixedAssetsDictionary.FaGeneralLookupForm
    Public Shared PopDocumentLookup As PopDocumentLookupForm = Dynamics.Forms.PopDocumentLookup
    Public Shared PopReceiptLookup As PopReceiptLookupForm = Dynamics.Forms.PopReceiptLookup
    Public Shared SopDocumentLookup As SopDocumentLookupForm = Dynamics.Forms.SopDocumentLookup
    ''' <summary>
    ''' Two different form types share the name IvDocumentLookupForm. The namespace prefix picks the
    ''' dictionary: IvDocumentLookup uses the SmartList one and IvDocumentLookup2 the
    ''' DynamicsDictionary one.
    ''' </summary>
    Public Shared IvDocumentLookup2 As DynamicsDictionary.IvDocumentLookupForm = Dynamics.Forms.IvDocumentLookup


    ''' <summary>
    ''' AccountLookupWindow reads AccountLookup.AccountLookup, so AccountLookup must stay declared
    ''' above it. AccountScroll, on the next line, has no initializer.
    ''' </summary>
    Public Shared AccountLookupWindow As SmartListDictionary.AccountLookupForm.AccountLookupWindow = AccountLookup.AccountLookup
    Public Shared AccountScroll As SmartListDictionary.AccountLookupForm.AccountScrollScrollingWindow
    Public Shared ExtraPending As Boolean
    Public Shared ExtraTarget As String
    ''' <summary>
    ''' IdGenerator1 to IdGenerator5 are five separate references of one form type. They can point
    ''' at five different forms or at one shared form, depending on what is stored.
    ''' </summary>
    Public Shared IdGenerator1 As IdGeneratorForm
    Public Shared IdGenerator2 As IdGeneratorForm
    Public Shared IdGenerator3 As IdGeneratorForm
    Public Shared IdGenerator4 As IdGeneratorForm
    Public Shared IdGenerator5 As IdGeneratorForm

    ''' <summary>
    ''' ElasticForm001 to ElasticForm110 run without a gap, with FirstGridForm to SixthGridForm and
    ''' CodeCustomerWindow placed among them. The grid fields appear out of order, Sixth before
    ''' Third, which has no effect because none has an initializer.
    ''' </summary>
    Public Shared ElasticForm001 As frmElastic
    Public Shared ElasticForm002 As frmElastic
    Public Shared ElasticForm003 As frmElastic
    Public Shared ElasticForm004 As frmElastic
    Public Shared ElasticForm005 As frmElastic
    Public Shared ElasticForm006 As frmElastic
    Public Shared ElasticForm007 As frmElastic
    Public Shared ElasticForm008 As frmElastic
    Public Shared ElasticForm009 As frmElastic
    Public Shared ElasticForm010 As frmElastic
    Public Shared ElasticForm011 As frmElastic
    Public Shared ElasticForm012 As frmElastic
    Public Shared ElasticForm013 As frmElastic
    Public Shared FirstGridForm As frmElastic
    Public Shared ElasticForm014 As frmElastic
    Public Shared SecondGridForm As frmElastic
    Public Shared ElasticForm015 As frmElastic
    Public Shared ElasticForm016 As frmElastic
    Public Shared ElasticForm017 As frmElastic
    Public Shared ElasticForm018 As frmElastic
    Public Shared ElasticForm019 As frmElastic
    Public Shared ElasticForm020 As frmElastic
    Public Shared ElasticForm021 As frmElastic
    Public Shared SixthGridForm As frmElastic
    Public Shared ElasticForm022 As frmElastic
    Public Shared ElasticForm023 As frmElastic
    Public Shared ElasticForm024 As frmElastic
    Public Shared ElasticForm025 As frmElastic
    Public Shared ThirdGridForm As frmElastic
    Public Shared ElasticForm026 As frmElastic
    Public Shared FourthGridForm As frmElastic
    Public Shared ElasticForm027 As frmElastic
    Public Shared ElasticForm028 As frmElastic
    Public Shared ElasticForm029 As frmElastic
    Public Shared ElasticForm030 As frmElastic
    Public Shared ElasticForm031 As frmElastic
    Public Shared ElasticForm032 As frmElastic
    Public Shared ElasticForm033 As frmElastic
    Public Shared ElasticForm034 As frmElastic
    Public Shared ElasticForm035 As frmElastic
    Public Shared ElasticForm036 As frmElastic
    Public Shared ElasticForm037 As frmElastic
    Public Shared ElasticForm038 As frmElastic
    Public Shared ElasticForm039 As frmElastic
    Public Shared ElasticForm040 As frmElastic
    Public Shared ElasticForm041 As frmElastic
    Public Shared ElasticForm042 As frmElastic
    Public Shared ElasticForm043 As frmElastic
    Public Shared ElasticForm044 As frmElastic
    Public Shared ElasticForm045 As frmElastic
    Public Shared ElasticForm046 As frmElastic
    Public Shared ElasticForm047 As frmElastic
    Public Shared FifthGridForm As frmElastic
    Public Shared ElasticForm048 As frmElastic
    Public Shared ElasticForm049 As frmElastic
    Public Shared ElasticForm050 As frmElastic
    Public Shared ElasticForm051 As frmElastic
    Public Shared ElasticForm052 As frmElastic
    Public Shared ElasticForm053 As frmElastic
    Public Shared ElasticForm054 As frmElastic
    Public Shared ElasticForm055 As frmElastic
    Public Shared ElasticForm056 As frmElastic
    Public Shared ElasticForm057 As frmElastic
    Public Shared ElasticForm058 As frmElastic
    Public Shared ElasticForm059 As frmElastic
    Public Shared ElasticForm060 As frmElastic
    Public Shared ElasticForm061 As frmElastic
    Public Shared ElasticForm062 As frmElastic
    Public Shared ElasticForm063 As frmElastic
    Public Shared ElasticForm064 As frmElastic
    Public Shared ElasticForm065 As frmElastic
    Public Shared ElasticForm066 As frmElastic
    Public Shared ElasticForm067 As frmElastic
    Public Shared ElasticForm068 As frmElastic
    Public Shared ElasticForm069 As frmElastic
    Public Shared ElasticForm070 As frmElastic
    Public Shared ElasticForm071 As frmElastic
    Public Shared ElasticForm072 As frmElastic
    Public Shared ElasticForm073 As frmElastic
    Public Shared ElasticForm074 As frmElastic
    Public Shared ElasticForm075 As frmElastic
    Public Shared ElasticForm076 As frmElastic
    Public Shared ElasticForm077 As frmElastic
    Public Shared ElasticForm078 As frmElastic
    Public Shared ElasticForm079 As frmElastic
    Public Shared ElasticForm080 As frmElastic
    Public Shared ElasticForm081 As frmElastic
    Public Shared ElasticForm082 As frmElastic
    Public Shared ElasticForm083 As frmElastic
    Public Shared ElasticForm084 As frmElastic
    Public Shared ElasticForm085 As frmElastic
    ''' <summary>
    ''' CodeCustomerWindow is typed as CodeCustomerForm, not frmElastic, even though it sits inside
    ''' the ElasticForm run.
    ''' </summary>
    Public Shared CodeCustomerWindow As CodeCustomerForm
    Public Shared ElasticForm086 As frmElastic
    Public Shared ElasticForm087 As frmElastic
    Public Shared ElasticForm088 As frmElastic
    Public Shared ElasticForm089 As frmElastic
    Public Shared ElasticForm090 As frmElastic
    Public Shared ElasticForm091 As frmElastic
    Public Shared ElasticForm092 As frmElastic
    Public Shared ElasticForm093 As frmElastic
    Public Shared ElasticForm094 As frmElastic
    Public Shared ElasticForm095 As frmElastic
    Public Shared ElasticForm096 As frmElastic
    Public Shared ElasticForm097 As frmElastic
    Public Shared ElasticForm098 As frmElastic
    Public Shared ElasticForm099 As frmElastic
    Public Shared ElasticForm100 As frmElastic
    Public Shared ElasticForm101 As frmElastic
    Public Shared ElasticForm102 As frmElastic
    Public Shared ElasticForm103 As frmElastic
    Public Shared ElasticForm104 As frmElastic
    Public Shared ElasticForm105 As frmElastic
    Public Shared ElasticForm106 As frmElastic
    Public Shared ElasticForm107 As frmElastic
    Public Shared ElasticForm108 As frmElastic
    Public Shared ElasticForm109 As frmElastic
    Public Shared ElasticForm110 As frmElastic
    Public Shared ExportSettings As ExportOptions
    ''' <summary>
    ''' MessageDialog holds a MessageDialog2. LoginDialog, two lines down, holds the type
    ''' App.MessageDialog, written with its namespace. The field named MessageDialog and the type
    ''' named MessageDialog are different things.
    ''' </summary>
    Public Shared MessageDialog As MessageDialog2
    Public Shared OptionDialog As TemplateOptionsForm
    Public Shared LoginDialog As App.MessageDialog
    ''' <summary>
    ''' Notifier, MainWindow and ScreenShot hold a SearchForm, a ConfigForm and a ScreenShotForm.
    ''' Their names differ from their types, so the declared type is the guide to what each one
    ''' holds.
    ''' </summary>
    Public Shared Notifier As SearchForm
    Public Shared MainWindow As ConfigForm
    Public Shared ScreenShot As ScreenShotForm

    ''' <summary>
    ''' OpenFileDialog is a component and is IDisposable. ShowDialog returns DialogResult.OK only
    ''' when the user picks a file, and FileName stays empty when nothing is picked, so check the
    ''' result before reading FileName.
    ''' </summary>
    Private Shared OpenDialog As OpenFileDialog
#Region "TGP Context Menu Text"
    ''' <summary>
    ''' These captions are Private Const strings, so they exist only within this class and are
    ''' compiled into each use. All six start with the same prefix and a hyphen. Comparing another
    ''' string against them with = is exact and case-sensitive under the default Option Compare
    ''' Binary.
    ''' </summary>
    Private Const ElasticMenuText As String = "TGP-Elastic Windows"
    Private Const PasteMenuText As String = "TGP-Paste"
    Private Const SaveToExcelMenuText As String = "TGP-Save to Excel"
    Private Const CopyScrollMenuText As String = "TGP-Copy Scrolling Window"
    Private Const NextIdMenuText As String = "TGP-NextID"
    Private Const SearchMenuText As String = "TGP-Search"
#End Region
    ''' <summary>
    ''' StatusE to StatusN are one-character strings. Under the default Option Compare Binary the
    ''' comparison is ordinal, so "e" = StatusE is False. String.Equals with
    ''' StringComparison.OrdinalIgnoreCase matches either case.
    ''' </summary>
    Private Const StatusE As String = "E"
    Private Const StatusG As String = "G"
    Private Const StatusT As String = "T"
    Private Const StatusS As String = "S"
    Private Const StatusN As String = "N"
    ''' <summary>
    ''' A Public Const is copied into every assembly compiled against it, so a changed message
    ''' reaches other assemblies only once they are rebuilt. The two vbCrLf place a blank line
    ''' between the sentences.
    ''' </summary>
    Public Const DisabledMessage As String = "TitaniumGP is disabled, please visit/contact: " & vbCrLf & vbCrLf & "www.vendor.example, 555-0100 or sales@vendor.example to purchase"
    ''' <summary>
    ''' Like DisabledMessage, this message puts a blank line between its two sentences. Its second
    ''' part starts and ends with a space, so the displayed third line begins with a space.
    ''' </summary>
    Public Const FreeVersionMessage As String = "TitaniumGP is running the Free Version and does not allow this operation" & vbCrLf & vbCrLf & " Contact your partner, or visit store.vendor.example or support@vendor.example to purchase "
    ''' <summary>
    ''' CreateObjectsMessage uses the same two-part layout, and its second sentence also starts with
    ''' a space after the blank line.
    ''' </summary>
    Public Const CreateObjectsMessage As String = "Please create the SQL Objects from the TGP Control Desk window" & vbCrLf & vbCrLf & " Click the Gear box in the Search window"

    ''' <summary>
    ''' RecordIds is Nothing until it is assigned or ReDim'd, and reading its Length before then
    ''' throws. An assigned but empty array has Length 0.
    ''' </summary>
    Public Shared RecordIds() As Integer
    ''' <summary>
    ''' CurrentBounds and PreviousBounds have the type that GetWindowRect fills through its ByRef
    ''' parameter, and each holds that type's default until filled. Height is bottom minus top, so a
    ''' window from y 50 to y 650 is 600 pixels high.
    ''' </summary>
    Public Shared CurrentBounds As WindowBounds
    Public Shared PreviousBounds As WindowBounds


    ''' <summary>
    ''' The rectangle is in screen coordinates and covers the whole window including its frame.
    ''' WindowBounds must lay out as four 32-bit integers in the order left, top, right, bottom.
    ''' Width is right minus left, so a window spanning x 100 to 900 is 800 pixels wide. The call
    ''' returns False for an invalid handle. Declare statements set SetLastError, so
    ''' Marshal.GetLastWin32Error gives the failure code after any call here.
    ''' </summary>
    Friend Declare Function GetWindowRect Lib "user32.dll" Alias "GetWindowRect" (ByVal hWnd As IntPtr, ByRef bounds As WindowBounds) As Boolean

    ''' <summary>
    ''' The ANSI entry point matches the ANSI marshalling that Declare applies to String parameters.
    ''' Passing Nothing as className matches any class. Only top-level windows are searched, and the
    ''' title must match whole, ignoring case. When nothing matches the result is IntPtr.Zero, so
    ''' check it before using the handle.
    ''' </summary>
    Friend Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal className As String, ByVal windowName As String) As IntPtr

    ''' <summary>
    ''' childHandle becomes a child of parentHandle. The result is the previous parent's handle, or
    ''' zero when the call failed.
    ''' </summary>
    Friend Declare Function SetParent Lib "user32" Alias "SetParent" (ByVal childHandle As IntPtr, ByVal parentHandle As IntPtr) As Integer

    ''' <summary>
    ''' BringWindowToTop moves hWnd to the top of the Z-order and, for a top-level window, also
    ''' activates it. The result is declared as Integer: nonzero on success and 0 on failure, so
    ''' test it with &lt;&gt; 0.
    ''' </summary>
    Friend Declare Function BringWindowToTop Lib "user32" Alias "BringWindowToTop" (ByVal hWnd As IntPtr) As Integer

    ''' <summary>
    ''' This can return IntPtr.Zero while activation is passing between windows, so callers have to
    ''' allow for a zero handle.
    ''' </summary>
    Friend Declare Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As IntPtr

    ''' <summary>
    ''' This only sees windows attached to the calling thread's message queue. When the active
    ''' window belongs to another thread it returns IntPtr.Zero, whereas GetForegroundWindow still
    ''' returns that window.
    ''' </summary>
    Friend Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As IntPtr

    ''' <summary>
    ''' With IntPtr.Zero as hWnd this returns the top-level window highest in the Z-order; otherwise
    ''' it returns hWnd's topmost child. Zero means there is no such window.
    ''' </summary>
    Friend Declare Function GetTopWindow Lib "user32" Alias "GetTopWindow" (ByVal hWnd As IntPtr) As Integer

    ''' <summary>
    ''' command takes the Win32 GW_ codes, for example 2 for the next window down the Z-order and 4
    ''' for the owner. Zero means there is no such window.
    ''' </summary>
    Friend Declare Function GetWindow Lib "user32" Alias "GetWindow" (ByVal hWnd As IntPtr, ByVal command As Integer) As Integer

    ''' <summary>
    ''' The show request is posted to the window's own thread and the call returns at once. It
    ''' therefore does not wait on a window owned by another thread, and the window may not have
    ''' changed state yet when the call returns.
    ''' </summary>
    Friend Declare Function ShowWindowAsync Lib "user32" Alias "ShowWindowAsync" (ByVal hWnd As IntPtr, ByVal showCommand As Integer) As Boolean

    ''' <summary>
    ''' Windows may refuse to bring a window to the foreground when this process is not the
    ''' foreground process. The call then returns False and the taskbar button flashes instead.
    ''' Check the result rather than assuming focus moved.
    ''' </summary>
    Friend Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' With altTab True, a minimized window is also restored as it is switched to.
    ''' </summary>
    Friend Declare Function SwitchToThisWindow Lib "user32" Alias "SwitchToThisWindow" (ByVal hWnd As IntPtr, ByVal altTab As Boolean) As Boolean

    ''' <summary>
    ''' This only works for windows attached to the calling thread's message queue. It returns the
    ''' window that had focus before, or IntPtr.Zero on failure.
    ''' </summary>
    Friend Declare Function SetFocus Lib "user32" Alias "SetFocus" (ByVal hWnd As IntPtr) As IntPtr

    ''' <summary>
    ''' For a top-level window x and y are screen coordinates; for a child window they are relative
    ''' to the parent's client area. Width and height are the outer size including the frame.
    ''' repaint True makes the window redraw after the move.
    ''' </summary>
    Friend Declare Function MoveWindow Lib "user32.dll" Alias "MoveWindow" (ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal repaint As Boolean) As Boolean

    ''' <summary>
    ''' flags takes the Win32 SWP_ bits: 1 (SWP_NOSIZE) ignores cx and cy, 2 (SWP_NOMOVE) ignores x
    ''' and y, and 4 (SWP_NOZORDER) ignores insertAfter. For example, 1 Or 2 = 3 changes only the
    ''' Z-order.
    ''' </summary>
    Friend Declare Function SetWindowPos Lib "user32.dll" Alias "SetWindowPos" (ByVal hWnd As IntPtr, ByVal insertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal flags As UInteger) As Long

    ''' <summary>
    ''' The callback is invoked once per top-level window until it returns False; child windows are
    ''' not visited. lParam reaches every callback unchanged. The delegate must stay referenced
    ''' until EnumWindows returns.
    ''' </summary>
    Friend Declare Function EnumWindows Lib "user32.dll" Alias "EnumWindows" (ByVal callback As EnumWindowsProc, ByVal lParam As Integer) As Integer


    ''' <summary>
    ''' The result is True when the window and all its parents carry the visible style. The window
    ''' can still be covered, minimized or off-screen.
    ''' </summary>
    Friend Declare Function IsWindowVisible Lib "user32.dll" Alias "IsWindowVisible" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' The return value is the thread id, and the process id comes back through processId.
    ''' Comparing that with the current process id tells whether a window is this process's own. A
    ''' zero return means the handle was not valid.
    ''' </summary>
    Friend Declare Function GetWindowThreadProcessId Lib "user32.dll" Alias "GetWindowThreadProcessId" (ByVal hWnd As IntPtr, <Out()> ByRef processId As UInteger) As UInteger

    ''' <summary>
    ''' This is the ANSI entry point, so characters outside the current code page come back as "?".
    ''' maxCount counts the terminating null and must not exceed the buffer's capacity. For a title
    ''' of n characters, pass n + 1; a 10-character title needs 11.
    ''' </summary>
    Friend Declare Function GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As IntPtr, ByVal buffer As StringBuilder, ByVal maxCount As Integer) As Integer

    ''' <summary>
    ''' The length reported can be larger than the number of characters GetWindowText later copies,
    ''' but never smaller. It is fit for sizing the buffer but not for the exact title length.
    ''' </summary>
    Friend Declare Function GetWindowTextLength Lib "user32.dll" Alias "GetWindowTextLengthA" (ByVal hWnd As IntPtr) As Integer

    ''' <summary>
    ''' This is the ANSI variant and returns 32 bits. With GwlHwndParent it gives the owner handle
    ''' as an Integer, and zero means the window has no owner.
    ''' </summary>
    Friend Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal index As Integer) As Integer

    ''' <summary>
    ''' For a child window this returns its parent, and for an owned top-level window its owner. It
    ''' returns IntPtr.Zero when there is neither.
    ''' </summary>
    Friend Declare Function GetParent Lib "user32.dll" Alias "GetParent" (ByVal hWnd As IntPtr) As IntPtr

    ''' <summary>
    ''' index takes the Win32 SM_ codes, for example 0 and 1 for the width and height of the primary
    ''' screen in pixels.
    ''' </summary>
    Friend Declare Function GetSystemMetrics Lib "user32.dll" Alias "GetSystemMetrics" (ByVal index As Integer) As Integer

    ''' <summary>
    ''' The result is IntPtr.Zero when no shell process is running in the session.
    ''' </summary>
    Friend Declare Function GetShellWindow Lib "user32.dll" Alias "GetShellWindow" () As IntPtr

    ''' <summary>
    ''' The return value is an HRESULT, and enabled holds a meaningful value only when it is 0.
    ''' </summary>
    Friend Declare Function DwmIsCompositionEnabled Lib "dwmapi.dll" Alias "DwmIsCompositionEnabled" (ByRef enabled As Long) As Integer


    ''' <summary>
    ''' Only one window in the whole system can be locked at a time, so a second lock fails and
    ''' returns False. Passing IntPtr.Zero unlocks it. That unlock has to run on every path,
    ''' exceptions included, or the locked window stops redrawing.
    ''' </summary>
    Friend Declare Function LockWindowUpdate Lib "user32.dll" Alias "LockWindowUpdate" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' A nonzero argument blocks keyboard and mouse input for every application, and zero lifts the
    ''' block. Apart from the calling thread exiting or the user pressing Ctrl+Alt+Del, only a later
    ''' call with zero ends it. Every blocking call therefore needs a matching unblock on all paths,
    ''' error paths included.
    ''' </summary>
    Friend Declare Function BlockInput Lib "user32" Alias "BlockInput" (ByVal blockIt As Integer) As Integer

    ''' <summary>
    ''' The structure's size field must be set before the call, or the call returns False and fills
    ''' nothing. The time returned is a millisecond tick count since boot that wraps after about
    ''' 49.7 days. Idle time is the current tick count minus it, taken as unsigned 32-bit values.
    ''' For example, 120000 - 60000 = 60000 ms, which is one minute without input.
    ''' </summary>
    Friend Declare Function GetLastInputInfo Lib "User32.dll" Alias "GetLastInputInfo" (ByRef info As InputActivity) As Boolean


    ''' <summary>
    ''' infoSize must be the marshalled size of FileEntry. When flags ask for an icon, the icon
    ''' handle placed in FileEntry belongs to the caller and has to be released with DestroyIcon.
    ''' </summary>
    Friend Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal path As String, ByVal fileAttributes As Integer, ByRef info As FileEntry, ByVal infoSize As Integer, ByVal flags As Integer) As IntPtr

    ''' <summary>
    ''' DestroyIcon frees an icon handle, such as one that SHGetFileInfo placed in FileEntry. It
    ''' returns False on failure. Destroy a handle only once, and not while an Icon made from it
    ''' with Icon.FromHandle is still in use.
    ''' </summary>
    Friend Declare Function DestroyIcon Lib "user32.dll" Alias "DestroyIcon" (ByVal hIcon As IntPtr) As Boolean


End Class
End Namespace
