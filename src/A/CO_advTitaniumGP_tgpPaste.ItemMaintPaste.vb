Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.CompilerServices

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region " CO_ItemMaintPaste "

    ''' <summary>
    ''' Handles a paste into the item window. It turns the clipboard into a DataTable and renames
    ''' the pasted columns to item field names. Fields the paste lacks are added as blank columns,
    ''' and coded values are rewritten row by row. It then builds a check query and an insert
    ''' script, lists the rows the check returns, and asks before going on. The text returned by the
    ''' insert is shown as the result.
    ''' </summary>
    Public Shared Sub CO_ItemMaintPaste(ByVal e As System.Object, ByVal g As System.EventArgs)
        ' Starts as stored heading text and gains one line for each check row read before the
        ' stored limit. Inside the Do While loop it is rebuilt with String.Concat over aParts, not
        ' appended in place. The finished text goes into the confirmation prompt between the count
        ' and the closing text. On the paths that exit before the check query runs, it is never
        ' assigned.
        Dim sMessage As String
        Dim iCol As Integer
        Dim dtPaste As System.Data.DataTable
        Dim sResult As String
        Dim sHeader As String
        ' A single command object carries every statement this method sends: the check query, the
        ' two fixed statements around the insert, and the insert script. Its CommandText,
        ' CommandType, timeout and parameters are changed between uses, so whatever was set for
        ' one statement stays in force for the next unless it is set again.
        Dim cmd As System.Data.SqlClient.SqlCommand
        ' Assigned only from the check query's ExecuteReader. It is read forward once and closed
        ' before any other statement runs on the same command and connection.
        Dim reader As System.Data.SqlClient.SqlDataReader
        Dim sInsertSql As String
        Dim sCheckSql As String
        ' Counts every row the check query returns, not just the rows listed in sMessage. It
        ' starts at a stored value. Its final value both decides whether the confirmation prompt
        ' appears and is shown in that prompt as text.
        Dim iRecords As Integer
        ' aFields holds the target field names, aLengths holds the per-field lengths, and aTypes
        ' holds the per-field format tags. All three are declared without a size here and get
        ' their sizes from the ReDim statements inside the Try.
        Dim aFields() As String
        Dim aLengths() As Integer
        Dim aTypes() As String
        Dim iRow As Integer
        ' No statement in this method assigns msgColor, so it keeps the default value of the
        ' System.Drawing.Color structure wherever it is passed. The disabled, free-version,
        ' unsaved-changes and missing-column messages pass it. The first guard, the success
        ' message and the Catch pass an explicit red or green instead.
        Dim msgColor As System.Drawing.Color
        ' Scratch array for building text with String.Concat. The check-row loop and the
        ' confirmation prompt each ReDim it to a stored size, then fill slots by stored indexes,
        ' so the pieces join in index order, not in the order the statements appear. String.Concat
        ' treats a slot left as Nothing as an empty string.
        Dim aParts() As String
        ' sValue1 to sValue9 each hold the upper-cased, trimmed text of one special field's cell
        ' for the current row. A block compares that copy against its spellings and then writes
        ' the matching code, or an empty string, back into the table cell itself. The copies are
        ' never reused after their own block.
        Dim sValue1 As String
        Dim sValue2 As String
        Dim sValue3 As String
        Dim sValue4 As String
        ' Holds the current field name for the account-field test only. The other special-field
        ' blocks compare aFields(iCol) directly.
        Dim sFieldName As String
        Dim sValue5 As String
        Dim sValue6 As String
        Dim sValue7 As String
        Dim sValue8 As String
        Dim sValue9 As String

        ' Both objects are created before any guard runs, so every early exit leaves them unused.
        ' cmd is never given parameters until just before the insert.
        cmd = New System.Data.SqlClient.SqlCommand()
        ' Passed to CO_Clipboard2DataTable, which fills this same instance. Everything after that
        ' reads the pasted cells from it. Header text is read from one of its rows at a stored
        ' index, not from its column names, and the special-field blocks write their rewritten
        ' values back into its cells.
        dtPaste = New System.Data.DataTable()
        ' Set before any guard, so the flag is updated even when the method stops at one of the
        ' checks below.
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = NumberTable.Value(170720) <> 0
        ' The paste is refused only when both flags match their stored values together. If either
        ' one differs, the method continues.
        If (If(CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste, 1, 0) = NumberTable.Value(170724)) And (If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste, 1, 0) = NumberTable.Value(170728)) Then
            ' Unlike the later guard messages, this one passes a stored number converted with CStr
            ' as its fifth argument and an explicit red color. The last argument is the same
            ' stored text used by every CO_advMessage call in this method.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(TextTable.Value(200139), TextTable.Value(79972), NumberTable.Value(170732), NumberTable.Value(170736), CStr(NumberTable.Value(170740)), System.Drawing.Color.Red, TextTable.Value(16354))
            Exit Sub
        End If
        ' A clipboard that cannot be turned into a table stops the paste before any connection is
        ' opened. The item template is fetched only when the prompt's answer equals the stored
        ' value. This test comes before the disabled and free-version checks, so the template
        ' offer is made in those states too.
        If CBool(Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtPaste)) Then
            ' CO_advTemplate's return value is compared with a stored number, and only an equal
            ' result fetches the template. The method exits after this block either way, so a
            ' clipboard that cannot be converted never reaches the connection, the field tables or
            ' the insert.
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(TextTable.Value(2060088), TextTable.Value(2060330), NumberTable.Value(170744), NumberTable.Value(170748), NumberTable.Value(170752)) = NumberTable.Value(170756) Then
                ' Called with no arguments, and nothing it returns is used here. Control returns
                ' to the Exit Sub that follows.
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemMaintenanceTemplate()
            End If
            Exit Sub
        End If
        ' Disabled and free-version states stop here, after the clipboard read but before the
        ' connection is opened.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            ' Caption text is shared with the free-version message, and both pass an empty fifth
            ' argument and the unassigned msgColor. Only the message text and the two stored
            ' numbers differ between the two guards.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(TextTable.Value(80009), TextTable.Value(80245), NumberTable.Value(170760), NumberTable.Value(170764), String.Empty, msgColor, TextTable.Value(16354))
            Exit Sub
        End If
        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            ' Tested only after the disabled check, so when both flags are set the disabled
            ' message is the one shown.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(TextTable.Value(80292), TextTable.Value(80245), NumberTable.Value(170768), NumberTable.Value(170772), String.Empty, msgColor, TextTable.Value(16354))
            Exit Sub
        End If
        ' The connection is requested here with one stored flag and again just before the check
        ' query with another. Both calls go through CO_sConnOpen.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(NumberTable.Value(170776) <> 0)
        ' Stops when the item window has unsaved changes. The second test turns the comparison of
        ' the trimmed item number with an empty string into a 1/0 flag, and stops when that flag
        ' matches the stored value.
        If CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.IsChanged Or If(Operators.CompareString(CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.ItemNumber.Value.Trim(), String.Empty, NumberTable.Value(170780) <> 0) = NumberTable.Value(170784), 1, 0) = NumberTable.Value(170788) Then
            ' Uses the same caption text as the missing-column message inside the Try, so a user
            ' sees both stops under one title. Exit Sub here happens after CO_sConnOpen has run,
            ' so this path leaves whatever connection state that call set.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(TextTable.Value(2060381), TextTable.Value(2060448), NumberTable.Value(170792), NumberTable.Value(170796), String.Empty, msgColor, TextTable.Value(16354))
            Exit Sub
        End If
        ' Any exception after the guards, including SQL errors from the check or the insert, goes
        ' to the Catch. The steps after the failure do not run, and the clipboard is not cleared.
        Try
            ' aFields, aTypes and aLengths are parallel arrays: one index describes the same item
            ' field in all three. The loops below index all three with the same iCol, up to the
            ' length of aFields. A field added to aFields without a matching aTypes and aLengths
            ' entry at the same position throws IndexOutOfRangeException, which the Catch reports.
            ReDim aFields(NumberTable.Value(170800) - 1)
            ReDim aTypes(NumberTable.Value(170804) - 1)
            ReDim aLengths(NumberTable.Value(170808) - 1)
            ' These are the column names the table must end up with. They are also written as they
            ' stand, in this order, as the column list of every row's insert text, and the value
            ' list follows the same order.
            aFields(NumberTable.Value(170812)) = TextTable.Value(83541)
            ' Each slot's position comes from a stored index, not from the order of these
            ' statements. The column list and value list of the insert follow index order. So if
            ' two statements here were swapped, the insert order would not change unless their
            ' stored indexes were swapped as well.
            aFields(NumberTable.Value(170816)) = TextTable.Value(204796)
            aFields(NumberTable.Value(170820)) = TextTable.Value(1369527)
            aFields(NumberTable.Value(170824)) = TextTable.Value(2060493)
            aFields(NumberTable.Value(170828)) = TextTable.Value(2060510)
            aFields(NumberTable.Value(170832)) = TextTable.Value(2060527)
            aFields(NumberTable.Value(170836)) = TextTable.Value(2060544)
            aFields(NumberTable.Value(170840)) = TextTable.Value(2060561)
            aFields(NumberTable.Value(170844)) = TextTable.Value(1176074)
            aFields(NumberTable.Value(170848)) = TextTable.Value(1176012)
            aFields(NumberTable.Value(170852)) = TextTable.Value(2060578)
            aFields(NumberTable.Value(170856)) = TextTable.Value(2060595)
            aFields(NumberTable.Value(170860)) = TextTable.Value(2060602)
            aFields(NumberTable.Value(170864)) = TextTable.Value(327460)
            aFields(NumberTable.Value(170868)) = TextTable.Value(1378171)
            aFields(NumberTable.Value(170872)) = TextTable.Value(2060621)
            aFields(NumberTable.Value(170876)) = TextTable.Value(205114)
            aFields(NumberTable.Value(170880)) = TextTable.Value(2060662)
            aFields(NumberTable.Value(170884)) = TextTable.Value(2060679)
            aFields(NumberTable.Value(170888)) = TextTable.Value(2060696)
            aFields(NumberTable.Value(170892)) = TextTable.Value(211059)
            aFields(NumberTable.Value(170896)) = TextTable.Value(2060713)
            aFields(NumberTable.Value(170900)) = TextTable.Value(2060730)
            aFields(NumberTable.Value(170904)) = TextTable.Value(327477)
            aFields(NumberTable.Value(170908)) = TextTable.Value(2060747)
            aFields(NumberTable.Value(170912)) = TextTable.Value(2060762)
            aFields(NumberTable.Value(170916)) = TextTable.Value(2060783)
            aFields(NumberTable.Value(170920)) = TextTable.Value(2060812)
            aFields(NumberTable.Value(170924)) = TextTable.Value(2060835)
            aFields(NumberTable.Value(170928)) = TextTable.Value(2060854)
            aFields(NumberTable.Value(170932)) = TextTable.Value(2060873)
            aFields(NumberTable.Value(170936)) = TextTable.Value(2060890)
            aFields(NumberTable.Value(170940)) = TextTable.Value(2060907)
            aFields(NumberTable.Value(170944)) = TextTable.Value(2060922)
            aFields(NumberTable.Value(170948)) = TextTable.Value(2060943)
            aFields(NumberTable.Value(170952)) = TextTable.Value(2060964)
            aFields(NumberTable.Value(170956)) = TextTable.Value(2060985)
            aFields(NumberTable.Value(170960)) = TextTable.Value(2061006)
            aFields(NumberTable.Value(170964)) = TextTable.Value(2061027)
            aFields(NumberTable.Value(170968)) = TextTable.Value(2061048)
            aFields(NumberTable.Value(170972)) = TextTable.Value(2061065)
            aFields(NumberTable.Value(170976)) = TextTable.Value(2061082)
            aFields(NumberTable.Value(170980)) = TextTable.Value(2061099)
            aFields(NumberTable.Value(170984)) = TextTable.Value(2061116)
            aFields(NumberTable.Value(170988)) = TextTable.Value(2061141)
            aFields(NumberTable.Value(170992)) = TextTable.Value(2061170)
            aFields(NumberTable.Value(170996)) = TextTable.Value(2061199)
            aFields(NumberTable.Value(171000)) = TextTable.Value(2061226)
            aFields(NumberTable.Value(171004)) = TextTable.Value(2061255)
            aFields(NumberTable.Value(171008)) = TextTable.Value(2061284)
            aFields(NumberTable.Value(171012)) = TextTable.Value(2061313)
            aFields(NumberTable.Value(171016)) = TextTable.Value(2061342)
            aFields(NumberTable.Value(171020)) = TextTable.Value(2061369)
            aFields(NumberTable.Value(171024)) = TextTable.Value(2061396)
            aFields(NumberTable.Value(171028)) = TextTable.Value(2061423)
            aFields(NumberTable.Value(171032)) = TextTable.Value(2061450)
            aFields(NumberTable.Value(171036)) = TextTable.Value(2061475)
            aFields(NumberTable.Value(171040)) = TextTable.Value(2061502)
            aFields(NumberTable.Value(171044)) = TextTable.Value(2061529)
            aFields(NumberTable.Value(171048)) = TextTable.Value(2061546)
            aFields(NumberTable.Value(171052)) = TextTable.Value(295475)
            aFields(NumberTable.Value(171056)) = TextTable.Value(2061563)
            aFields(NumberTable.Value(171060)) = TextTable.Value(84142)
            aFields(NumberTable.Value(171064)) = TextTable.Value(2061604)
            aFields(NumberTable.Value(171068)) = TextTable.Value(2061621)
            aFields(NumberTable.Value(171072)) = TextTable.Value(2061642)
            aFields(NumberTable.Value(171076)) = TextTable.Value(367306)
            aFields(NumberTable.Value(171080)) = TextTable.Value(205386)
            aFields(NumberTable.Value(171084)) = TextTable.Value(176086)
            aFields(NumberTable.Value(171088)) = TextTable.Value(176105)
            aFields(NumberTable.Value(171092)) = TextTable.Value(176124)
            aFields(NumberTable.Value(171096)) = TextTable.Value(176143)
            aFields(NumberTable.Value(171100)) = TextTable.Value(176162)
            aFields(NumberTable.Value(171104)) = TextTable.Value(2061667)
            ' The name stored in this last slot is also the target of the fifth branch in the
            ' header chain, well ahead of where it sits in aFields. Its own special-field block
            ' includes this same stored text among the spellings it accepts.
            aFields(NumberTable.Value(171108)) = TextTable.Value(415973)
            ' Each field's tag decides which CO_Prep function formats its value in the concat
            ' step. A tag that matches no branch there falls to the final quoted-text branch.
            aTypes(NumberTable.Value(171112)) = TextTable.Value(156750)
            ' Every assignment in this table uses one of just two stored tags. One is tested first
            ' in the concat step and sends the field through CO_PrepAmount. The other is tested
            ' third and sends it through CO_PrepString. The same two stored texts also appear as
            ' accepted spellings in several special-field blocks, but there they are compared with
            ' cell values, not with tags.
            aTypes(NumberTable.Value(171116)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171120)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171124)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171128)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171132)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171136)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171140)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171144)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171148)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171152)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171156)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171160)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171164)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171168)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171172)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171176)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171180)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171184)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171188)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171192)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171196)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171200)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171204)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171208)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171212)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171216)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171220)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171224)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171228)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171232)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171236)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171240)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171244)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171248)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171252)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171256)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171260)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171264)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171268)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171272)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171276)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171280)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171284)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171288)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171292)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171296)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171300)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171304)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171308)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171312)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171316)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171320)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171324)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171328)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171332)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171336)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171340)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171344)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171348)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171352)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171356)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171360)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171364)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171368)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171372)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171376)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171380)) = TextTable.Value(156774)
            aTypes(NumberTable.Value(171384)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171388)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171392)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171396)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171400)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171404)) = TextTable.Value(156750)
            aTypes(NumberTable.Value(171408)) = TextTable.Value(156774)
            ' aLengths(iCol) is the length passed to CO_PrepString and CO_PrepSql for that field's
            ' value.
            aLengths(NumberTable.Value(171412)) = NumberTable.Value(171416)
            aLengths(NumberTable.Value(171420)) = NumberTable.Value(171424)
            aLengths(NumberTable.Value(171428)) = NumberTable.Value(171432)
            aLengths(NumberTable.Value(171436)) = NumberTable.Value(171440)
            aLengths(NumberTable.Value(171444)) = NumberTable.Value(171448)
            aLengths(NumberTable.Value(171452)) = NumberTable.Value(171456)
            aLengths(NumberTable.Value(171460)) = NumberTable.Value(171464)
            aLengths(NumberTable.Value(171468)) = NumberTable.Value(171472)
            aLengths(NumberTable.Value(171476)) = NumberTable.Value(171480)
            aLengths(NumberTable.Value(171484)) = NumberTable.Value(171488)
            aLengths(NumberTable.Value(171492)) = NumberTable.Value(171496)
            aLengths(NumberTable.Value(171500)) = NumberTable.Value(171504)
            aLengths(NumberTable.Value(171508)) = NumberTable.Value(171512)
            aLengths(NumberTable.Value(171516)) = NumberTable.Value(171520)
            aLengths(NumberTable.Value(171524)) = NumberTable.Value(171528)
            aLengths(NumberTable.Value(171532)) = NumberTable.Value(171536)
            aLengths(NumberTable.Value(171540)) = NumberTable.Value(171544)
            aLengths(NumberTable.Value(171548)) = NumberTable.Value(171552)
            aLengths(NumberTable.Value(171556)) = NumberTable.Value(171560)
            aLengths(NumberTable.Value(171564)) = NumberTable.Value(171568)
            aLengths(NumberTable.Value(171572)) = NumberTable.Value(171576)
            aLengths(NumberTable.Value(171580)) = NumberTable.Value(171584)
            aLengths(NumberTable.Value(171588)) = NumberTable.Value(171592)
            aLengths(NumberTable.Value(171596)) = NumberTable.Value(171600)
            aLengths(NumberTable.Value(171604)) = NumberTable.Value(171608)
            aLengths(NumberTable.Value(171612)) = NumberTable.Value(171616)
            aLengths(NumberTable.Value(171620)) = NumberTable.Value(171624)
            aLengths(NumberTable.Value(171628)) = NumberTable.Value(171632)
            aLengths(NumberTable.Value(171636)) = NumberTable.Value(171640)
            aLengths(NumberTable.Value(171644)) = NumberTable.Value(171648)
            aLengths(NumberTable.Value(171652)) = NumberTable.Value(171656)
            aLengths(NumberTable.Value(171660)) = NumberTable.Value(171664)
            aLengths(NumberTable.Value(171668)) = NumberTable.Value(171672)
            aLengths(NumberTable.Value(171676)) = NumberTable.Value(171680)
            aLengths(NumberTable.Value(171684)) = NumberTable.Value(171688)
            aLengths(NumberTable.Value(171692)) = NumberTable.Value(171696)
            aLengths(NumberTable.Value(171700)) = NumberTable.Value(171704)
            aLengths(NumberTable.Value(171708)) = NumberTable.Value(171712)
            aLengths(NumberTable.Value(171716)) = NumberTable.Value(171720)
            aLengths(NumberTable.Value(171724)) = NumberTable.Value(171728)
            aLengths(NumberTable.Value(171732)) = NumberTable.Value(171736)
            aLengths(NumberTable.Value(171740)) = NumberTable.Value(171744)
            aLengths(NumberTable.Value(171748)) = NumberTable.Value(171752)
            aLengths(NumberTable.Value(171756)) = NumberTable.Value(171760)
            aLengths(NumberTable.Value(171764)) = NumberTable.Value(171768)
            aLengths(NumberTable.Value(171772)) = NumberTable.Value(171776)
            aLengths(NumberTable.Value(171780)) = NumberTable.Value(171784)
            aLengths(NumberTable.Value(171788)) = NumberTable.Value(171792)
            aLengths(NumberTable.Value(171796)) = NumberTable.Value(171800)
            aLengths(NumberTable.Value(171804)) = NumberTable.Value(171808)
            aLengths(NumberTable.Value(171812)) = NumberTable.Value(171816)
            aLengths(NumberTable.Value(171820)) = NumberTable.Value(171824)
            aLengths(NumberTable.Value(171828)) = NumberTable.Value(171832)
            aLengths(NumberTable.Value(171836)) = NumberTable.Value(171840)
            aLengths(NumberTable.Value(171844)) = NumberTable.Value(171848)
            aLengths(NumberTable.Value(171852)) = NumberTable.Value(171856)
            aLengths(NumberTable.Value(171860)) = NumberTable.Value(171864)
            aLengths(NumberTable.Value(171868)) = NumberTable.Value(171872)
            aLengths(NumberTable.Value(171876)) = NumberTable.Value(171880)
            aLengths(NumberTable.Value(171884)) = NumberTable.Value(171888)
            aLengths(NumberTable.Value(171892)) = NumberTable.Value(171896)
            aLengths(NumberTable.Value(171900)) = NumberTable.Value(171904)
            aLengths(NumberTable.Value(171908)) = NumberTable.Value(171912)
            aLengths(NumberTable.Value(171916)) = NumberTable.Value(171920)
            aLengths(NumberTable.Value(171924)) = NumberTable.Value(171928)
            aLengths(NumberTable.Value(171932)) = NumberTable.Value(171936)
            aLengths(NumberTable.Value(171940)) = NumberTable.Value(171944)
            aLengths(NumberTable.Value(171948)) = NumberTable.Value(171952)
            aLengths(NumberTable.Value(171956)) = NumberTable.Value(171960)
            aLengths(NumberTable.Value(171964)) = NumberTable.Value(171968)
            aLengths(NumberTable.Value(171972)) = NumberTable.Value(171976)
            aLengths(NumberTable.Value(171980)) = NumberTable.Value(171984)
            aLengths(NumberTable.Value(171988)) = NumberTable.Value(171992)
            aLengths(NumberTable.Value(171996)) = NumberTable.Value(172000)
            aLengths(NumberTable.Value(172004)) = NumberTable.Value(172008)
            'Change headers
            For iCol = NumberTable.Value(172012) To dtPaste.Columns.Count - NumberTable.Value(172016) Step NumberTable.Value(172352)
                sHeader = TextTable.Value(10131) & UCase(Replace(Replace(dtPaste.Rows(NumberTable.Value(172020))(iCol).ToString().ToUpper().TrimEnd(New Char(NumberTable.Value(172024) - 1) {}), TextTable.Value(11540), String.Empty, NumberTable.Value(172028), NumberTable.Value(172032), CType(NumberTable.Value(172036), CompareMethod)), TextTable.Value(10131), String.Empty, NumberTable.Value(172040), NumberTable.Value(172044), CType(NumberTable.Value(172048), CompareMethod))) & TextTable.Value(10131)
                ' The header text comes from a cell in a data row at a stored index, not from the
                ' DataColumn's name. The row loop later starts at its own stored index, so whether
                ' this header row is also processed as data depends on those two stored values. If
                ' the table has columns but no rows, Rows(index) throws and the Catch reports it.
                sHeader = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtPaste.Rows(NumberTable.Value(172052))(iCol).ToString()))
                ' Contains is a substring test on the whole list text, not a match against a
                ' single entry. A header therefore matches any list where its text appears
                ' anywhere, even inside a longer word. The length test turns away headers at or
                ' below the stored minimum for that list. The first list in the ElseIf chain that
                ' matches wins, so moving a branch can change where a header lands when two lists
                ' share text.
                If TextTable.Value(2061682).Contains(sHeader) And sHeader.Length > NumberTable.Value(172056) Then
                    ' Renaming a column to a name another column in the table already has throws
                    ' DuplicateNameException. So two pasted headers that map to the same field end
                    ' the whole paste through the Catch.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(83541)
                ElseIf TextTable.Value(2061781).Contains(sHeader) And sHeader.Length > NumberTable.Value(172060) Then
                    ' Every branch of this chain has the same shape: a stored list text tested
                    ' with Contains, a stored minimum length, and one target name taken from
                    ' aFields' own stored texts. For example, with a list text "ABCDE" and a
                    ' minimum of 1, the header "BCD" (length 3) matches, while the header "B"
                    ' (length 1) does not, because the length test is strictly greater than.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(204796)
                ElseIf TextTable.Value(2061860).Contains(sHeader) And sHeader.Length > NumberTable.Value(172064) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(1369527)
                ElseIf TextTable.Value(2061947).Contains(sHeader) And sHeader.Length > NumberTable.Value(172068) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060493)
                ElseIf TextTable.Value(1970419).Contains(sHeader) And sHeader.Length > NumberTable.Value(172072) Then
                    ' Although this target is the last name in aFields, its list is tested fifth.
                    ' A header whose text also appears in a later list is therefore renamed here,
                    ' and the later branch never sees it.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(415973)
                ElseIf TextTable.Value(2062085).Contains(sHeader) And sHeader.Length > NumberTable.Value(172076) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060510)
                ElseIf TextTable.Value(2062184).Contains(sHeader) And sHeader.Length > NumberTable.Value(172080) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060527)
                ElseIf TextTable.Value(2062235).Contains(sHeader) And sHeader.Length > NumberTable.Value(172084) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060544)
                ElseIf TextTable.Value(2062310).Contains(sHeader) And sHeader.Length > NumberTable.Value(172088) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060561)
                ElseIf TextTable.Value(2062397).Contains(sHeader) And sHeader.Length > NumberTable.Value(172092) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(1176074)
                ElseIf TextTable.Value(2062545).Contains(sHeader) And sHeader.Length > NumberTable.Value(172096) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(1176012)
                ElseIf TextTable.Value(2062727).Contains(sHeader) And sHeader.Length > NumberTable.Value(172100) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060578)
                ElseIf TextTable.Value(2062830).Contains(sHeader) And sHeader.Length > NumberTable.Value(172104) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060595)
                ElseIf TextTable.Value(2062929).Contains(sHeader) And sHeader.Length > NumberTable.Value(172108) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060602)
                ElseIf TextTable.Value(2063028).Contains(sHeader) And sHeader.Length > NumberTable.Value(172112) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(327460)
                ElseIf TextTable.Value(2063109).Contains(sHeader) And sHeader.Length > NumberTable.Value(172116) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(1378171)
                ElseIf TextTable.Value(2063224).Contains(sHeader) And sHeader.Length > NumberTable.Value(172120) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060621)
                ElseIf TextTable.Value(2063392).Contains(sHeader) And sHeader.Length > NumberTable.Value(172124) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(205114)
                ElseIf TextTable.Value(2063598).Contains(sHeader) And sHeader.Length > NumberTable.Value(172128) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060662)
                ElseIf TextTable.Value(2063663).Contains(sHeader) And sHeader.Length > NumberTable.Value(172132) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060679)
                ElseIf TextTable.Value(970425).Contains(sHeader) And sHeader.Length > NumberTable.Value(172136) Then
                    ' This branch, like a few others, tests a list stored well away from its
                    ' neighbours. Its position in the chain, not where the list is stored, decides
                    ' precedence when a header appears in more than one list.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(211059)
                ElseIf TextTable.Value(2063728).Contains(sHeader) And sHeader.Length > NumberTable.Value(172140) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060713)
                ElseIf TextTable.Value(2063811).Contains(sHeader) And sHeader.Length > NumberTable.Value(172144) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060730)
                ElseIf TextTable.Value(2063896).Contains(sHeader) And sHeader.Length > NumberTable.Value(172148) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(327477)
                ElseIf TextTable.Value(2063975).Contains(sHeader) And sHeader.Length > NumberTable.Value(172152) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060747)
                ElseIf TextTable.Value(2064022).Contains(sHeader) And sHeader.Length > NumberTable.Value(172156) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060762)
                ElseIf TextTable.Value(2064087).Contains(sHeader) And sHeader.Length > NumberTable.Value(172160) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060783)
                ElseIf TextTable.Value(2064166).Contains(sHeader) And sHeader.Length > NumberTable.Value(172164) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060812)
                ElseIf TextTable.Value(2064245).Contains(sHeader) And sHeader.Length > NumberTable.Value(172168) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060835)
                ElseIf TextTable.Value(2064308).Contains(sHeader) And sHeader.Length > NumberTable.Value(172172) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060854)
                ElseIf TextTable.Value(2064371).Contains(sHeader) And sHeader.Length > NumberTable.Value(172176) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060873)
                ElseIf TextTable.Value(2064456).Contains(sHeader) And sHeader.Length > NumberTable.Value(172180) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060890)
                ElseIf TextTable.Value(2064507).Contains(sHeader) And sHeader.Length > NumberTable.Value(172184) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060907)
                ElseIf TextTable.Value(2064552).Contains(sHeader) And sHeader.Length > NumberTable.Value(172188) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060922)
                ElseIf TextTable.Value(2064627).Contains(sHeader) And sHeader.Length > NumberTable.Value(172192) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060943)
                ElseIf TextTable.Value(2064702).Contains(sHeader) And sHeader.Length > NumberTable.Value(172196) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060964)
                ElseIf TextTable.Value(2064777).Contains(sHeader) And sHeader.Length > NumberTable.Value(172200) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2060985)
                ElseIf TextTable.Value(2064852).Contains(sHeader) And sHeader.Length > NumberTable.Value(172204) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061006)
                ElseIf TextTable.Value(2064927).Contains(sHeader) And sHeader.Length > NumberTable.Value(172208) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061027)
                ElseIf TextTable.Value(2065002).Contains(sHeader) And sHeader.Length > NumberTable.Value(172212) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061048)
                ElseIf TextTable.Value(2065109).Contains(sHeader) And sHeader.Length > NumberTable.Value(172216) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061065)
                ElseIf TextTable.Value(2065208).Contains(sHeader) And sHeader.Length > NumberTable.Value(172220) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061082)
                ElseIf TextTable.Value(2065311).Contains(sHeader) And sHeader.Length > NumberTable.Value(172224) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061099)
                ElseIf TextTable.Value(2065418).Contains(sHeader) And sHeader.Length > NumberTable.Value(172228) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061116)
                ElseIf TextTable.Value(2065511).Contains(sHeader) And sHeader.Length > NumberTable.Value(172232) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061141)
                ElseIf TextTable.Value(2065612).Contains(sHeader) And sHeader.Length > NumberTable.Value(172236) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061170)
                ElseIf TextTable.Value(2065709).Contains(sHeader) And sHeader.Length > NumberTable.Value(172240) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061199)
                ElseIf TextTable.Value(2065786).Contains(sHeader) And sHeader.Length > NumberTable.Value(172244) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061226)
                ElseIf TextTable.Value(2065867).Contains(sHeader) And sHeader.Length > NumberTable.Value(172248) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061255)
                ElseIf TextTable.Value(2065942).Contains(sHeader) And sHeader.Length > NumberTable.Value(172252) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061284)
                ElseIf TextTable.Value(2066005).Contains(sHeader) And sHeader.Length > NumberTable.Value(172256) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061313)
                ElseIf TextTable.Value(2066076).Contains(sHeader) And sHeader.Length > NumberTable.Value(172260) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061342)
                ElseIf TextTable.Value(2066167).Contains(sHeader) And sHeader.Length > NumberTable.Value(172264) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061369)
                ElseIf TextTable.Value(2066234).Contains(sHeader) And sHeader.Length > NumberTable.Value(172268) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061396)
                ElseIf TextTable.Value(2066355).Contains(sHeader) And sHeader.Length > NumberTable.Value(172272) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061423)
                ElseIf TextTable.Value(2066448).Contains(sHeader) And sHeader.Length > NumberTable.Value(172276) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061450)
                ElseIf TextTable.Value(2066626).Contains(sHeader) And sHeader.Length > NumberTable.Value(172280) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061475)
                ElseIf TextTable.Value(2066709).Contains(sHeader) And sHeader.Length > NumberTable.Value(172284) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061502)
                ElseIf TextTable.Value(2066792).Contains(sHeader) And sHeader.Length > NumberTable.Value(172288) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061529)
                ElseIf TextTable.Value(2066919).Contains(sHeader) And sHeader.Length > NumberTable.Value(172292) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061546)
                ElseIf TextTable.Value(2067115).Contains(sHeader) And sHeader.Length > NumberTable.Value(172296) Then
                    ' Here the chain tests a target that sits near the end of aFields before one
                    ' that sits earlier in aFields. Rename precedence and insert column order are
                    ' independent of each other.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061667)
                ElseIf TextTable.Value(2067441).Contains(sHeader) And sHeader.Length > NumberTable.Value(172300) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(295475)
                ElseIf TextTable.Value(2067548).Contains(sHeader) And sHeader.Length > NumberTable.Value(172304) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061563)
                ElseIf TextTable.Value(2067637).Contains(sHeader) And sHeader.Length > NumberTable.Value(172308) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(84142)
                ElseIf TextTable.Value(2067726).Contains(sHeader) And sHeader.Length > NumberTable.Value(172312) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061604)
                ElseIf TextTable.Value(2067775).Contains(sHeader) And sHeader.Length > NumberTable.Value(172316) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061621)
                ElseIf TextTable.Value(2067804).Contains(sHeader) And sHeader.Length > NumberTable.Value(172320) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(2061642)
                ElseIf TextTable.Value(2067837).Contains(sHeader) And sHeader.Length > NumberTable.Value(172324) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(367306)
                ElseIf TextTable.Value(2067914).Contains(sHeader) And sHeader.Length > NumberTable.Value(172328) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(205386)
                ElseIf TextTable.Value(2013599).Contains(sHeader) And sHeader.Length > NumberTable.Value(172332) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(176086)
                ElseIf TextTable.Value(2013662).Contains(sHeader) And sHeader.Length > NumberTable.Value(172336) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(176105)
                ElseIf TextTable.Value(2013725).Contains(sHeader) And sHeader.Length > NumberTable.Value(172340) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(176124)
                ElseIf TextTable.Value(2013788).Contains(sHeader) And sHeader.Length > NumberTable.Value(172344) Then
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(176143)
                ElseIf TextTable.Value(2013851).Contains(sHeader) And sHeader.Length > NumberTable.Value(172348) Then
                    ' If this last test also fails, the column keeps its pasted name. No later
                    ' step reads such a column, because the add, value and concat loops all walk
                    ' aFields by name, not the table's columns. Its cells never reach the insert
                    ' or the check query.
                    dtPaste.Columns(iCol).ColumnName = TextTable.Value(176162)
                End If
            Next
            'Add unincluded columns
            For iCol = NumberTable.Value(172356) To aFields.Length - NumberTable.Value(172360) Step NumberTable.Value(172368)
                ' Every name in aFields gets a column here, so the per-row code can index cells by
                ' field name without failing. A column added after the rows exist holds DBNull in
                ' every row, and DBNull's ToString gives an empty string. That is how absent
                ' fields flow into the insert as blanks.
                If dtPaste.Columns.IndexOf(aFields(iCol)) = NumberTable.Value(172364) Then dtPaste.Columns.Add(aFields(iCol))
            Next
            ' After the add loop, this tests whether a column named as the first field now exists.
            ' IndexOf returns a negative value for a missing name. This Exit Sub is inside the
            ' Try, so the Catch is not involved and the clipboard stays as it was.
            If dtPaste.Columns.IndexOf(TextTable.Value(83541)) = NumberTable.Value(172372) Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(TextTable.Value(2067989), TextTable.Value(2060448), NumberTable.Value(172376), NumberTable.Value(172380), String.Empty, msgColor, TextTable.Value(16354))
                Exit Sub
            End If
            ' Fixed opening text for the insert script. Each pasted row appends its own block
            ' after it.
            sInsertSql = TextTable.Value(177927)
            sInsertSql = sInsertSql & TextTable.Value(2068181)
            sInsertSql = sInsertSql & TextTable.Value(2068337)
            ' The check query starts as fixed text, and the loop below appends one value per
            ' pasted row.
            sCheckSql = TextTable.Value(2072603)

            ' One block per pasted row, from the stored starting row to the last row. Each block
            ' carries its own copy of the column list followed by its values.
            For iRow = NumberTable.Value(172384) To dtPaste.Rows.Count - NumberTable.Value(172388) Step NumberTable.Value(173872)
                ' Each row's block opens with the same fixed text, so the insert script holds one
                ' repeated statement shape per pasted row.
                sInsertSql = sInsertSql & TextTable.Value(2072785)
                'Headers
                For iCol = NumberTable.Value(172392) To aFields.Length - NumberTable.Value(172396) Step NumberTable.Value(172400)
                    sInsertSql = sInsertSql & aFields(iCol).ToString().Trim() & TextTable.Value(94134)
                Next
                ' Mid keeps all but the stored count of trailing characters. This drops the
                ' separator left after the last column name before the closing text is added.
                sInsertSql = Mid(sInsertSql, NumberTable.Value(172404), Len(sInsertSql) - NumberTable.Value(172408)) & TextTable.Value(179577)
                'Values
                For iCol = NumberTable.Value(172412) To aFields.Length - NumberTable.Value(172416) Step NumberTable.Value(173860)
                    ' Only one field's value goes into the check query: the name also set first in
                    ' aFields. It is taken raw and trimmed, and no special-field block below
                    ' rewrites that field. The length used comes from one fixed aLengths slot, not
                    ' from aLengths(iCol).
                    If Operators.CompareString(aFields(iCol), TextTable.Value(83541), NumberTable.Value(172420) <> 0) = NumberTable.Value(172424) Then sCheckSql = sCheckSql & TextTable.Value(16747) & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), aLengths(NumberTable.Value(172428)), String.Empty) & TextTable.Value(90571)
                    'special fields
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060527), NumberTable.Value(172432) <> 0) = NumberTable.Value(172436) Then
                        ' A cell in a column added blank reads as DBNull, whose ToString is empty.
                        ' So an absent field goes through the same list tests as a pasted blank.
                        sValue1 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        ' The If operator picks one of two stored numbers, and the branch runs
                        ' only when that number's low byte (And &HFF) is not zero. For example, a
                        ' chosen value of 256 would skip the branch even when the tests match, and
                        ' 1 would take it. Each list here ends with the very code it writes, so a
                        ' cell that already holds the code maps to itself.
                        If (If(Operators.CompareString(sValue1, TextTable.Value(2072840), NumberTable.Value(172440) <> 0) = NumberTable.Value(172444) OrElse
                               Operators.CompareString(sValue1, TextTable.Value(2072871), NumberTable.Value(172448) <> 0) = NumberTable.Value(172452) OrElse
                               Operators.CompareString(sValue1, TextTable.Value(2072900), NumberTable.Value(172456) <> 0) = NumberTable.Value(172460) OrElse
                               Operators.CompareString(sValue1, TextTable.Value(602450), NumberTable.Value(172464) <> 0) = NumberTable.Value(172468) OrElse
                               Operators.CompareString(sValue1, TextTable.Value(697204), NumberTable.Value(172472) <> 0) = NumberTable.Value(172476) OrElse
                               Operators.CompareString(sValue1, TextTable.Value(11072), NumberTable.Value(172480) <> 0) = NumberTable.Value(172484),
                               NumberTable.Value(172492), NumberTable.Value(172488)) And &HFF) <> 0 Then
                            ' Writing into dtPaste changes the value the concat step reads later
                            ' in this same iteration. Nothing else reads this cell again, because
                            ' each field is visited once per row.
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue1, TextTable.Value(2072919), NumberTable.Value(172496) <> 0) = NumberTable.Value(172500) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2072944), NumberTable.Value(172504) <> 0) = NumberTable.Value(172508) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(156584), NumberTable.Value(172512) <> 0) = NumberTable.Value(172516) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(11075), NumberTable.Value(172520) <> 0) = NumberTable.Value(172524),
                                   NumberTable.Value(172532), NumberTable.Value(172528)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue1, TextTable.Value(2072953), NumberTable.Value(172536) <> 0) = NumberTable.Value(172540) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2072960), NumberTable.Value(172544) <> 0) = NumberTable.Value(172548) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(11078), NumberTable.Value(172552) <> 0) = NumberTable.Value(172556),
                                   NumberTable.Value(172564), NumberTable.Value(172560)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        ElseIf (If(Operators.CompareString(sValue1, TextTable.Value(2072963), NumberTable.Value(172568) <> 0) = NumberTable.Value(172572) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073006), NumberTable.Value(172576) <> 0) = NumberTable.Value(172580) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(981332), NumberTable.Value(172584) <> 0) = NumberTable.Value(172588) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(602487), NumberTable.Value(172592) <> 0) = NumberTable.Value(172596) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073047), NumberTable.Value(172600) <> 0) = NumberTable.Value(172604) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(729667), NumberTable.Value(172608) <> 0) = NumberTable.Value(172612) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(11081), NumberTable.Value(172616) <> 0) = NumberTable.Value(172620),
                                   NumberTable.Value(172628), NumberTable.Value(172624)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11081)
                        ElseIf (If(Operators.CompareString(sValue1, TextTable.Value(2073052), NumberTable.Value(172632) <> 0) = NumberTable.Value(172636) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(509560), NumberTable.Value(172640) <> 0) = NumberTable.Value(172644) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073069), NumberTable.Value(172648) <> 0) = NumberTable.Value(172652) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(156750), NumberTable.Value(172656) <> 0) = NumberTable.Value(172660) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(11084), NumberTable.Value(172664) <> 0) = NumberTable.Value(172668),
                                   NumberTable.Value(172676), NumberTable.Value(172672)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11084)
                        ElseIf (If(Operators.CompareString(sValue1, TextTable.Value(2073078), NumberTable.Value(172680) <> 0) = NumberTable.Value(172684) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073095), NumberTable.Value(172688) <> 0) = NumberTable.Value(172692) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073110), NumberTable.Value(172696) <> 0) = NumberTable.Value(172700) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(2073119), NumberTable.Value(172704) <> 0) = NumberTable.Value(172708) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(509575), NumberTable.Value(172712) <> 0) = NumberTable.Value(172716) OrElse
                                   Operators.CompareString(sValue1, TextTable.Value(121153), NumberTable.Value(172720) <> 0) = NumberTable.Value(172724),
                                   NumberTable.Value(172732), NumberTable.Value(172728)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(121153)
                        Else
                            ' Anything outside the six lists is cleared, and an empty cell then
                            ' follows the blank handling of its format branch in the concat step.
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty
                        End If
                    End If
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060544), NumberTable.Value(172736) <> 0) = NumberTable.Value(172740) Then
                        sValue2 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        ' This block joins two <> tests with AndAlso instead of listing = tests
                        ' with OrElse. The second branch wraps its pair in Not. Whether a branch
                        ' fires therefore depends on the stored numbers on both sides of each
                        ' comparison and in the If together. Read the whole expression before
                        ' changing any one of those numbers.
                        If (If(Operators.CompareString(sValue2, TextTable.Value(2073124), NumberTable.Value(172744) <> 0) <> NumberTable.Value(172748) AndAlso
                               Operators.CompareString(sValue2, TextTable.Value(11069), NumberTable.Value(172752) <> 0) <> NumberTable.Value(172756),
                               NumberTable.Value(172760), NumberTable.Value(172764)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11069)
                        ElseIf (If(Not (Operators.CompareString(sValue2, TextTable.Value(2073131), NumberTable.Value(172768) <> 0) <> NumberTable.Value(172772) AndAlso
                                        Operators.CompareString(sValue2, TextTable.Value(11072), NumberTable.Value(172776) <> 0) <> NumberTable.Value(172780)),
                                   NumberTable.Value(172788), NumberTable.Value(172784)) And &HFF) <> 0 Then
                            ' Each pair here pairs one stored spelling with the code the branch
                            ' writes. So, as in the previous block, a cell that already holds a
                            ' code can map back to itself.
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue2, TextTable.Value(2073160), NumberTable.Value(172792) <> 0) <> NumberTable.Value(172796) AndAlso
                                   Operators.CompareString(sValue2, TextTable.Value(11075), NumberTable.Value(172800) <> 0) <> NumberTable.Value(172804),
                                   NumberTable.Value(172808), NumberTable.Value(172812)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue2, TextTable.Value(2073189), NumberTable.Value(172816) <> 0) <> NumberTable.Value(172820) AndAlso
                                   Operators.CompareString(sValue2, TextTable.Value(11078), NumberTable.Value(172824) <> 0) <> NumberTable.Value(172828),
                                   NumberTable.Value(172832), NumberTable.Value(172836)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        ElseIf (If(Operators.CompareString(sValue2, TextTable.Value(2073224), NumberTable.Value(172840) <> 0) <> NumberTable.Value(172844) AndAlso
                                   Operators.CompareString(sValue2, TextTable.Value(11081), NumberTable.Value(172848) <> 0) <> NumberTable.Value(172852),
                                   NumberTable.Value(172856), NumberTable.Value(172860)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11081)
                        ElseIf (If(Operators.CompareString(sValue2, TextTable.Value(2073251), NumberTable.Value(172864) <> 0) <> NumberTable.Value(172868) AndAlso
                                   Operators.CompareString(sValue2, TextTable.Value(11084), NumberTable.Value(172872) <> 0) <> NumberTable.Value(172876),
                                   NumberTable.Value(172880), NumberTable.Value(172884)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11084)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060621), NumberTable.Value(172888) <> 0) = NumberTable.Value(172892) Then
                        ' This field and the next also remove every occurrence of the stored text
                        ' before matching, the same text stripped from headers. They share their
                        ' first two lists of spellings.
                        sValue3 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim().Replace(TextTable.Value(10131), String.Empty)
                        ' The removal of the stored text happens before the match, so a cell that
                        ' contains that text anywhere is compared without it. The first two
                        ' branches use the AndAlso form, while the third uses the OrElse list
                        ' form, so the two kinds of test sit in one chain.
                        If (If(Operators.CompareString(sValue3, TextTable.Value(1183812), NumberTable.Value(172896) <> 0) <> NumberTable.Value(172900) AndAlso
                               Operators.CompareString(sValue3, TextTable.Value(11072), NumberTable.Value(172904) <> 0) <> NumberTable.Value(172908),
                               NumberTable.Value(172912), NumberTable.Value(172916)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Not (Operators.CompareString(sValue3, TextTable.Value(1183827), NumberTable.Value(172920) <> 0) <> NumberTable.Value(172924) AndAlso
                                        Operators.CompareString(sValue3, TextTable.Value(11075), NumberTable.Value(172928) <> 0) <> NumberTable.Value(172932)),
                                   NumberTable.Value(172940), NumberTable.Value(172936)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue3, TextTable.Value(2073278), NumberTable.Value(172944) <> 0) = NumberTable.Value(172948) OrElse
                                   Operators.CompareString(sValue3, TextTable.Value(2073307), NumberTable.Value(172952) <> 0) = NumberTable.Value(172956) OrElse
                                   Operators.CompareString(sValue3, TextTable.Value(2073334), NumberTable.Value(172960) <> 0) = NumberTable.Value(172964) OrElse
                                   Operators.CompareString(sValue3, TextTable.Value(1183911), NumberTable.Value(172968) <> 0) = NumberTable.Value(172972) OrElse
                                   Operators.CompareString(sValue3, TextTable.Value(11078), NumberTable.Value(172976) <> 0) = NumberTable.Value(172980),
                                   NumberTable.Value(172988), NumberTable.Value(172984)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    ' This block repeats the previous block's first two pairs, but its third list
                    ' holds different spellings. The two fields therefore accept different words
                    ' for the code written in that branch.
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060561), NumberTable.Value(172992) <> 0) = NumberTable.Value(172996) Then
                        sValue4 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim().Replace(TextTable.Value(10131), String.Empty)
                        If (If(Operators.CompareString(sValue4, TextTable.Value(1183812), NumberTable.Value(173000) <> 0) <> NumberTable.Value(173004) AndAlso
                               Operators.CompareString(sValue4, TextTable.Value(11072), NumberTable.Value(173008) <> 0) <> NumberTable.Value(173012),
                               NumberTable.Value(173016), NumberTable.Value(173020)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Not (Operators.CompareString(sValue4, TextTable.Value(1183827), NumberTable.Value(173024) <> 0) <> NumberTable.Value(173028) AndAlso
                                        Operators.CompareString(sValue4, TextTable.Value(11075), NumberTable.Value(173032) <> 0) <> NumberTable.Value(173036)),
                                   NumberTable.Value(173044), NumberTable.Value(173040)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue4, TextTable.Value(2073349), NumberTable.Value(173048) <> 0) = NumberTable.Value(173052) OrElse
                                   Operators.CompareString(sValue4, TextTable.Value(2073382), NumberTable.Value(173056) <> 0) = NumberTable.Value(173060) OrElse
                                   Operators.CompareString(sValue4, TextTable.Value(2073413), NumberTable.Value(173064) <> 0) = NumberTable.Value(173068) OrElse
                                   Operators.CompareString(sValue4, TextTable.Value(2073442), NumberTable.Value(173072) <> 0) = NumberTable.Value(173076) OrElse
                                   Operators.CompareString(sValue4, TextTable.Value(2073461), NumberTable.Value(173080) <> 0) = NumberTable.Value(173084) OrElse
                                   Operators.CompareString(sValue4, TextTable.Value(11078), NumberTable.Value(173088) <> 0) = NumberTable.Value(173092),
                                   NumberTable.Value(173100), NumberTable.Value(173096)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    ' The copy lets the long account test read one local variable. The cell itself
                    ' is still read and written through aFields(iCol).
                    sFieldName = aFields(iCol)
                    ' Fields in this list go through CO_PrepAccount. A DBNull cell, such as one in
                    ' a column added above, is passed as an empty string.
                    If (If(Operators.CompareString(sFieldName, TextTable.Value(2061502), NumberTable.Value(173104) <> 0) = NumberTable.Value(173108) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061396), NumberTable.Value(173112) <> 0) = NumberTable.Value(173116) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061170), NumberTable.Value(173120) <> 0) = NumberTable.Value(173124) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061342), NumberTable.Value(173128) <> 0) = NumberTable.Value(173132) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061313), NumberTable.Value(173136) <> 0) = NumberTable.Value(173140) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061284), NumberTable.Value(173144) <> 0) = NumberTable.Value(173148) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061116), NumberTable.Value(173152) <> 0) = NumberTable.Value(173156) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061141), NumberTable.Value(173160) <> 0) = NumberTable.Value(173164) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061475), NumberTable.Value(173168) <> 0) = NumberTable.Value(173172) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061226), NumberTable.Value(173176) <> 0) = NumberTable.Value(173180) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061255), NumberTable.Value(173184) <> 0) = NumberTable.Value(173188) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061199), NumberTable.Value(173192) <> 0) = NumberTable.Value(173196) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061369), NumberTable.Value(173200) <> 0) = NumberTable.Value(173204) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061423), NumberTable.Value(173208) <> 0) = NumberTable.Value(173212) OrElse
                           Operators.CompareString(sFieldName, TextTable.Value(2061450), NumberTable.Value(173216) <> 0) = NumberTable.Value(173220),
                           NumberTable.Value(173228), NumberTable.Value(173224)) And &HFF) <> 0 Then
                        ' IIf evaluates both arms, but only the chosen one is passed to CStr.
                        ' Returning String.Empty for a DBNull cell keeps CStr from receiving
                        ' DBNull, which would throw. The result of CO_PrepAccount replaces the
                        ' cell, so the concat step formats the prepared text, not the pasted one.
                        dtPaste.Rows(iRow)(aFields(iCol)) = CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(CStr(IIf(IsDBNull(dtPaste.Rows(iRow)(aFields(iCol))), String.Empty, dtPaste.Rows(iRow)(aFields(iCol)))), String.Empty)
                    End If
                    ' Maps the accepted spellings for this field to one of four stored codes, and
                    ' clears anything else.
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060907), NumberTable.Value(173232) <> 0) = NumberTable.Value(173236) Then
                        ' Besides spellings, the first list holds one of the stored aTypes tags as
                        ' a value, so a cell carrying that exact text is mapped to the first code.
                        sValue5 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        If (If(Operators.CompareString(sValue5, TextTable.Value(400090), NumberTable.Value(173240) <> 0) = NumberTable.Value(173244) OrElse
                               Operators.CompareString(sValue5, TextTable.Value(2073478), NumberTable.Value(173248) <> 0) = NumberTable.Value(173252) OrElse
                               Operators.CompareString(sValue5, TextTable.Value(156774), NumberTable.Value(173256) <> 0) = NumberTable.Value(173260) OrElse
                               Operators.CompareString(sValue5, TextTable.Value(11072), NumberTable.Value(173264) <> 0) = NumberTable.Value(173268),
                               NumberTable.Value(173276), NumberTable.Value(173272)) And &HFF) <> 0 Then
                            ' As in the earlier blocks, the value written is the last item tested
                            ' in its own list, so running a prepared value through the block again
                            ' leaves it unchanged.
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue5, TextTable.Value(434116), NumberTable.Value(173280) <> 0) <> NumberTable.Value(173284) AndAlso
                                   Operators.CompareString(sValue5, TextTable.Value(11075), NumberTable.Value(173288) <> 0) <> NumberTable.Value(173292),
                                   NumberTable.Value(173296), NumberTable.Value(173300)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue5, TextTable.Value(729820), NumberTable.Value(173304) <> 0) <> NumberTable.Value(173308) AndAlso
                                   Operators.CompareString(sValue5, TextTable.Value(11078), NumberTable.Value(173312) <> 0) <> NumberTable.Value(173316),
                                   NumberTable.Value(173320), NumberTable.Value(173324)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        ElseIf (If(Operators.CompareString(sValue5, TextTable.Value(602238), NumberTable.Value(173328) <> 0) <> NumberTable.Value(173332) AndAlso
                                   Operators.CompareString(sValue5, TextTable.Value(11081), NumberTable.Value(173336) <> 0) <> NumberTable.Value(173340),
                                   NumberTable.Value(173344), NumberTable.Value(173348)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11081)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    ' Maps the accepted spellings for this field to one of three stored codes, and
                    ' clears anything else.
                    If Operators.CompareString(aFields(iCol), TextTable.Value(327477), NumberTable.Value(173352) <> 0) = NumberTable.Value(173356) Then
                        ' The first branch uses the AndAlso pair form with a spelling also found
                        ' in the previous block's first list. The other two branches use OrElse
                        ' lists of four spellings plus their own code.
                        sValue6 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        If (If(Operators.CompareString(sValue6, TextTable.Value(400090), NumberTable.Value(173360) <> 0) <> NumberTable.Value(173364) AndAlso
                               Operators.CompareString(sValue6, TextTable.Value(11072), NumberTable.Value(173368) <> 0) <> NumberTable.Value(173372),
                               NumberTable.Value(173376), NumberTable.Value(173380)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue6, TextTable.Value(2073491), NumberTable.Value(173384) <> 0) = NumberTable.Value(173388) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(2073518), NumberTable.Value(173392) <> 0) = NumberTable.Value(173396) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(2073531), NumberTable.Value(173400) <> 0) = NumberTable.Value(173404) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(2073546), NumberTable.Value(173408) <> 0) = NumberTable.Value(173412) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(11075), NumberTable.Value(173416) <> 0) = NumberTable.Value(173420),
                                   NumberTable.Value(173428), NumberTable.Value(173424)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11075)
                        ElseIf (If(Operators.CompareString(sValue6, TextTable.Value(2073575), NumberTable.Value(173432) <> 0) = NumberTable.Value(173436) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(327753), NumberTable.Value(173440) <> 0) = NumberTable.Value(173444) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(2073596), NumberTable.Value(173448) <> 0) = NumberTable.Value(173452) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(2073605), NumberTable.Value(173456) <> 0) = NumberTable.Value(173460) OrElse
                                   Operators.CompareString(sValue6, TextTable.Value(11078), NumberTable.Value(173464) <> 0) = NumberTable.Value(173468),
                                   NumberTable.Value(173476), NumberTable.Value(173472)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11078)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    ' This block and the two after it share several spellings. Each maps to one of
                    ' two stored codes and clears anything else.
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2060873), NumberTable.Value(173480) <> 0) = NumberTable.Value(173484) Then
                        sValue7 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        If (If(Operators.CompareString(sValue7, TextTable.Value(509802), NumberTable.Value(173488) <> 0) = NumberTable.Value(173492) OrElse
                               Operators.CompareString(sValue7, TextTable.Value(102586), NumberTable.Value(173496) <> 0) = NumberTable.Value(173500) OrElse
                               Operators.CompareString(sValue7, TextTable.Value(509585), NumberTable.Value(173504) <> 0) = NumberTable.Value(173508) OrElse
                               Operators.CompareString(sValue7, TextTable.Value(667799), NumberTable.Value(173512) <> 0) = NumberTable.Value(173516) OrElse
                               Operators.CompareString(sValue7, TextTable.Value(2073628), NumberTable.Value(173520) <> 0) = NumberTable.Value(173524) OrElse
                               Operators.CompareString(sValue7, TextTable.Value(11072), NumberTable.Value(173528) <> 0) = NumberTable.Value(173532),
                               NumberTable.Value(173540), NumberTable.Value(173536)) And &HFF) <> 0 Then
                            ' These three blocks each write one of two codes. The first code is
                            ' shared with the earlier blocks, and the second is the same code the
                            ' second-field block writes for its first pair.
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue7, TextTable.Value(2073643), NumberTable.Value(173544) <> 0) = NumberTable.Value(173548) OrElse
                                   Operators.CompareString(sValue7, TextTable.Value(148417), NumberTable.Value(173552) <> 0) = NumberTable.Value(173556) OrElse
                                   Operators.CompareString(sValue7, TextTable.Value(156774), NumberTable.Value(173560) <> 0) = NumberTable.Value(173564) OrElse
                                   Operators.CompareString(sValue7, TextTable.Value(2073656), NumberTable.Value(173568) <> 0) = NumberTable.Value(173572) OrElse
                                   Operators.CompareString(sValue7, TextTable.Value(2073671), NumberTable.Value(173576) <> 0) = NumberTable.Value(173580) OrElse
                                   Operators.CompareString(sValue7, TextTable.Value(11069), NumberTable.Value(173584) <> 0) = NumberTable.Value(173588),
                                   NumberTable.Value(173596), NumberTable.Value(173592)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11069)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    If Operators.CompareString(aFields(iCol), TextTable.Value(415973), NumberTable.Value(173600) <> 0) = NumberTable.Value(173604) Then
                        ' The first list includes the stored text that is also this field's name
                        ' in aFields, and spellings shared with the previous block. The second
                        ' list adds two spellings that the previous block does not accept.
                        sValue8 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        If (If(Operators.CompareString(sValue8, TextTable.Value(102586), NumberTable.Value(173608) <> 0) = NumberTable.Value(173612) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(509585), NumberTable.Value(173616) <> 0) = NumberTable.Value(173620) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(667799), NumberTable.Value(173624) <> 0) = NumberTable.Value(173628) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(2073628), NumberTable.Value(173632) <> 0) = NumberTable.Value(173636) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(415973), NumberTable.Value(173640) <> 0) = NumberTable.Value(173644) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(602061), NumberTable.Value(173648) <> 0) = NumberTable.Value(173652) OrElse
                               Operators.CompareString(sValue8, TextTable.Value(11072), NumberTable.Value(173656) <> 0) = NumberTable.Value(173660),
                               NumberTable.Value(173668), NumberTable.Value(173664)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue8, TextTable.Value(148417), NumberTable.Value(173672) <> 0) = NumberTable.Value(173676) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(156774), NumberTable.Value(173680) <> 0) = NumberTable.Value(173684) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(2073656), NumberTable.Value(173688) <> 0) = NumberTable.Value(173692) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(2073671), NumberTable.Value(173696) <> 0) = NumberTable.Value(173700) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(327717), NumberTable.Value(173704) <> 0) = NumberTable.Value(173708) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(434116), NumberTable.Value(173712) <> 0) = NumberTable.Value(173716) OrElse
                                   Operators.CompareString(sValue8, TextTable.Value(11069), NumberTable.Value(173720) <> 0) = NumberTable.Value(173724),
                                   NumberTable.Value(173732), NumberTable.Value(173728)) And &HFF) <> 0 Then
                            ' Anything that reaches neither list is cleared here. Unlike the next
                            ' block, no test in this block compares against an empty string.
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11069)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    If Operators.CompareString(aFields(iCol), TextTable.Value(2061642), NumberTable.Value(173736) <> 0) = NumberTable.Value(173740) Then
                        ' The first list of this block is shorter than in the two blocks before
                        ' it: it keeps two shared spellings and the first code. The second list
                        ' keeps two shared spellings and the second code.
                        sValue9 = dtPaste.Rows(iRow)(aFields(iCol)).ToString().ToUpper().Trim()
                        ' The last test of the second list compares with an empty string. So a
                        ' blank cell can take that list's code here instead of being cleared.
                        If (If(Operators.CompareString(sValue9, TextTable.Value(102586), NumberTable.Value(173744) <> 0) = NumberTable.Value(173748) OrElse
                               Operators.CompareString(sValue9, TextTable.Value(509585), NumberTable.Value(173752) <> 0) = NumberTable.Value(173756) OrElse
                               Operators.CompareString(sValue9, TextTable.Value(11072), NumberTable.Value(173760) <> 0) = NumberTable.Value(173764),
                               NumberTable.Value(173772), NumberTable.Value(173768)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11072)
                        ElseIf (If(Operators.CompareString(sValue9, TextTable.Value(148417), NumberTable.Value(173776) <> 0) = NumberTable.Value(173780) OrElse
                                   Operators.CompareString(sValue9, TextTable.Value(156774), NumberTable.Value(173784) <> 0) = NumberTable.Value(173788) OrElse
                                   Operators.CompareString(sValue9, TextTable.Value(11069), NumberTable.Value(173792) <> 0) = NumberTable.Value(173796) OrElse
                                   Operators.CompareString(sValue9, String.Empty, NumberTable.Value(173800) <> 0) = NumberTable.Value(173804),
                                   NumberTable.Value(173812), NumberTable.Value(173808)) And &HFF) <> 0 Then
                            dtPaste.Rows(iRow)(aFields(iCol)) = TextTable.Value(11069)
                        Else
                            dtPaste.Rows(iRow)(aFields(iCol)) = String.Empty 'Set empty
                        End If
                    End If
                    'concat fields
                    If Operators.CompareString(aTypes(iCol), TextTable.Value(156774), NumberTable.Value(173816) <> 0) = NumberTable.Value(173820) Then
                        ' This branch passes the stored default text and one fixed stored number
                        ' to CO_PrepAmount in place of aLengths(iCol). Because every operand is a
                        ' String, + concatenates here just as & does in the other branches.
                        sInsertSql = CStr(sInsertSql + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), TextTable.Value(119362), NumberTable.Value(173824)) + TextTable.Value(94134))
                    ElseIf Operators.CompareString(aTypes(iCol), TextTable.Value(156584), NumberTable.Value(173828) <> 0) = NumberTable.Value(173832) Then
                        ' Only this branch wraps the value in the stored text on both sides, and
                        ' only when the trimmed cell is not empty; an empty cell takes the default
                        ' text alone. The tag tested here is not one of those assigned in aTypes
                        ' above, so no field from that table reaches this branch.
                        sInsertSql = sInsertSql & If(Operators.CompareString(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), String.Empty, NumberTable.Value(173836) <> 0) = NumberTable.Value(173840), TextTable.Value(119362), TextTable.Value(179600) & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), TextTable.Value(104343)) & TextTable.Value(179639)) & TextTable.Value(94134)
                    ElseIf Operators.CompareString(aTypes(iCol), TextTable.Value(156750), NumberTable.Value(173844) <> 0) = NumberTable.Value(173848) Then
                        ' Unlike the date and final branches, this branch has no empty-cell test
                        ' of its own. It passes the stored default text to CO_PrepString along
                        ' with the field's length, leaving blank handling to that function.
                        sInsertSql = sInsertSql & CO_advTitaniumGP_tgpFunctions.CO_PrepString(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), aLengths(iCol), TextTable.Value(119362)) & TextTable.Value(94134)
                    Else
                        ' A tag that matches none of the earlier branches lands here. Values are
                        ' quoted around CO_PrepSql with the field's length, and a blank cell takes
                        ' the default text instead.
                        sInsertSql = sInsertSql & If(Operators.CompareString(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), String.Empty, NumberTable.Value(173852) <> 0) = NumberTable.Value(173856), TextTable.Value(119362), TextTable.Value(16747) & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtPaste.Rows(iRow)(aFields(iCol)).ToString().Trim(), aLengths(iCol), String.Empty) & TextTable.Value(16747)) & TextTable.Value(94134)
                    End If
                Next
                ' Drops the separator after the last value and closes this row's block.
                sInsertSql = Mid(sInsertSql, NumberTable.Value(173864), Len(sInsertSql) - NumberTable.Value(173868)) & TextTable.Value(90729)
            Next
            ' Fixed closing text follows the last row's block. It is appended even when the paste
            ' produced no rows.
            sInsertSql = sInsertSql & TextTable.Value(2073690)
            sInsertSql = sInsertSql & TextTable.Value(2116664)
            sInsertSql = sInsertSql & TextTable.Value(197528)
            ' The end test reads the trimmed query, but Substring cuts from the untrimmed string.
            ' Any trailing spaces left by the appended pieces therefore count against the fixed
            ' number of characters removed.
            If Operators.CompareString(Right(sCheckSql.Trim(), NumberTable.Value(173876)), TextTable.Value(80889), NumberTable.Value(173880) <> 0) = NumberTable.Value(173884) Then
                ' Substring keeps the characters from a stored start for the whole length minus a
                ' stored count. For example, with a start of 0 and a count of 1, a 10-character
                ' query keeps its first 9 characters. The cut is applied only when the ending test
                ' above matched.
                sCheckSql = sCheckSql.Substring(NumberTable.Value(173888), sCheckSql.Length - NumberTable.Value(173892))
            End If
            ' The check query is closed with fixed text even when no row value was added to it.
            sCheckSql = sCheckSql & TextTable.Value(79184)
            ' The second connection request passes a flag derived from a different stored number
            ' than the first. cmd takes its connection from the shared CO_sConn field immediately
            ' after, so this call decides which connection object the check and the insert use.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(NumberTable.Value(173896) <> 0)
            ' cmd holds a reference to the object in the shared field. The check, the two fixed
            ' statements and the insert therefore all run on that same connection.
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The shared timeout applies to the check query. The insert sets the same value again
            ' just before it runs.
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            ' Command type and timeout are set once for the check, and the timeout is set again
            ' before the insert.
            cmd.CommandType = CType(NumberTable.Value(173900), System.Data.CommandType)
            ' The finished check text is sent as a single command, with the command type taken
            ' from a stored value.
            cmd.CommandText = sCheckSql
            ' The reader keeps the shared connection busy until it is closed. So it must be closed
            ' before the statements and the insert below run on the same connection.
            reader = cmd.ExecuteReader()
            ' The message starts from stored heading text, and listed rows are added after it.
            sMessage = TextTable.Value(146783)
            ' The count starts from a stored value, and the prompt test below compares the final
            ' count with a different stored number.
            iRecords = NumberTable.Value(173904)
            ' Every row the check returns is counted in iRecords, but only rows before the stored
            ' limit are added to the message. Each listed row takes two columns by fixed index, so
            ' the check query must return at least that many columns. The extra note is appended
            ' once, on the pass where the count equals the stored value.
            Do While reader.Read()
                If iRecords < NumberTable.Value(173908) Then
                    ' Rebuilt on every listed row. Slot order, not statement order, fixes where
                    ' the previous message, the two column values and the two separator texts land
                    ' in the joined string.
                    ReDim aParts(NumberTable.Value(173912) - 1)
                    aParts(NumberTable.Value(173916)) = sMessage
                    ' A DBNull column value reads back as an empty string here, so a row with a
                    ' null column is still listed, with that part blank.
                    aParts(NumberTable.Value(173920)) = reader(NumberTable.Value(173924)).ToString()
                    aParts(NumberTable.Value(173928)) = TextTable.Value(150055)
                    aParts(NumberTable.Value(173932)) = reader(NumberTable.Value(173936)).ToString()
                    aParts(NumberTable.Value(173940)) = TextTable.Value(104571)
                    sMessage = String.Concat(aParts)
                End If
                If iRecords = NumberTable.Value(173944) Then sMessage = sMessage & TextTable.Value(2011751)
                ' The step is a stored value, and the count grows on every row, listed or not.
                iRecords = iRecords + NumberTable.Value(173948)
            Loop
            ' Closing here frees the connection for the commands that follow.
            reader.Close()
            ' The prompt appears only when the check returned at least one row, and it shows the
            ' full count even when the listed rows stop at the limit. An answer matching the
            ' stored result exits before any statement runs, leaving the clipboard as it was.
            If iRecords > NumberTable.Value(173952) Then
                ' The prompt text is joined from five slots: opening text, the total count, more
                ' fixed text, the listed rows, and closing text.
                ReDim aParts(NumberTable.Value(173956) - 1)
                aParts(NumberTable.Value(173960)) = TextTable.Value(2116818)
                aParts(NumberTable.Value(173964)) = iRecords.ToString()
                aParts(NumberTable.Value(173968)) = TextTable.Value(2012058)
                aParts(NumberTable.Value(173972)) = sMessage
                aParts(NumberTable.Value(173976)) = TextTable.Value(131188)
                ' MessageBox buttons, icon and default button all come from stored values. Only
                ' the answer matching the stored result cancels the insert.
                If If(CInt(System.Windows.Forms.MessageBox.Show(String.Concat(aParts), TextTable.Value(2117086), CType(NumberTable.Value(173980), System.Windows.Forms.MessageBoxButtons), CType(NumberTable.Value(173984), System.Windows.Forms.MessageBoxIcon), CType(NumberTable.Value(173988), System.Windows.Forms.MessageBoxDefaultButton))) = NumberTable.Value(173992), 1, 0) = NumberTable.Value(173996) Then Exit Sub
            End If
            ' Two fixed statements run before the insert. The first runs again after it, but only
            ' when the insert returns normally: an exception skips that repeat.
            cmd.CommandText = TextTable.Value(197579)
            ' Both fixed statements run on the connection and command type that were set for the
            ' check. Their results are discarded.
            cmd.ExecuteNonQuery()
            cmd.CommandText = TextTable.Value(197793)
            cmd.ExecuteNonQuery()
            ' Sets the same shared connection again before the insert. CO_sConnOpen is not called
            ' between the check and here.
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The insert's command type comes from its own stored value and may differ from the
            ' check's. The insert text is the whole script, including every row block.
            cmd.CommandType = CType(NumberTable.Value(174000), System.Data.CommandType)
            cmd.CommandText = sInsertSql
            ' The insert script must assign this output parameter. Its value, read as text,
            ' becomes the result message, and an unassigned output reads back as DBNull, which
            ' shows as an empty message. cmd is created fresh on each call, so this Add never
            ' meets a parameter of the same name.
            cmd.Parameters.Add(TextTable.Value(200045), CType(NumberTable.Value(174004), System.Data.SqlDbType), NumberTable.Value(174008))
            ' Direction is set through the indexer by name after Add. Reading the value back later
            ' depends on this direction allowing output.
            cmd.Parameters(TextTable.Value(200045)).Direction = CType(NumberTable.Value(174012), System.Data.ParameterDirection)
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            ' The insert runs as one command, so all row blocks are sent together. Any server
            ' error raises SqlException into the Catch, skipping the repeat statement, the success
            ' message and the clipboard clear.
            cmd.ExecuteNonQuery()
            ' Read after ExecuteNonQuery returns, since output values are only filled once the
            ' command completes.
            sResult = cmd.Parameters(TextTable.Value(200045)).Value.ToString()
            cmd.CommandText = TextTable.Value(197579)
            cmd.ExecuteNonQuery()
            ' Only the trimmed output text is shown, in green, with a caption of its own. When the
            ' script leaves the output unset, the message is empty.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(sResult.Trim(), TextTable.Value(2117139), NumberTable.Value(174016), NumberTable.Value(174020), String.Empty, System.Drawing.Color.LimeGreen, TextTable.Value(16354))
            ' The clipboard is cleared only after the success message. An error or a cancelled
            ' prompt leaves it in place so the same data can be pasted again.
            System.Windows.Forms.Clipboard.Clear()
        Catch ex As Exception
            ' This handler undoes nothing: statements already run on the connection stay run, and
            ' only the exception text is shown.
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, TextTable.Value(2060330), NumberTable.Value(174024), NumberTable.Value(174028), String.Empty, System.Drawing.Color.Red, TextTable.Value(16354))
        End Try
    End Sub

#End Region
End Class
End Namespace
