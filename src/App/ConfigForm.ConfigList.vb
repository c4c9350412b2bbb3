' Builds the configuration list on ConfigForm: two columns, four groups and a fixed set of keyed
' items, then each item's checked state is set from a stored setting read through
' LookupHandlers.LookupValue2. Every item is created first and found again later by its
' string-table key, so the adding steps must run before the state-reading steps, and each key must
' match exactly in both places. Besides the list, the method fills the timeout, save-location and
' copy-recipient text boxes and writes shared DictionaryAddIn values: CommandTimeoutSeconds,
' SqlPasteTimeout and several boolean flags that this code can only clear. _configInitialized is
' set at the end, after all of that has run.
Namespace App
Partial Friend Class ConfigForm
    Inherits Form

    ''' <summary>
    ''' Fills lvConfig and its related controls from stored settings. All work sits in one Try, so
    ''' an exception at any step stops the steps after it. Items added before that point stay in the
    ''' list, while later checked states, text boxes, shared DictionaryAddIn values and
    ''' _configInitialized are left as they were.
    ''' </summary>
    Private Sub InitializeConfigList()
        Try
            ' Dock Fill makes pnlConfig take the whole client area of its parent. ImageLayout.None
            ' draws any background image at its natural size from the top-left corner instead of
            ' stretching or tiling it.
            pnlConfig.BackgroundImageLayout = ImageLayout.None
            pnlConfig.Dock = DockStyle.Fill

            ' The first column shows each item's own text and the second shows the one subitem
            ' added to each item below. The widths 140 and 250 are set by index right after, so
            ' these two Add calls must stay first in the Columns collection.
            Dim lvcmodule As ColumnHeader = lvConfig.Columns.Add(StringTable.ReadString(3825589))
            lvConfig.Columns.Add(StringTable.ReadString(10713))
            lvConfig.Columns(0).Width = 140
            lvConfig.Columns(1).Width = 250
            ' Groups are added as (key, header) so items can be placed later with
            ' lvConfig.Groups(key). This first group's header joins a string-table text with
            ' DictionaryAddIn.DatabaseName as read at this moment; the header is a plain string
            ' and does not follow later changes to that value.
            Dim LvGrp As ListViewGroup = lvConfig.Groups.Add(StringTable.ReadString(3825546), StringTable.ReadString(3825606) & DictionaryAddIn.DatabaseName.ToString())
            Dim lvgExportToExcel As ListViewGroup = lvConfig.Groups.Add(StringTable.ReadString(1083769), StringTable.ReadString(3825671))
            ' This third group is reached only by its key below; eight items are assigned to it.
            lvConfig.Groups.Add(StringTable.ReadString(3825692), StringTable.ReadString(3825707))
            Dim lvgDisplay As ListViewGroup = lvConfig.Groups.Add(StringTable.ReadString(3718939), StringTable.ReadString(3825770))

            ' Each item is added with the (key, text, imageIndex) overload: the first string is
            ' the key used by every later Items(key) call, the second is the visible text, and all
            ' items use image index 0. The item is then fetched again by key, which returns the
            ' same object as the variable, to add its description subitem and assign its group.
            ' The twelve items from here down to the one whose subitem is held in tklerrSubItem
            ' all go to the group held in lvgDisplay.
            Dim lvitem As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3825819), StringTable.ReadString(3825840), 0)
            ' If a key passed to Items(...) matches no added item, the indexer returns Nothing and
            ' the SubItems access throws. The outer Catch absorbs that, and the method ends early.
            Dim LvSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3825819)).SubItems.Add(StringTable.ReadString(3825863))
            lvConfig.Items(StringTable.ReadString(3825819)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            ' This item and the one held in flgBank get no checked-state step later in the method,
            ' so both keep the ListViewItem default of unchecked.
            Dim dueDate As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3825936), StringTable.ReadString(3825947), 0)
            Dim dueDateSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3825936)).SubItems.Add(StringTable.ReadString(3825964))
            lvConfig.Items(StringTable.ReadString(3825936)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            lvConfig.Items.Add(StringTable.ReadString(110228), StringTable.ReadString(3825997), 0)
            Dim lvSubItem1 As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(110228)).SubItems.Add(StringTable.ReadString(3826028))
            lvConfig.Items(StringTable.ReadString(110228)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            lvConfig.Items.Add(StringTable.ReadString(91956), StringTable.ReadString(91956), 0)
            Dim lvSubItem2 As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(91956)).SubItems.Add(StringTable.ReadString(3826105))
            lvConfig.Items(StringTable.ReadString(91956)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            Dim lvitemDRIncS As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(92052), StringTable.ReadString(92052), 0)
            Dim LvSubItemDRIncs As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(92052)).SubItems.Add(StringTable.ReadString(3826144))
            lvConfig.Items(StringTable.ReadString(92052)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            Dim flgPC As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(9577), StringTable.ReadString(9577), 0)
            lvConfig.Items(StringTable.ReadString(9577)).SubItems.Add(StringTable.ReadString(3826181))
            lvConfig.Items(StringTable.ReadString(9577)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            lvConfig.Items.Add(StringTable.ReadString(91979), StringTable.ReadString(91979), 0)
            Dim ApplydiffSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(91979)).SubItems.Add(StringTable.ReadString(3826232))
            lvConfig.Items(StringTable.ReadString(91979)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            ' This item's checked state is set twice further down. The second test, which also
            ' requires DictionaryAddIn.FlagBit11, runs last and so decides what the list shows.
            Dim flgSAR As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(92019), StringTable.ReadString(3750180), 0)
            Dim flgSARSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(92019)).SubItems.Add(StringTable.ReadString(3826271))
            lvConfig.Items(StringTable.ReadString(92019)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            Dim flgBank As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(92073), StringTable.ReadString(3823745), 0)
            Dim flgBankSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(92073)).SubItems.Add(StringTable.ReadString(3826322))
            lvConfig.Items(StringTable.ReadString(92073)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            lvConfig.Items.Add(StringTable.ReadString(3826361), StringTable.ReadString(3820809), 0)
            Dim flgATSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3826361)).SubItems.Add(StringTable.ReadString(3826380))
            lvConfig.Items(StringTable.ReadString(3826361)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            Dim flgEml As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(95223), StringTable.ReadString(3826415), 0)
            Dim flgEmlSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(95223)).SubItems.Add(StringTable.ReadString(3826456))
            lvConfig.Items(StringTable.ReadString(95223)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            lvConfig.Items.Add(StringTable.ReadString(3826537), StringTable.ReadString(3826552), 0)
            Dim tklerrSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3826537)).SubItems.Add(StringTable.ReadString(3826587))
            lvConfig.Items(StringTable.ReadString(3826537)).Group = lvConfig.Groups(StringTable.ReadString(3718939))

            ' The six items from here through flgConsiderVoid go to the first group, the one whose
            ' header includes the database name.
            lvConfig.Items.Add(StringTable.ReadString(38996), StringTable.ReadString(38996), 0)
            Dim ressallSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(38996)).SubItems.Add(StringTable.ReadString(3826664))
            lvConfig.Items(StringTable.ReadString(38996)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            Dim flgFMs As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(12713), StringTable.ReadString(12713), 0)
            Dim flgFMsSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(12713)).SubItems.Add(StringTable.ReadString(3826709))
            lvConfig.Items(StringTable.ReadString(12713)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            Dim flgIFRS As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(12739), StringTable.ReadString(12739), 0)
            lvConfig.Items(StringTable.ReadString(12739)).SubItems.Add(StringTable.ReadString(3826778))
            lvConfig.Items(StringTable.ReadString(12739)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            Dim flgAvoidTrx As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(38973), StringTable.ReadString(3806448), 0)
            lvConfig.Items(StringTable.ReadString(38973)).SubItems.Add(StringTable.ReadString(3826841))
            lvConfig.Items(StringTable.ReadString(38973)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            lvConfig.Items.Add(StringTable.ReadString(39011), StringTable.ReadString(39011), 0)
            Dim flgApplyITSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(39011)).SubItems.Add(StringTable.ReadString(3826882))
            lvConfig.Items(StringTable.ReadString(39011)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            Dim flgConsiderVoid As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(91943), StringTable.ReadString(91943), 0)
            Dim flgConsiderVoidSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(91943)).SubItems.Add(StringTable.ReadString(3826909))
            lvConfig.Items(StringTable.ReadString(91943)).Group = lvConfig.Groups(StringTable.ReadString(3825546))

            ' The eight items from here through flgallowRefresh go to the third group. Each of
            ' their checked states also depends on a FeatureFlags.CheckBool result further down.
            Dim flgApp As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(87990), StringTable.ReadString(3826970), 0)
            Dim flgAppSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(87990)).SubItems.Add(StringTable.ReadString(3827007))
            lvConfig.Items(StringTable.ReadString(87990)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            lvConfig.Items.Add(StringTable.ReadString(88025), StringTable.ReadString(3827068), 0)
            lvConfig.Items(StringTable.ReadString(88025)).SubItems.Add(StringTable.ReadString(3827099))
            lvConfig.Items(StringTable.ReadString(88025)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            lvConfig.Items.Add(StringTable.ReadString(88077), StringTable.ReadString(3827154), 0)
            lvConfig.Items(StringTable.ReadString(88077)).SubItems.Add(StringTable.ReadString(3827197))
            lvConfig.Items(StringTable.ReadString(88077)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            lvConfig.Items.Add(StringTable.ReadString(87967), StringTable.ReadString(3827264), 0)
            lvConfig.Items(StringTable.ReadString(87967)).SubItems.Add(StringTable.ReadString(3827289))
            lvConfig.Items(StringTable.ReadString(87967)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            Dim lvitem1 As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(88118), StringTable.ReadString(3827338), 0)
            lvConfig.Items(StringTable.ReadString(88118)).SubItems.Add(StringTable.ReadString(3827365))
            lvConfig.Items(StringTable.ReadString(88118)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            lvConfig.Items.Add(StringTable.ReadString(88170), StringTable.ReadString(3827416), 0)
            Dim LvSubItem6 As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(88170)).SubItems.Add(StringTable.ReadString(3827467))
            lvConfig.Items(StringTable.ReadString(88170)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            ' Unlike most of its neighbours, this item's display text comes from a different
            ' string than its key. Its later feature-flag check uses the display-text string,
            ' while its stored-setting lookup uses the item key.
            Dim lvitem2 As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3827542), StringTable.ReadString(88054), 0)
            lvConfig.Items(StringTable.ReadString(3827542)).SubItems.Add(StringTable.ReadString(3827585))
            lvConfig.Items(StringTable.ReadString(3827542)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            Dim flgallowRefresh As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(88143), StringTable.ReadString(88143), 0)
            Dim allowRefreshSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(88143)).SubItems.Add(StringTable.ReadString(3827654))
            lvConfig.Items(StringTable.ReadString(88143)).Group = lvConfig.Groups(StringTable.ReadString(3825692))

            ' The five items from here to the end of the list go to the group held in
            ' lvgExportToExcel. All of them start checked only when their stored value equals the
            ' exact enabling string used in the "=" tests below.
            Dim PPt As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3827705), StringTable.ReadString(3827734), 0)
            Dim PPtSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3827705)).SubItems.Add(StringTable.ReadString(3827767))
            lvConfig.Items(StringTable.ReadString(3827705)).Group = lvConfig.Groups(StringTable.ReadString(1083769))

            Dim AR As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3827846), StringTable.ReadString(3827871), 0)
            Dim ARSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3827846)).SubItems.Add(StringTable.ReadString(3827898))
            lvConfig.Items(StringTable.ReadString(3827846)).Group = lvConfig.Groups(StringTable.ReadString(1083769))

            Dim ARM As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3827987), StringTable.ReadString(3828016), 0)
            lvConfig.Items(StringTable.ReadString(3827987)).SubItems.Add(StringTable.ReadString(3828047))
            lvConfig.Items(StringTable.ReadString(3827987)).Group = lvConfig.Groups(StringTable.ReadString(1083769))

            Dim chkexport As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(248089), StringTable.ReadString(3828112), 0)
            Dim chkexportSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(248089)).SubItems.Add(StringTable.ReadString(3828161))
            lvConfig.Items(StringTable.ReadString(248089)).Group = lvConfig.Groups(StringTable.ReadString(1083769))

            Dim RegPS As ListViewItem = lvConfig.Items.Add(StringTable.ReadString(3828228), StringTable.ReadString(3828249), 0)
            Dim RegPSSubItem As ListViewItem.ListViewSubItem = lvConfig.Items(StringTable.ReadString(3828228)).SubItems.Add(StringTable.ReadString(3828268))
            lvConfig.Items(StringTable.ReadString(3828228)).Group = lvConfig.Groups(StringTable.ReadString(1083769))

            ' Holds each raw lookup result for the two timeout settings, so the empty-string test
            ' and the parsing both work on the same value.
            Dim settingValue As String

            ' Two comparison styles decide the check marks. A test of the form "<>
            ' ReadString(89498)" checks the item for any value other than that one string, an
            ' empty string included, so such items default to checked. A test of the form "=
            ' ReadString(39355)" checks the item only for that exact string, so such items default
            ' to unchecked. All but three lookups in this method pass DictionaryAddIn.ClientName
            ' as the third argument.
            If LookupHandlers.LookupValue2(StringTable.ReadString(12713), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(12713)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(12713)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(12739), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(12739)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(12739)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(38973), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(38973)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(38973)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(38996), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(38996)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(38996)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(39011), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(39011)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(39011)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(110228), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(110228)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(110228)).Checked = False
            End If
            ' For this lookup and the next five that write DictionaryAddIn, only the Else branch
            ' touches the shared flag. So this method can set ShowVoid, EmailDefault,
            ' DynamicTabEnabled, IsEnabled, ExtendedOptionEnabled or FlagsRoleAllowed to False,
            ' but never sets any of them to True.
            If LookupHandlers.LookupValue2(StringTable.ReadString(91956), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(91956)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(91956)).Checked = False
                DictionaryAddIn.ShowVoid = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(3826361), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(3826361)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3826361)).Checked = False
                DictionaryAddIn.EmailDefault = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(92052), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(92052)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(92052)).Checked = False
                DictionaryAddIn.DynamicTabEnabled = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(91979), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(91979)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(91979)).Checked = False
                DictionaryAddIn.IsEnabled = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(9577), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(9577)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(9577)).Checked = False
                DictionaryAddIn.ExtendedOptionEnabled = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(92019), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(92019)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(92019)).Checked = False
                DictionaryAddIn.FlagsRoleAllowed = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(95223), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(95223)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(95223)).Checked = False
            End If
            ' From here on, most tests use the exact-match style, so an empty or unrecognised
            ' stored value leaves the item unchecked.
            If LookupHandlers.LookupValue2(StringTable.ReadString(3826537), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3826537)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3826537)).Checked = False
            End If
            ' This test is written the other way round but behaves like the "<>" style. Only the
            ' one disabling string unchecks the item; any other value, an empty string included,
            ' checks it.
            If LookupHandlers.LookupValue2(StringTable.ReadString(91943), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(91943)).Checked = False
            Else
                lvConfig.Items(StringTable.ReadString(91943)).Checked = True
            End If
            ' The setting is read under a key other than the item's own key and then applied to
            ' the item added with RegPS. The lookup key and the item key must therefore be kept in
            ' step separately.
            If LookupHandlers.LookupValue2(StringTable.ReadString(107895), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3828228)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3828228)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(3827846), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3827846)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3827846)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(3827987), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3827987)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3827987)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(248089), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(248089)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(248089)).Checked = False
            End If
            If LookupHandlers.LookupValue2(StringTable.ReadString(3827705), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3827705)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3827705)).Checked = False
            End If

            ' Each of these eight items is checked only when FeatureFlags.CheckBool allows it and
            ' the stored value is not the disabling string. VB's And does not short-circuit, so
            ' LookupValue2 still runs when the flag is False; its result simply cannot make the
            ' item checked. For example, a False flag with any stored value gives unchecked, and a
            ' True flag with an empty stored value gives checked.
            Dim featureAllowed1 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88077))
            If featureAllowed1 And LookupHandlers.LookupValue2(StringTable.ReadString(88077), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(88077)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(88077)).Checked = False
            End If
            Dim featureAllowed2 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88054))
            If featureAllowed2 And LookupHandlers.LookupValue2(StringTable.ReadString(3827542), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(3827542)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3827542)).Checked = False
            End If
            Dim featureAllowed3 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88143))
            If featureAllowed3 And LookupHandlers.LookupValue2(StringTable.ReadString(88143), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(88143)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(88143)).Checked = False
            End If
            Dim featureAllowed4 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(87990))
            If featureAllowed4 And LookupHandlers.LookupValue2(StringTable.ReadString(87990), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(87990)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(87990)).Checked = False
            End If
            Dim featureAllowed5 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(87967))
            If featureAllowed5 And LookupHandlers.LookupValue2(StringTable.ReadString(87967), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(87967)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(87967)).Checked = False
            End If
            Dim featureAllowed6 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88025))
            If featureAllowed6 And LookupHandlers.LookupValue2(StringTable.ReadString(88025), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(88025)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(88025)).Checked = False
            End If
            Dim featureAllowed7 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88118))
            If featureAllowed7 And LookupHandlers.LookupValue2(StringTable.ReadString(88118), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(88118)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(88118)).Checked = False
            End If
            Dim featureAllowed8 As Boolean = FeatureFlags.CheckBool(StringTable.ReadString(88170))
            If featureAllowed8 And LookupHandlers.LookupValue2(StringTable.ReadString(88170), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                lvConfig.Items(StringTable.ReadString(88170)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(88170)).Checked = False
            End If

            ' This lookup passes an empty string instead of DictionaryAddIn.ClientName as the
            ' third argument, so the setting is read without the client name. It uses the
            ' exact-match style, leaving the item unchecked unless the enabling string is stored.
            If LookupHandlers.LookupValue2(StringTable.ReadString(3825819), StringTable.ReadString(9819), "", "", False, False) = StringTable.ReadString(39355) Then
                lvConfig.Items(StringTable.ReadString(3825819)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(3825819)).Checked = False
            End If
            ' This setting drives a standalone checkbox on the form rather than a list item. It
            ' also omits the client name, and it is the only lookup here whose last argument is
            ' True.
            If LookupHandlers.LookupValue2(StringTable.ReadString(89477), StringTable.ReadString(9819), "", "", False, True) <> StringTable.ReadString(89498) Then
                chkTitaniumGP.Checked = True
            Else
                chkTitaniumGP.Checked = False
            End If
            ' This test overrides the earlier result for the same item. Whatever the first test
            ' decided, the item ends checked only when the stored value equals the enabling string
            ' and DictionaryAddIn.FlagBit11 is True. The FlagsRoleAllowed write in the earlier
            ' Else branch is not undone here. For example, an empty stored value gives checked in
            ' the first test and unchecked in this one.
            If LookupHandlers.LookupValue2(StringTable.ReadString(92019), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And DictionaryAddIn.FlagBit11 Then
                lvConfig.Items(StringTable.ReadString(92019)).Checked = True
            Else
                lvConfig.Items(StringTable.ReadString(92019)).Checked = False
            End If

            ' An empty result means no stored value. The textbox then shows a string-table default
            ' text, and the shared value gets the literal 60000. A non-empty result is shown as
            ' stored and then parsed.
            settingValue = LookupHandlers.LookupValue2(StringTable.ReadString(106909), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False)
            If settingValue <> "" Then
                txtSQLTimeout.Text = settingValue
                ' Val reads only the leading numeric part, so "45s" becomes 45 and a non-numeric
                ' value becomes 0. CInt then rounds halves to even, so "2.5" becomes 2. A value
                ' beyond the Integer range makes CInt throw; the Catch absorbs that, and every
                ' step after this point is skipped, including _configInitialized.
                DictionaryAddIn.CommandTimeoutSeconds = CInt(Val(settingValue))
            Else
                txtSQLTimeout.Text = StringTable.ReadString(3828343)
                DictionaryAddIn.CommandTimeoutSeconds = 60000
            End If
            ' This follows the same pattern as the command timeout, with its own key, its own
            ' textbox default text and a literal fallback of 600000 for
            ' DictionaryAddIn.SqlPasteTimeout.
            settingValue = LookupHandlers.LookupValue2(StringTable.ReadString(3824937), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False)
            If settingValue <> "" Then
                txtSQLPasteTimeout.Text = settingValue
                DictionaryAddIn.SqlPasteTimeout = CInt(Val(settingValue))
            Else
                txtSQLPasteTimeout.Text = StringTable.ReadString(3828354)
                DictionaryAddIn.SqlPasteTimeout = 600000
            End If

            ' The lookup result is copied straight into the textbox with no fallback, so an empty
            ' result leaves the field blank.
            txtSaveToExcelLoc.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3760405), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False)
            ' This lookup omits the client name and passes the textbox's current text as the
            ' fourth argument, where every other lookup here passes an empty string. The returned
            ' value then replaces that text.
            txtCopyRecipients.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3825431), StringTable.ReadString(9819), "", txtCopyRecipients.Text, False, False)
            ' This line is reached only when every step above ran without throwing; any exception
            ' on the way leaves the flag unchanged.
            _configInitialized = True
            lvConfig.BorderStyle = BorderStyle.None
        Catch ex As System.Exception
        End Try

    End Sub

End Class
End Namespace
