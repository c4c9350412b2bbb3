Namespace App
''' <summary>
''' Members of a VB module are shared, so everything here is process-wide state. DebuggerNonUserCode
''' lets the debugger step over these getters when Just My Code is on. HideModuleName keeps the
''' module name out of IntelliSense, so callers normally use the members without the ImageResources
''' prefix.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
Friend Module ImageResources

    ''' <summary>
    ''' Stays Nothing until the ResourceManager property is first read. Every lookup below goes
    ''' through that property, never this field, so no lookup can run against an uninitialized
    ''' manager.
    ''' </summary>
    Private resourceMan As Global.System.Resources.ResourceManager

    ''' <summary>
    ''' Nothing by default, which ResourceManager treats as the calling thread's CurrentUICulture.
    ''' Because this is a module-level field, a culture set through Culture applies to every thread
    ''' and every property at once.
    ''' </summary>
    Private resourceCulture As Global.System.Globalization.CultureInfo

    ''' <summary>
    '''   Returns the cached ResourceManager instance used by this class.
    ''' </summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            ' Lazy creation means no resource work happens until the first item is requested, so a
            ' setup problem shows up at that first request rather than at startup.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' The base name comes from StringTable.ReadString(1) and must match the name of
                ' the embedded resources in this module's assembly. The constructor does not check
                ' it. A mismatch only throws MissingManifestResourceException on the first
                ' GetObject or GetString.
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.ReadString(1), GetType(ImageResources).Assembly)
                ' The field is assigned only after construction succeeds. If the constructor
                ' throws, the field stays Nothing and the next access tries again.
                resourceMan = temp
            End If
            ' Every caller after the first gets this same instance, so its per-culture
            ' resource-set cache is shared by all the properties below.
            Return resourceMan
        End Get
    End Property

    ''' <summary>
    '''   Overrides the current thread's CurrentUICulture property for all
    '''   resource lookups using this strongly typed resource class.
    ''' </summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            ' Returns Nothing until something assigns a culture, and Nothing means lookups follow
            ' the thread's CurrentUICulture.
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            ' The value is neither checked nor copied, and the very next lookup in any property
            ' uses it. Assigning Nothing restores the CurrentUICulture behaviour. A culture with
            ' no matching resources falls back through its parent cultures to the neutral
            ' resources.
            resourceCulture = value
        End Set
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property _3d_abstract_background_17p() As System.Drawing.Bitmap
        Get
            ' This getter is the pattern for every Bitmap getter below. The key is whatever
            ' StringTable.ReadString returns for this number, so the number, not the property
            ' name, decides which image comes back. GetObject returns Nothing when no culture in
            ' the fallback chain holds the key.
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(48), resourceCulture)
            ' CType of Nothing gives Nothing, so a missing key reaches the caller as a Nothing
            ' Bitmap rather than an exception. An item stored under this key with a different type
            ' throws InvalidCastException here.
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property AboutBox() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(103), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property AddressVal() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(120), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property AlertIconRedSml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(141), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property arrow_rotate_anticlockwise() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(172), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property arrow_rotate_clockwise() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(225), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ArrowDown() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(270), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Audit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(289), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGAddFile() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(300), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGAlarm() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(319), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGArrows() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(334), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGArrows2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(351), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGATSign() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(370), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGBadge() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(387), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGBasket() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(402), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGBattery() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(419), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGBriefcase() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(438), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGCalculator() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(461), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGCalendar() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(486), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGCartMinus() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(507), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGCartPlus() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(530), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGCashRegister() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(551), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGClip() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(580), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGContact() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(593), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGContacts() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(612), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGDelFile() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(633), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGFiles() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(652), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGFloppy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(667), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGFolder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(684), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGGear() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(701), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGGraph() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(714), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGHandset() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(729), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGHeadset() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(748), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGHome() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(767), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGHourglass() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(780), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGIn() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(803), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGInfo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(812), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGKey() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(825), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGLock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(836), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGMagnify() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(849), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGMail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(868), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGMonitor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(881), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGMouse() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(900), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGMusic() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(915), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGNotebook() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(930), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGNotes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(951), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGOrg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(966), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGOut() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(977), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGPaper() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(988), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGPencil() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1003), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGPhone() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1020), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGPrinter() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1035), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGraphLine() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1054), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGReduce() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1075), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGShopCart() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1092), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGSpeaker() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1113), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGTools() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1132), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGTrash() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1147), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGUnlock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1162), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGUpdate() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1179), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGUSBStick() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1196), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGWifi() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1217), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGWorld() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1230), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BGWrench() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1245), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BKSecurity() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1262), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BlankPicture() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1283), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BTNCancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1308), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BTNOK() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1327), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property BTNThunder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1338), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Camera() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1359), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property card_file_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1372), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_Background() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1397), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_CheckForUpdates() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1424), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_CloudServices() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1461), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_CopyPaste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1494), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_EventLog() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1519), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_Feedback() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1542), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_FileAttachments() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1565), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_FormConfig() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1602), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_NextID() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1629), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_PurchaseSubscription() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1648), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_Register() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1695), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_SystemConfig() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1718), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_TGPRemember() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1749), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_TGPRemoteControl() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1778), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_TGPValidate() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1817), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_TheButton_1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1846), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_TheButton_2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1875), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CD_UserPreferences() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1904), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Checked() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1941), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Clean() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1956), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property client_male_light_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(1967), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property CloseApp() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2008), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ColorPalette() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2025), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Byte[].
    ''' </summary>
    Friend ReadOnly Property Communicating() As Byte()
        Get
            ' Unlike the image getters, this hands back the stored bytes as a Byte array with no
            ' decoding, and interpreting their format is left to the caller.
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2050), resourceCulture)
            ' Gives Nothing when the key is missing, and throws InvalidCastException if the stored
            ' item is not a byte array.
            Return CType(obj, Byte())
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Byte[].
    ''' </summary>
    Friend ReadOnly Property Connected() As Byte()
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2077), resourceCulture)
            ' Same rules as Communicating: Nothing for a missing key, and InvalidCastException for
            ' a non-byte-array item.
            Return CType(obj, Byte())
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property database_2_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2096), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property DVDCDROM() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2123), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property edHandler() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2140), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Envelope() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2159), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property errJEHeader() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2176), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_Library() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2199), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_Modify() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2220), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_cancel_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2239), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_create_window_42x42__1_() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2288), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_delete_elastic_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2345), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_edit_elastic_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2410), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_existing_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2471), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_refresh_elastic_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2524), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_save_elastic_window_42x42() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2591), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_R_show_sql_42x42__1_() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2652), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property EW_Scratch() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2699), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property excel_file() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2720), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ExcelTEmplate() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2741), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Calendar() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2768), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2797), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2822), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Expansion() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2843), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Lookup() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2874), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_MapPoint() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2899), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_NoteAbsent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2928), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_NotePresent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2961), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Field_Reconnect() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(2996), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Files() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3027), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Folder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3038), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property folder_vectors_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3051), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Green_64() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3086), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property GREENPHONE() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3103), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property HeadsBW() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3124), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property HeadsColor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3139), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property HelpImage() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3160), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconArrow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3179), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconChart() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3198), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconClean() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3217), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconCloud() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3236), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconCode() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3255), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconConfig() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3272), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconEarBuds() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3293), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconEnvelope() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3316), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconExecute() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3341), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconForm() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3364), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconForm24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3381), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconGear24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3402), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconGlasses() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3423), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconGrid24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3446), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconKey() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3467), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconLab() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3482), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconLibrary() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3497), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconLog() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3520), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconMarker() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3535), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconNotebook() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3556), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconPage() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3581), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconPills() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3598), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconReload() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3617), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconSecurity() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3638), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconShield() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3663), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconTape() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3684), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconTesting() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3701), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconTool() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3724), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconTrash() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3741), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property iconTunning() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3760), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property image_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3783), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property image_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3808), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property invoice_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3829), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property JESml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3850), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property jpg_black_logo_sml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3861), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property lib_Cancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3898), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property lib_Reload() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3919), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property lib_Save() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3940), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property lib_Script() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3957), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property lib_Search() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3978), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property loading_cubes2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(3999), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property MasterSml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4028), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property MenuCodeSml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4047), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property MessageIcon() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4070), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModAdmin() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4093), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModFinance() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4110), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModFS() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4131), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModHome() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4142), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModHR() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4157), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModInventory() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4168), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModManuf() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4193), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModProj() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4210), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModPurchasing() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4225), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ModSales() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4252), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotAvail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4269), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotAvailApp() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4286), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Notes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4309), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesCall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4320), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesDelete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4339), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesEmail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4362), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesEvent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4383), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesInfo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4404), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesInsert() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4423), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesMeeting() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4446), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesNote() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4471), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property NotesRename() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4490), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property PickColor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4513), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property PROCESSOR() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4532), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property RDroor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4551), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Red_64() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4564), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property resultset_first() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4577), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property resultset_last() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4608), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property resultset_next() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4637), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property resultset_previous() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4666), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property RForm() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4703), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ROthers() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4714), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ROtherTables() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4729), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property RSQLTables() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4754), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property RSystem() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4775), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Bold() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4790), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Bold20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4807), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Center() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4828), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Color() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4849), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4868), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Cut() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4885), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_decrease() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4900), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Fill() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4925), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Font() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4942), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Highlight() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4959), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Highlight20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(4986), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Increase() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5017), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Italic() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5042), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Left() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5063), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Paste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5080), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Redo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5099), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Right() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5116), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property rtf_Undo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5135), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SafeLock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5152), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SanDiego() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5169), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property scanButton() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5186), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    ''' </summary>
    Friend ReadOnly Property scanner() As System.Drawing.Icon
        Get
            ' This getter casts to Icon, not Bitmap, so an image stored under this key would throw
            ' InvalidCastException. VB names are case-insensitive, so a new member named Scanner
            ' would clash with this one; that is why the Bitmap variants are named Scanner1 and
            ' Scanner11.
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5207), resourceCulture)
            Return CType(obj, System.Drawing.Icon)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Scanner1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5222), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Scanner11() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5239), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SDRAM() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5258), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SearchBK() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5269), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SearchLG() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5286), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Settings() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5303), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property shape_move_front() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5320), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property shape_rotate_anticlockwise() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5353), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property shape_rotate_clockwise() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5406), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property shopping_basket_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5451), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property shopping_basket_add_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5488), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SIMM() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5533), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property SqreGifs() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5542), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property stockage_48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5559), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TBitmap() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5582), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    ''' </summary>
    Friend ReadOnly Property TIconOne() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5585), resourceCulture)
            ' Casts to Icon, so the stored item must be an icon, not a plain image.
            Return CType(obj, System.Drawing.Icon)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_back() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5590), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_forward() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5621), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_go() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5658), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_paste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5685), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_print() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5718), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_refresh() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5751), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_refresh_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5788), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_save() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5835), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_action_stop() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5866), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_application_dreamweaver() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5897), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_arrow_down() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5952), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_arrow_left() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(5981), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_arrow_right() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6010), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_arrow_right_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6041), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_arrow_up() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6080), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_box() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6105), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_calendar() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6120), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_comment() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6145), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_comment_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6168), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_comment_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6201), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_comment_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6238), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_comment_yellow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6269), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6306), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_cut() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6323), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_date() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6338), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_date_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6355), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_date_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6386), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_file_acrobat() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6411), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_file_font() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6444), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_file_font_truetype() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6471), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_flag_blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6516), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_flag_green() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6543), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_flag_orange() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6572), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_flag_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6603), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_flag_white() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6628), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_folder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6657), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_folder_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6678), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_folder_lock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6713), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_folder_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6744), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_folder_page() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6773), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Tab_Folder1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6804), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_accept() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6827), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_airmail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6858), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_alert() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6891), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_attachment() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6920), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_clock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6959), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_download() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(6988), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_email() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7023), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_extension() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7052), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_favourites() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7089), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_home() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7128), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_info() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7155), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_key() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7182), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_link() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7207), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_mail() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7234), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_monitor_mac() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7261), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_monitor_pc() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7302), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_network() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7341), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_package() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7374), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_package_get() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7407), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_package_open() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7448), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_padlock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7491), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_security() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7524), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_settings() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7559), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_user() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7594), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_wand() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7621), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_world() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7648), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_icon_world_dynamic() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7677), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_image() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7722), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_image_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7741), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_interface_dialog() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7768), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_interface_installer() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7809), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_comments() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7856), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_components() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7891), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_errors() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7930), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_extensions() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(7961), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_images() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8000), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_keys() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8031), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_links() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8058), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_packages() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8087), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_security() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8122), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_settings() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8157), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_users() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8192), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_list_world() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8221), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_note() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8250), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_note_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8267), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_note_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8298), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8323), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_alert() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8340), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_attachment() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8369), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_bookmark() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8408), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_component() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8443), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_cross() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8480), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8509), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_deny() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8540), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_down() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8567), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_dynamic() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8594), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8627), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_extension() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8654), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_favourites() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8691), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_find() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8730), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_java() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8757), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_key() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8784), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_left() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8809), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_link() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8836), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_lock() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8863), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_new() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8890), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_next() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8915), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_package() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8942), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_prev() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(8975), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_right() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9002), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_sound() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9031), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_tag_red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9060), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_text() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9093), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_text_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9120), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_tick() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9161), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_up() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9188), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_url() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9211), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_user_dark() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9236), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_user_light() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9273), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_video() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9312), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_page_wizard() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9341), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_table() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9372), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_table_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9391), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tab_tables() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9424), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tglGray() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9445), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tglNo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9460), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property tglYes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9471), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    ''' </summary>
    Friend ReadOnly Property TGP24x24() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9484), resourceCulture)
            ' Casts to Icon; the size in the name is not checked by this code.
            Return CType(obj, System.Drawing.Icon)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
    ''' </summary>
    Friend ReadOnly Property TGP32x32() As System.Drawing.Icon
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9501), resourceCulture)
            ' Casts to Icon; the size in the name is not checked by this code.
            Return CType(obj, System.Drawing.Icon)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPBackground2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9518), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized string.
    ''' </summary>
    Friend ReadOnly Property TGPforGP() As String
        Get
            ' This uses GetString instead of GetObject plus a cast. It returns Nothing for a
            ' missing key and throws InvalidOperationException when the stored item is not a
            ' string. It is the only text item in the module and follows the same Culture override
            ' as the images.
            Return ResourceManager.GetString(StringTable.ReadString(9547), resourceCulture)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPGif() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9564), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPPassword() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9577), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_attachments() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9600), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9633), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_execute() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9656), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_insert() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9681), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_more() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9704), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_notes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9723), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TGPR_update() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9744), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TheButtonBW() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9767), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TheButtonColor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9790), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TitaniumGP() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9819), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property TitaniumGPSide() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9840), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Cancel() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9869), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Clear() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9898), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9925), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9950), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_DeleteAll() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(9979), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10014), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Open() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10037), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Post() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10062), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Print() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10087), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Redisplay() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10114), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Save() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10149), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Toolbar_Void() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10174), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ToolbarEllipse() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10199), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ToolbarLine() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10228), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property ToolbarRectangle() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10251), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property UnChecked() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10284), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property VCR_First() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10303), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property VCR_Last() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10322), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property VCR_Next() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10339), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property VCR_Previous() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10356), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property warning_yellow() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10381), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Window_NoteAbsent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10410), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property Window_NotePresent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10445), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property woman_256() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10482), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property zoom() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10501), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property zoom_in() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10510), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property

    ''' <summary>
    '''   Looks up a localized resource of type System.Drawing.Bitmap.
    ''' </summary>
    Friend ReadOnly Property zoom_out() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject(StringTable.ReadString(10525), resourceCulture)
            Return CType(obj, System.Drawing.Bitmap)
        End Get
    End Property
End Module
End Namespace
