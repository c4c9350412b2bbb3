Option Strict On
Option Explicit On

' My.Resources: the strongly typed access to Resources.resx (beside this file), in the form the resource
' generator writes it. The images in the .resx are blank placeholders (Resources/blank.png, blank.ico);
' its strings hold the names the code uses, and their text is not in the project, so each one reads
' back as a marker made from its name.
Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property _101() As String
            Get
                Return ResourceManager.GetString("_101", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _108535() As String
            Get
                Return ResourceManager.GetString("_108535", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _14223() As String
            Get
                Return ResourceManager.GetString("_14223", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _15038() As String
            Get
                Return ResourceManager.GetString("_15038", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _15051() As String
            Get
                Return ResourceManager.GetString("_15051", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _15217() As String
            Get
                Return ResourceManager.GetString("_15217", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _155() As String
            Get
                Return ResourceManager.GetString("_155", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _16086() As String
            Get
                Return ResourceManager.GetString("_16086", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _16164() As String
            Get
                Return ResourceManager.GetString("_16164", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _17288() As String
            Get
                Return ResourceManager.GetString("_17288", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _19039() As String
            Get
                Return ResourceManager.GetString("_19039", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _22226() As String
            Get
                Return ResourceManager.GetString("_22226", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _22227() As String
            Get
                Return ResourceManager.GetString("_22227", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _22266() As String
            Get
                Return ResourceManager.GetString("_22266", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25648() As String
            Get
                Return ResourceManager.GetString("_25648", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25649() As String
            Get
                Return ResourceManager.GetString("_25649", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25650() As String
            Get
                Return ResourceManager.GetString("_25650", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25651() As String
            Get
                Return ResourceManager.GetString("_25651", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25652() As String
            Get
                Return ResourceManager.GetString("_25652", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25654() As String
            Get
                Return ResourceManager.GetString("_25654", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25655() As String
            Get
                Return ResourceManager.GetString("_25655", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _25656() As String
            Get
                Return ResourceManager.GetString("_25656", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _27292() As String
            Get
                Return ResourceManager.GetString("_27292", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _3294() As String
            Get
                Return ResourceManager.GetString("_3294", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _4352() As String
            Get
                Return ResourceManager.GetString("_4352", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _4521() As String
            Get
                Return ResourceManager.GetString("_4521", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _4935() As String
            Get
                Return ResourceManager.GetString("_4935", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _4960() As String
            Get
                Return ResourceManager.GetString("_4960", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _5491() As String
            Get
                Return ResourceManager.GetString("_5491", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _5504() As String
            Get
                Return ResourceManager.GetString("_5504", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _6977() As String
            Get
                Return ResourceManager.GetString("_6977", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _7010() As String
            Get
                Return ResourceManager.GetString("_7010", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _7708() As String
            Get
                Return ResourceManager.GetString("_7708", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _775() As String
            Get
                Return ResourceManager.GetString("_775", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _788() As String
            Get
                Return ResourceManager.GetString("_788", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _7995() As String
            Get
                Return ResourceManager.GetString("_7995", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _7996() As String
            Get
                Return ResourceManager.GetString("_7996", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _8131() As String
            Get
                Return ResourceManager.GetString("_8131", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _8259() As String
            Get
                Return ResourceManager.GetString("_8259", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _8382() As String
            Get
                Return ResourceManager.GetString("_8382", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _8626() As String
            Get
                Return ResourceManager.GetString("_8626", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _8627() As String
            Get
                Return ResourceManager.GetString("_8627", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property _9314() As String
            Get
                Return ResourceManager.GetString("_9314", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AboutBox() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("AboutBox", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Addressvalidation() As String
            Get
                Return ResourceManager.GetString("Addressvalidation", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property AutoLoad() As String
            Get
                Return ResourceManager.GetString("AutoLoad", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Big() As String
            Get
                Return ResourceManager.GetString("Big", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property BlankPicture() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BlankPicture", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property card_file_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("card_file_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Checked() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Checked", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property client_male_light_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("client_male_light_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Close() As String
            Get
                Return ResourceManager.GetString("Close", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CO_scanner_icon_28307() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CO_scanner_icon_28307", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Connected() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connected", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Constantt() As String
            Get
                Return ResourceManager.GetString("Constantt", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Copy() As String
            Get
                Return ResourceManager.GetString("Copy", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property CrLfSys() As String
            Get
                Return ResourceManager.GetString("CrLfSys", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property database_2_48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_2_48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Definition() As String
            Get
                Return ResourceManager.GetString("Definition", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DockLeft() As String
            Get
                Return ResourceManager.GetString("DockLeft", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property DVDCDROM() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DVDCDROM", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property edHandler() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edHandler", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ElasticActivate() As String
            Get
                Return ResourceManager.GetString("ElasticActivate", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ElasticDataForm() As String
            Get
                Return ResourceManager.GetString("ElasticDataForm", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property ElasticNotes() As String
            Get
                Return ResourceManager.GetString("ElasticNotes", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property enableNextId() As String
            Get
                Return ResourceManager.GetString("enableNextId", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EnableSaveToExcel() As String
            Get
                Return ResourceManager.GetString("EnableSaveToExcel", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Envelope() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Envelope", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Evaluation() As String
            Get
                Return ResourceManager.GetString("Evaluation", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property EvalVersionExpired() As String
            Get
                Return ResourceManager.GetString("EvalVersionExpired", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property excel_file() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel_file", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property FALSEE() As String
            Get
                Return ResourceManager.GetString("FALSEE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Field_Calendar() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Field_Calendar", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Field_Expansion() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Field_Expansion", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Field_Lookup() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Field_Lookup", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Field_Reconnect() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Field_Reconnect", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Files() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Files", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property folder_vectors_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_vectors_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property FormProgressBar() As String
            Get
                Return ResourceManager.GetString("FormProgressBar", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property FrmTitle() As String
            Get
                Return ResourceManager.GetString("FrmTitle", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property GREENPHONE() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GREENPHONE", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property HeadsBW() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HeadsBW", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property HeadsColor() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HeadsColor", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconArrow() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconArrow", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconClean() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconClean", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconConfig() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconConfig", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconForm() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconForm", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconNotebook() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconNotebook", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property iconTesting() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("iconTesting", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Int_0() As String
            Get
                Return ResourceManager.GetString("Int_0", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_1() As String
            Get
                Return ResourceManager.GetString("Int_1", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_2() As String
            Get
                Return ResourceManager.GetString("Int_2", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_2147483647() As String
            Get
                Return ResourceManager.GetString("Int_2147483647", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_3() As String
            Get
                Return ResourceManager.GetString("Int_3", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_300() As String
            Get
                Return ResourceManager.GetString("Int_300", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_4() As String
            Get
                Return ResourceManager.GetString("Int_4", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_80() As String
            Get
                Return ResourceManager.GetString("Int_80", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_BasicHttpSecurityMode_None() As String
            Get
                Return ResourceManager.GetString("Int_BasicHttpSecurityMode_None", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_CommandType_Text() As String
            Get
                Return ResourceManager.GetString("Int_CommandType_Text", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_CryptoStreamMode_Write() As String
            Get
                Return ResourceManager.GetString("Int_CryptoStreamMode_Write", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_HorizontalAlignment_Right() As String
            Get
                Return ResourceManager.GetString("Int_HorizontalAlignment_Right", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Int_no() As String
            Get
                Return ResourceManager.GetString("Int_no", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property invoice_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("invoice_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property lib_Cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lib_Cancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property lib_Reload() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lib_Reload", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property lib_Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lib_Save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property lib_Script() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lib_Script", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property lib_Search() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lib_Search", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MasterSml() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MasterSml", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property MenuCodeSml() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MenuCodeSml", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ML_numberSign() As String
            Get
                Return ResourceManager.GetString("ML_numberSign", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Normal() As String
            Get
                Return ResourceManager.GetString("Normal", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property NotAvail() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NotAvail", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Paste() As String
            Get
                Return ResourceManager.GetString("Paste", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property PROCESSOR() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PROCESSOR", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property resultset_next() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("resultset_next", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Bold() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Bold", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Center() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Center", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Color() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Color", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Copy() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Copy", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Cut() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Cut", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_decrease() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_decrease", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Fill() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Fill", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Font() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Font", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Highlight() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Highlight", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Increase() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Increase", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Italic() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Italic", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Left() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Left", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Paste() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Paste", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Redo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Redo", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property rtf_Undo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rtf_Undo", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SanDiego() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SanDiego", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SDRAM() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SDRAM", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SearchBK() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SearchBK", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SearchLG() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SearchLG", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SelectStr() As String
            Get
                Return ResourceManager.GetString("SelectStr", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property shopping_basket_32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("shopping_basket_32", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SIMM() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SIMM", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property SqreGifs() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SqreGifs", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property sSpHelpTgpTables() As String
            Get
                Return ResourceManager.GetString("sSpHelpTgpTables", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property stockage_48() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stockage_48", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Str11540() As String
            Get
                Return ResourceManager.GetString("Str11540", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str115726() As String
            Get
                Return ResourceManager.GetString("Str115726", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str124741() As String
            Get
                Return ResourceManager.GetString("Str124741", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str124944() As String
            Get
                Return ResourceManager.GetString("Str124944", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str125614() As String
            Get
                Return ResourceManager.GetString("Str125614", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str150099() As String
            Get
                Return ResourceManager.GetString("Str150099", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str16354() As String
            Get
                Return ResourceManager.GetString("Str16354", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3362399() As String
            Get
                Return ResourceManager.GetString("Str3362399", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3463924() As String
            Get
                Return ResourceManager.GetString("Str3463924", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3535529() As String
            Get
                Return ResourceManager.GetString("Str3535529", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3608973() As String
            Get
                Return ResourceManager.GetString("Str3608973", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3609263() As String
            Get
                Return ResourceManager.GetString("Str3609263", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3609428() As String
            Get
                Return ResourceManager.GetString("Str3609428", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612015() As String
            Get
                Return ResourceManager.GetString("Str3612015", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612124() As String
            Get
                Return ResourceManager.GetString("Str3612124", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612324() As String
            Get
                Return ResourceManager.GetString("Str3612324", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612400() As String
            Get
                Return ResourceManager.GetString("Str3612400", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612417() As String
            Get
                Return ResourceManager.GetString("Str3612417", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612436() As String
            Get
                Return ResourceManager.GetString("Str3612436", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612457() As String
            Get
                Return ResourceManager.GetString("Str3612457", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612480() As String
            Get
                Return ResourceManager.GetString("Str3612480", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612507() As String
            Get
                Return ResourceManager.GetString("Str3612507", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612888() As String
            Get
                Return ResourceManager.GetString("Str3612888", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612923() As String
            Get
                Return ResourceManager.GetString("Str3612923", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3612960() As String
            Get
                Return ResourceManager.GetString("Str3612960", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613086() As String
            Get
                Return ResourceManager.GetString("Str3613086", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613447() As String
            Get
                Return ResourceManager.GetString("Str3613447", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613474() As String
            Get
                Return ResourceManager.GetString("Str3613474", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613503() As String
            Get
                Return ResourceManager.GetString("Str3613503", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613514() As String
            Get
                Return ResourceManager.GetString("Str3613514", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613523() As String
            Get
                Return ResourceManager.GetString("Str3613523", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613576() As String
            Get
                Return ResourceManager.GetString("Str3613576", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613601() As String
            Get
                Return ResourceManager.GetString("Str3613601", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613614() As String
            Get
                Return ResourceManager.GetString("Str3613614", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613643() As String
            Get
                Return ResourceManager.GetString("Str3613643", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613656() As String
            Get
                Return ResourceManager.GetString("Str3613656", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613741() As String
            Get
                Return ResourceManager.GetString("Str3613741", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613772() As String
            Get
                Return ResourceManager.GetString("Str3613772", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613831() As String
            Get
                Return ResourceManager.GetString("Str3613831", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613926() As String
            Get
                Return ResourceManager.GetString("Str3613926", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3613965() As String
            Get
                Return ResourceManager.GetString("Str3613965", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3614046() As String
            Get
                Return ResourceManager.GetString("Str3614046", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str3614095() As String
            Get
                Return ResourceManager.GetString("Str3614095", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str84800() As String
            Get
                Return ResourceManager.GetString("Str84800", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Str87566() As String
            Get
                Return ResourceManager.GetString("Str87566", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property T() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("T", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property T1() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("T1", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property tab_action_paste() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_action_paste", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_action_refresh() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_action_refresh", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_action_refresh_blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_action_refresh_blue", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_action_save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_action_save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_action_stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_action_stop", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_arrow_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_arrow_down", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_arrow_right() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_arrow_right", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_arrow_up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_arrow_up", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_comment() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_comment", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_comment_delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_comment_delete", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_copy() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_copy", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_file_font() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_file_font", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_flag_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_flag_green", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_flag_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_flag_red", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_flag_white() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_flag_white", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_folder() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_folder", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Tab_Folder1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tab_Folder1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_accept() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_accept", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_airmail() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_airmail", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_alert() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_alert", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_attachment() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_attachment", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_download() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_download", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_favourites() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_favourites", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_info() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_info", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_icon_security() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_icon_security", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_image() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_image", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_interface_dialog() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_interface_dialog", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_interface_installer() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_interface_installer", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_list_images() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_list_images", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_list_packages() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_list_packages", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_list_settings() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_list_settings", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_note_new() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_note_new", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_bookmark() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_bookmark", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_cross() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_cross", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_down", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_dynamic() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_dynamic", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_edit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_edit", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_new() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_new", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_page_up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_page_up", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tab_table() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tab_table", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TGP24x24() As Global.System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("TGP24x24", resourceCulture), Global.System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property TGPforGP() As String
            Get
                Return ResourceManager.GetString("TGPforGP", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TGPGif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TGPGif", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TGPPassword() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TGPPassword", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property tgpRegElastic() As String
            Get
                Return ResourceManager.GetString("tgpRegElastic", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TGPRemember() As String
            Get
                Return ResourceManager.GetString("TGPRemember", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TheButtonBW() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TheButtonBW", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TheButtonColor() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TheButtonColor", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TitaniumGP() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TitaniumGP", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TitaniumGPRemote() As String
            Get
                Return ResourceManager.GetString("TitaniumGPRemote", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Cancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Copy() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Copy", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Delete", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Post() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Post", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Redisplay() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Redisplay", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Toolbar_Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Toolbar_Save", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ToolbarEllipse() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ToolbarEllipse", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ToolbarLine() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ToolbarLine", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property ToolbarRectangle() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ToolbarRectangle", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property TopPlus() As String
            Get
                Return ResourceManager.GetString("TopPlus", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property TRUEE() As String
            Get
                Return ResourceManager.GetString("TRUEE", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property UnChecked() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UnChecked", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property Vbcrlf() As String
            Get
                Return ResourceManager.GetString("Vbcrlf", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property Window_NotePresent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Window_NotePresent", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property WindowProperties() As String
            Get
                Return ResourceManager.GetString("WindowProperties", resourceCulture)
            End Get
        End Property
        Friend ReadOnly Property woman_256() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("woman_256", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property zoom() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property zoom_in() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_in", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
        Friend ReadOnly Property zoom_out() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zoom_out", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

    ' The strings frmElastic reads under its own name.
    Friend NotInheritable Class CO_advTitaniumGP_frmElastic
        Friend Shared ReadOnly Property CO_adv_rm00070() As String
            Get
                Return Resources.ResourceManager.GetString("CO_advTitaniumGP_frmElastic.CO_adv_rm00070", Resources.Culture)
            End Get
        End Property
        Friend Shared ReadOnly Property CO_adv_rm00099() As String
            Get
                Return Resources.ResourceManager.GetString("CO_advTitaniumGP_frmElastic.CO_adv_rm00099", Resources.Culture)
            End Get
        End Property
        Friend Shared ReadOnly Property CO_adv_rm00435() As String
            Get
                Return Resources.ResourceManager.GetString("CO_advTitaniumGP_frmElastic.CO_adv_rm00435", Resources.Culture)
            End Get
        End Property
        Friend Shared ReadOnly Property CO_adv_rm00450() As String
            Get
                Return Resources.ResourceManager.GetString("CO_advTitaniumGP_frmElastic.CO_adv_rm00450", Resources.Culture)
            End Get
        End Property
        Friend Shared ReadOnly Property CO_adv_rm00459() As String
            Get
                Return Resources.ResourceManager.GetString("CO_advTitaniumGP_frmElastic.CO_adv_rm00459", Resources.Culture)
            End Get
        End Property
    End Class

End Namespace
