' Loads one edited window into the designer from the dictionary database, building a designer
' control for each stored field and setting the related buttons. It reads form state (_moduleKey,
' _editedWindowName, _currentObjectName) and leaves early when the window or object name is
' Nothing or empty. Otherwise it runs four queries in order on one SqlCommand: window size, field
' rows, an elastic-window row and a script row. Each reader is closed before the next
' ExecuteReader. The Finally block closes any reader still open and calls SetDesignerState on
' every path, early exits included. Field rows that match a fixed window-and-field list only tick
' CheckBox1 to CheckBox6 and get no designer control.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds each field's daltaDex.advPanel from a factory call, then fills it from the current
    ''' row and lists it in cmbControlName. Any query, cast or factory failure ends the whole load
    ''' in the outer Catch, which reports ex.Message.
    ''' </summary>
    Private Sub LoadControlConfiguration()
        Dim SQLString As String

        ' One command object serves all four queries. Its Connection and CommandType are set again
        ' before the first, second and fourth query; the third keeps what the second left.
        Dim cmd As New SqlClient.SqlCommand
        Dim cmdTemp As New SqlClient.SqlCommand
        Dim cn As New SqlClient.SqlConnection
        Dim dt As New DataTable

        ' Both readers start as Nothing so the Finally block can tell whether a query ever opened
        ' one before closing it.
        Dim dr As SqlDataReader = Nothing
        Dim drTemp As SqlDataReader = Nothing
        ' Holds the panel for the current field row; every branch of the type dispatch below
        ' assigns it, including the unknown-type fallback.
        Dim advControl As daltaDex.advPanel

        ' The screen name keys the field and elastic-window queries; the window name keys the size
        ' and script queries and the built-in field list.
        Dim strScreen_Name As String
        Dim StrTable_Name As String = ""
        Dim strRevision_Control_Name As String = ""
        Dim intRevision_Control_Number As Integer = 0
        Dim intWidth As Integer = 0
        Dim intHeight As Integer = 0
        Dim TopPos As Integer = 0
        Dim LeftPos As Integer = 0
        Dim strLink As String = ""
        ' Gets a value only when the stored position string has exactly five comma-separated
        ' parts.
        Dim conWidth As Integer

        Try
            ' Clearing the list and the auto-position box first keeps items from a previously
            ' loaded object out of this load.
            cmbControlName.Items.Clear()
            chkAutoPosition.Checked = False
            strScreen_Name = _moduleKey

            StrTable_Name = _editedWindowName
            strRevision_Control_Name = _currentObjectName

            ' LoadWindowState and ClearElasticWindow run before the name checks, so even a call
            ' that exits early has reloaded the window state and cleared the elastic window.
            LoadWindowState(strScreen_Name)

            ClearElasticWindow()

            ' Nothing exits with no further change, while an empty window name also deselects
            ' through ApplySelection(False). Either way the Finally block still calls
            ' SetDesignerState.
            If StrTable_Name Is Nothing Then
                Exit Sub
            End If

            If strRevision_Control_Name Is Nothing Then
                Exit Sub
            End If

            If StrTable_Name = "" Then
                ApplySelection(False)
                Exit Sub
            End If

            ' A window with no object selected is deselected, then the tab width display for that
            ' window is refreshed before leaving.
            If StrTable_Name <> "" And strRevision_Control_Name = "" Then
                ApplySelection(False)
                UpdateTabWidthDisplay(StrTable_Name)
                Exit Sub
            End If

            If strRevision_Control_Name = "" Then
                ApplySelection(False)
                Exit Sub
            End If

            ' From here both names are non-empty. The status text is set before any query runs,
            ' and the first tab page takes the object name as its text and name.
            tsStatusBar.Text = StringTable.ReadString(3941820)
            If strRevision_Control_Name <> "" Then
                tabControlDemo.TabPages(0).Text = strRevision_Control_Name
                tabControlDemo.TabPages(0).Name = strRevision_Control_Name
            End If

            ' EnsureConnected runs before DictionaryAddIn.Connection is read, so the command
            ' receives the connection the add-in has prepared.
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text

            ' The window name sits between two StringTable fragments with each single quote
            ' doubled so it stays inside a quoted SQL literal; a name O'Hara becomes O''Hara in
            ' the command text.
            SQLString = StringTable.ReadString(3941883) & StrTable_Name.Replace("'", "''") & StringTable.ReadString(18808)

            cmd.CommandText = SQLString

            dr = cmd.ExecuteReader

            ' Only the first row is read; its value goes through CInt to ApplyWindowSize, and with
            ' no row the size falls back to 330. A DBNull there makes CInt throw into the outer
            ' Catch.
            If dr.Read = True Then
                intRevision_Control_Number = CInt(dr(StringTable.ReadString(11077)))
                ApplyWindowSize(intRevision_Control_Number)
            Else
                ApplyWindowSize(330)
            End If
            ' Selection is cleared and all six boxes are unticked before the field loop, so only
            ' fields matched during this load end up ticked.
            ApplySelection(False)

            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False

            panelDesigner.Enabled = False
            pnlDrawing.BackColor = SystemColors.ButtonFace

            ' SqlClient allows one open reader per connection unless multiple active result sets
            ' are enabled, so this reader must close before the command runs again.
            dr.Close()

            ' The field query is keyed by the screen name, not the window name, and escapes quotes
            ' the same way.
            SQLString = StringTable.ReadString(3942085) & strScreen_Name.Replace("'", "''") & StringTable.ReadString(3952087)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLString
            dr = cmd.ExecuteReader

            ' Each row is one stored field. CInt and CStr on these two columns throw on DBNull,
            ' which ends the load in the outer Catch.
            While dr.Read = True
                Dim intSequence As Integer = CInt(dr(StringTable.ReadString(3952150)))
                ' The long condition below pairs the window name with lists of field names. VB's
                ' And binds tighter than Or, so each clause of the form window = X And (field = A
                ' Or ...) is one alternative. And and Or here do not short-circuit, so every
                ' ReadString call in the condition runs for every row.
                Dim strFieldName As String = CStr(dr(StringTable.ReadString(791171)))

                'fields that belong to the built-in windows are only marked, not rebuilt
                If StrTable_Name = DictionaryAddIn.MessageKey01 And strFieldName = StringTable.ReadString(786901) Or
                    StrTable_Name = DictionaryAddIn.MessageKey48 And (strFieldName = StringTable.ReadString(786975) Or strFieldName = StringTable.ReadString(786992) Or strFieldName = StringTable.ReadString(787007)) Or
                    StrTable_Name = DictionaryAddIn.Choice03 And (strFieldName = StringTable.ReadString(786975) Or strFieldName = StringTable.ReadString(786992) Or strFieldName = StringTable.ReadString(787007)) Or
                    StrTable_Name = DictionaryAddIn.Choice04 And (strFieldName = StringTable.ReadString(786975) Or strFieldName = StringTable.ReadString(786992) Or strFieldName = StringTable.ReadString(787007)) Or
                    StrTable_Name = DictionaryAddIn.Choice05 And (strFieldName = StringTable.ReadString(787041) Or strFieldName = StringTable.ReadString(786992) Or strFieldName = StringTable.ReadString(787058)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleExtraA And strFieldName = StringTable.ReadString(819186) Or
                    StrTable_Name = DictionaryAddIn.Choice06 And strFieldName = StringTable.ReadString(788093) Or
                    StrTable_Name = DictionaryAddIn.MessageKey05 And strFieldName = StringTable.ReadString(787107) Or
                    StrTable_Name = DictionaryAddIn.MessageKey03 And strFieldName = StringTable.ReadString(787107) Or
                    StrTable_Name = DictionaryAddIn.MessageKey02 And (strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(786958)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey40 And strFieldName = StringTable.ReadString(787226) Or
                    StrTable_Name = DictionaryAddIn.MessageKey04 And (strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(3407029)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey39 And strFieldName = StringTable.ReadString(787241) Or
                    StrTable_Name = DictionaryAddIn.MessageKey41 And strFieldName = StringTable.ReadString(787258) Or
                    StrTable_Name = DictionaryAddIn.MessageKey42 And (strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787307) Or strFieldName = StringTable.ReadString(787324)) Or
                    (StrTable_Name = DictionaryAddIn.ScreenTitleExtraB And (strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358) Or strFieldName = StringTable.ReadString(787307))) Or
                    StrTable_Name = DictionaryAddIn.Choice14 And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787392) Or strFieldName = StringTable.ReadString(787107)) Or
                    StrTable_Name = DictionaryAddIn.Choice16 And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787392) Or strFieldName = StringTable.ReadString(787107)) Or
                    StrTable_Name = DictionaryAddIn.Choice15 And (strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(787409) Or strFieldName = StringTable.ReadString(787426)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey23 And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787458) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.Choice19 And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787458) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.Choice18 And (strFieldName = StringTable.ReadString(787458) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey26 And (strFieldName = StringTable.ReadString(787392) Or strFieldName = StringTable.ReadString(787475) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey27 And (strFieldName = StringTable.ReadString(787392) Or strFieldName = StringTable.ReadString(787475) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey06 And (strFieldName = StringTable.ReadString(787492) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787475)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey51 And strFieldName = StringTable.ReadString(787192) Or
                    StrTable_Name = DictionaryAddIn.MessageKey50 And strFieldName = StringTable.ReadString(787192) Or
                    StrTable_Name = DictionaryAddIn.MessageKey49 And (strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(786958)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey32 And (strFieldName = StringTable.ReadString(787578) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787550) Or strFieldName = StringTable.ReadString(787571)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey34 And (strFieldName = StringTable.ReadString(787578) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787550) Or strFieldName = StringTable.ReadString(787571)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey35 And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787612)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey52 And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787612)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey36 And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787612)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey17 And strFieldName = StringTable.ReadString(787124) Or
                    StrTable_Name = DictionaryAddIn.MessageKey16 And strFieldName = StringTable.ReadString(787124) Or
                    StrTable_Name = DictionaryAddIn.MessageKey15 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787761)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey19 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787712)) Or
                    StrTable_Name = DictionaryAddIn.Choice32 And (strFieldName = StringTable.ReadString(787729) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.Choice33 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787744)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey44 And strFieldName = StringTable.ReadString(787141) Or
                    StrTable_Name = DictionaryAddIn.MessageKey45 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787778) Or strFieldName = StringTable.ReadString(787793)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey18 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787141)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey20 And (strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787853)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey22 And (strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey21 And (strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey10 And strFieldName = StringTable.ReadString(787209) Or
                    StrTable_Name = DictionaryAddIn.MessageKey47 And strFieldName = StringTable.ReadString(787969) Or
                    StrTable_Name = DictionaryAddIn.Choice42 And strFieldName = StringTable.ReadString(106183) Or
                    StrTable_Name = DictionaryAddIn.Choice43 And (strFieldName = StringTable.ReadString(788118) Or strFieldName = StringTable.ReadString(788133)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey43 And (strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787107)) Or
                    StrTable_Name = DictionaryAddIn.Choice44 And strFieldName = StringTable.ReadString(787075) Or
                    StrTable_Name = DictionaryAddIn.Choice45 And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787612) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358)) Or
                    StrTable_Name = DictionaryAddIn.Choice46 And strFieldName = StringTable.ReadString(787999) Or
                    StrTable_Name = DictionaryAddIn.Choice47 And (strFieldName = StringTable.ReadString(788034) Or strFieldName = StringTable.ReadString(788049)) Or
                    StrTable_Name = DictionaryAddIn.Choice48 And strFieldName = StringTable.ReadString(787107) Or
                    StrTable_Name = DictionaryAddIn.Choice44 And (strFieldName = StringTable.ReadString(787075) Or strFieldName = StringTable.ReadString(787090)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey30 And (strFieldName = StringTable.ReadString(787699) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey31 And (strFieldName = StringTable.ReadString(787699) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey29 And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787682)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey12 And (strFieldName = StringTable.ReadString(788213) Or strFieldName = StringTable.ReadString(788230) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787307)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipT And (strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787853) Or strFieldName = StringTable.ReadString(787341)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipU And (strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787853) Or strFieldName = StringTable.ReadString(787341)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipS And (strFieldName = StringTable.ReadString(787836) Or strFieldName = StringTable.ReadString(787819) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787853) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358)) Or
                    StrTable_Name = DictionaryAddIn.Choice49 And (strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787307) Or strFieldName = StringTable.ReadString(787324)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey43 And (strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787107)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAh And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAi And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAd And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787629) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAe And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787629) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAf And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787629) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAg And (strFieldName = StringTable.ReadString(787870) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787629) Or strFieldName = StringTable.ReadString(787909) Or strFieldName = StringTable.ReadString(787924)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleProcB And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787158)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleProcC And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787175)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipBn And (strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787812)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleMain And strFieldName = StringTable.ReadString(787986) Or
                    StrTable_Name = DictionaryAddIn.MessageKey08 And (strFieldName = StringTable.ReadString(787209) Or strFieldName = StringTable.ReadString(787935)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey07 And (strFieldName = StringTable.ReadString(787209) Or strFieldName = StringTable.ReadString(787954)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey09 And strFieldName = StringTable.ReadString(787209) Or
                    StrTable_Name = DictionaryAddIn.MessageKey11 And (strFieldName = StringTable.ReadString(786916) Or strFieldName = StringTable.ReadString(786939) Or strFieldName = StringTable.ReadString(786958)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipBe And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787612) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipBf And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787612) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAq And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787578) Or strFieldName = StringTable.ReadString(787646) Or strFieldName = StringTable.ReadString(787612)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAr And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787578) Or strFieldName = StringTable.ReadString(787646) Or strFieldName = StringTable.ReadString(787612)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAp And (strFieldName = StringTable.ReadString(787595) Or strFieldName = StringTable.ReadString(106183) Or strFieldName = StringTable.ReadString(787629)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey33 And (strFieldName = StringTable.ReadString(787509) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787550) Or strFieldName = StringTable.ReadString(787571) Or strFieldName = StringTable.ReadString(787629)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAt And (strFieldName = StringTable.ReadString(787509) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787550) Or strFieldName = StringTable.ReadString(787571) Or strFieldName = StringTable.ReadString(787629)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey24 And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787475) Or strFieldName = StringTable.ReadString(106183) Or strFieldName = StringTable.ReadString(787058)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAu And (strFieldName = StringTable.ReadString(787443) Or strFieldName = StringTable.ReadString(787475) Or strFieldName = StringTable.ReadString(106183) Or strFieldName = StringTable.ReadString(787058)) Or
                    StrTable_Name = DictionaryAddIn.Choice50 And (strFieldName = StringTable.ReadString(787275) Or strFieldName = StringTable.ReadString(787290) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787307) Or strFieldName = StringTable.ReadString(787341) Or strFieldName = StringTable.ReadString(787358)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey37 And (strFieldName = StringTable.ReadString(788158) Or strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey38 And (strFieldName = StringTable.ReadString(788175) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.Choice53 And (strFieldName = StringTable.ReadString(788175) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(788196)) Or
                    StrTable_Name = DictionaryAddIn.Choice54 And (strFieldName = StringTable.ReadString(788175) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(788196)) Or
                    StrTable_Name = DictionaryAddIn.Choice55 And (strFieldName = StringTable.ReadString(788175) Or strFieldName = StringTable.ReadString(787192) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey12 And (strFieldName = StringTable.ReadString(788213) Or strFieldName = StringTable.ReadString(788230) Or strFieldName = StringTable.ReadString(787141) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787307)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey13 And (strFieldName = StringTable.ReadString(788247) Or strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(787107) Or strFieldName = StringTable.ReadString(787192)) Or
                    StrTable_Name = DictionaryAddIn.MessageKey14 And strFieldName = StringTable.ReadString(788262) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAm And (strFieldName = StringTable.ReadString(788299) Or strFieldName = StringTable.ReadString(787124)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAn And strFieldName = StringTable.ReadString(787124) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAo And strFieldName = StringTable.ReadString(787124) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAk And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(788336) Or strFieldName = StringTable.ReadString(788353) Or strFieldName = StringTable.ReadString(788372) Or strFieldName = StringTable.ReadString(788403)) Or
                    StrTable_Name = DictionaryAddIn.ScreenTitleSkipAj And (strFieldName = StringTable.ReadString(787124) Or strFieldName = StringTable.ReadString(788336) Or strFieldName = StringTable.ReadString(788353) Or strFieldName = StringTable.ReadString(788372) Or strFieldName = StringTable.ReadString(788403)) Or
                    StrTable_Name = DictionaryAddIn.Choice56 And (strFieldName = StringTable.ReadString(788441) Or strFieldName = StringTable.ReadString(787107)) Or
                    StrTable_Name = DictionaryAddIn.Choice57 And (strFieldName = StringTable.ReadString(788458) Or strFieldName = StringTable.ReadString(788441)) Then

                    ' A matched row creates no designer control and no list entry; it only ticks
                    ' the boxes whose form field holds the same name. The six tests are
                    ' independent, so one row ticks several boxes when several of those fields
                    ' hold that name.
                    If _pendingWindowName = strFieldName Then
                        CheckBox1.Checked = True
                    End If
                    If _libraryFileName = strFieldName Then
                        CheckBox2.Checked = True
                    End If
                    If _blankTemplateName = strFieldName Then
                        CheckBox3.Checked = True
                    End If
                    If _moduleName = strFieldName Then
                        CheckBox4.Checked = True
                    End If
                    If _windowCaption = strFieldName Then
                        CheckBox5.Checked = True
                    End If
                    If _originalText = strFieldName Then
                        CheckBox6.Checked = True
                    End If

                Else
                    ' Tab image, accessible description and tooltip are rewritten on each
                    ' non-matched row whose column is non-null and non-empty, so with several such
                    ' rows the last one read wins. A null or empty column leaves the earlier
                    ' value.
                    If Not IsDBNull(dr(StringTable.ReadString(786222))) Then
                        If dr(StringTable.ReadString(786222)) <> "" Then
                            tabControlDemo.TabPages(0).ImageKey = dr(StringTable.ReadString(786222))
                            ' The same image name is also pushed into cmbTabImage so the picker
                            ' matches the tab.
                            cmbTabImage.SelectedItem = dr(StringTable.ReadString(786222))
                        End If
                    End If
                    If Not IsDBNull(dr(StringTable.ReadString(3952183))) Then
                        If dr(StringTable.ReadString(3952183)) <> "" Then
                            tabControlDemo.TabPages(0).AccessibleDescription = dr(StringTable.ReadString(3952183))
                        End If
                    End If
                    If Not IsDBNull(dr(StringTable.ReadString(3952212))) Then
                        If dr(StringTable.ReadString(3952212)) <> "" Then
                            tabControlDemo.TabPages(0).ToolTipText = dr(StringTable.ReadString(3952212))
                        End If
                    End If

                    ' Geometry starts from the four separate columns; a DBNull in any of them
                    ' makes CInt throw into the outer Catch.
                    intWidth = 0
                    intHeight = 0
                    LeftPos = 0
                    TopPos = 0

                    intWidth = CInt(dr(StringTable.ReadString(791097)))
                    intHeight = CInt(dr(StringTable.ReadString(791108)))
                    LeftPos = CInt(dr(StringTable.ReadString(814347)))
                    TopPos = CInt(dr(StringTable.ReadString(791121)))

                    ' The link is passed only to AddFileField. A DBNull in this column cannot be
                    ' assigned to a String and throws into the outer Catch.
                    strLink = dr(StringTable.ReadString(792055))

                    ' A non-empty comma-separated position string overrides the column geometry in
                    ' the order top, left, width, height, with an optional fifth part for
                    ' conWidth. For "12,30,200,22" the result is TopPos 12, LeftPos 30, width 200
                    ' and height 22. Any part failing IsNumeric keeps the column value, and a
                    ' string with any other part count, such as three, changes nothing.
                    If Not IsDBNull(dr(StringTable.ReadString(3952233))) Then
                        If dr(StringTable.ReadString(3952233)) <> "" Then
                            Dim myS As String() = dr(StringTable.ReadString(3952233)).ToString().Split(New Char() {","c})
                            If myS.Length = 4 Then
                                If IsNumeric(myS(0)) Then
                                    ' Val followed by CInt rounds fractions to the nearest integer
                                    ' with ties to even, so "12.5" gives 12 and "12.7" gives 13.
                                    TopPos = CInt(Val(myS(0)))
                                End If
                                If IsNumeric(myS(1)) Then
                                    LeftPos = CInt(Val(myS(1)))
                                End If
                                If IsNumeric(myS(2)) Then
                                    intWidth = CInt(Val(myS(2)))
                                End If
                                If IsNumeric(myS(3)) Then
                                    intHeight = CInt(Val(myS(3)))
                                End If
                            End If
                            ' The five-part form repeats the four-part mapping and adds the fifth
                            ' part as conWidth; "12,30,200,22,80" sets conWidth to 80.
                            If myS.Length = 5 Then
                                If IsNumeric(myS(0)) Then
                                    TopPos = CInt(Val(myS(0)))
                                End If
                                If IsNumeric(myS(1)) Then
                                    LeftPos = CInt(Val(myS(1)))
                                End If
                                If IsNumeric(myS(2)) Then
                                    intWidth = CInt(Val(myS(2)))
                                End If
                                If IsNumeric(myS(3)) Then
                                    intHeight = CInt(Val(myS(3)))
                                End If
                                If IsNumeric(myS(4)) Then
                                    conWidth = CInt(Val(myS(4)))
                                End If
                            End If
                        End If
                    End If

                    ' The control kind is chosen first by the data-type column. Within the first
                    ' two type groups, a control-type column then decides. The label test checks
                    ' its own column, while the combo, MRU and master-record tests share another.
                    ' A first-group row that fits none of them gets a plain text field.
                    If dr(StringTable.ReadString(791240)) = StringTable.ReadString(791259) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(791283) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(791268) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(791294) Then
                        If dr(StringTable.ReadString(793099)) = StringTable.ReadString(10623) Then
                            ' Each factory receives the resolved left, top, width and height. The
                            ' child control found by the StringTable key takes the field name as
                            ' its caption, and FieldName records it on the panel.
                            advControl = CreateLabelField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.FieldName = dr(StringTable.ReadString(791171))

                        ElseIf dr(StringTable.ReadString(3939987)) = StringTable.ReadString(791328) Then
                            advControl = CreateComboField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.FieldName = dr(StringTable.ReadString(791171))
                            ' A combo also carries its value list, its default value and its SQL
                            ' script. Extend is true only when the trimmed, upper-cased column
                            ' equals the same flag value used below for display-only and required.
                            advControl.ComboValues = dr(StringTable.ReadString(791511))
                            advControl.DefaultValue = dr(StringTable.ReadString(791577))
                            If dr(StringTable.ReadString(3952242)).ToString.ToUpper.Trim = StringTable.ReadString(39355) Then
                                advControl.Extend = True
                            Else
                                advControl.Extend = False
                            End If
                            advControl.SQLScript = dr(StringTable.ReadString(791621))

                        ElseIf dr(StringTable.ReadString(3939987)) = StringTable.ReadString(792141) Then
                            advControl = CreateMruField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            ' MRU and master-record fields read their script from the same column,
                            ' which differs from the combo's script column.
                            advControl.SQLScript = dr(StringTable.ReadString(3952255))
                            advControl.FieldName = dr(StringTable.ReadString(791171))

                        ElseIf dr(StringTable.ReadString(3939987)) = StringTable.ReadString(792208) Then
                            advControl = CreateMasterRecordField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.SQLScript = dr(StringTable.ReadString(3952255))
                            advControl.FieldName = dr(StringTable.ReadString(791171))

                        Else
                            advControl = AddTextField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.FieldName = dr(StringTable.ReadString(791171))
                        End If

                    ElseIf dr(StringTable.ReadString(791240)) = StringTable.ReadString(792983) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(792905) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(792922) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(792968) Then
                        ' In the second type group, the control-type column picks a check field or
                        ' a numeric field. All later groups ignore that column.
                        If dr(StringTable.ReadString(3939987)) = StringTable.ReadString(792452) Then
                            advControl = AddCheckField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.FieldName = dr(StringTable.ReadString(791171))
                        Else
                            advControl = AddNumericField(LeftPos, TopPos, intWidth, intHeight)
                            advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                            advControl.FieldName = dr(StringTable.ReadString(791171))
                        End If

                    ElseIf dr(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Then
                        advControl = CreateMemoField(LeftPos, TopPos, intWidth, intHeight)
                        advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                        advControl.FieldName = dr(StringTable.ReadString(791171))

                    ElseIf dr(StringTable.ReadString(791240)) = StringTable.ReadString(792650) Then
                        ' This data type also maps to a check field without looking at the control
                        ' type.
                        advControl = AddCheckField(LeftPos, TopPos, intWidth, intHeight)
                        advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                        advControl.FieldName = dr(StringTable.ReadString(791171))

                    ElseIf dr(StringTable.ReadString(791240)) = StringTable.ReadString(792614) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(113250) Then
                        ' Two data-type values share the date factory.
                        advControl = CreateDateField(LeftPos, TopPos, intWidth, intHeight)
                        advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                        advControl.FieldName = dr(StringTable.ReadString(791171))

                    ElseIf dr(StringTable.ReadString(791240)) = StringTable.ReadString(792662) Or dr(StringTable.ReadString(791240)) = StringTable.ReadString(3952274) Then
                        ' Only the file-field factory receives strLink, read from the row earlier.
                        advControl = AddFileField(LeftPos, TopPos, intWidth, intHeight, strLink)
                        advControl.Controls.Item(StringTable.ReadString(3940010)).Text = dr(StringTable.ReadString(791171))
                        advControl.FieldName = dr(StringTable.ReadString(791171))

                    Else
                        ' An unknown data type is reported with the field name and type. A
                        ' zero-sized label is then built with an empty ControlType, so the flag,
                        ' tooltip and list steps below still have a panel, and the loop goes on
                        ' with the next row.
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(3952293) + dr(StringTable.ReadString(791171)) + StringTable.ReadString(3952330) + dr(StringTable.ReadString(791240)), StringTable.ReadString(3952343), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
                        advControl = CreateLabelField(0, 0, 0, 0)
                        advControl.ControlType = ""

                    End If

                    ' DisplayOnly and Required are set only when their column equals the flag
                    ' value; otherwise the panel keeps what its factory gave it. A required field
                    ' also gets ApplyRequiredStyle.
                    If dr(StringTable.ReadString(792554)) = StringTable.ReadString(39355) Then
                        advControl.DisplayOnly = True
                    End If

                    If dr(StringTable.ReadString(793210)) = StringTable.ReadString(39355) Then
                        advControl.Required = True
                        ApplyRequiredStyle(advControl)
                    End If

                    ' GPLink is copied only when the column is not empty.
                    If dr(StringTable.ReadString(3952420)) <> "" Then
                        advControl.GPLink = dr(StringTable.ReadString(3952420))
                    End If

                    ' _currentMode is overwritten on each non-matched row, with one stored value
                    ' translated to another. After the loop it holds the last such row's value, or
                    ' its prior value if no row reached here.
                    _currentMode = dr(StringTable.ReadString(785985))

                    If dr(StringTable.ReadString(785985)) = StringTable.ReadString(786191) Then
                        _currentMode = StringTable.ReadString(835750)
                    End If

                    ' Tooltip and description are copied only when non-null and non-empty, the
                    ' same guard used for the tab page values.
                    If Not IsDBNull(dr(StringTable.ReadString(3952433))) Then
                        If dr(StringTable.ReadString(3952433)) <> "" Then
                            advControl.ToolTip = dr(StringTable.ReadString(3952433))
                        End If
                    End If

                    If Not IsDBNull(dr(StringTable.ReadString(10713))) Then
                        If dr(StringTable.ReadString(10713)) <> "" Then
                            advControl.Description = dr(StringTable.ReadString(10713))
                        End If
                    End If

                    ' The list entry joins the trimmed field name, control type and data type with
                    ' StringTable separators. Entries follow the field query's row order, and the
                    ' returned index is not used.
                    Dim iSel As Integer = cmbControlName.Items.Add(advControl.FieldName.Trim & StringTable.ReadString(3940234) & advControl.ControlType.Trim & StringTable.ReadString(3940255) & advControl.DataType.Trim & StringTable.ReadString(12139))

                    ' The first tab is selected and focused after every built field; the Focus
                    ' result is discarded.
                    tabControlDemo.SelectTab(Me.tabControlDemo.TabPages.Item(0))
                    Dim bShowF As Boolean = tabControlDemo.Focus()
                End If

            End While

            ' The field reader must close before the same command runs the elastic-window query.
            dr.Close()

            ' Create stays enabled and Remove disabled unless a row comes back. With a first-row
            ' value above 1, Create is disabled and Remove stays disabled. With 1 or less, Remove
            ' is enabled and Create stays enabled.
            cmd.CommandText = StringTable.ReadString(3952448) & strScreen_Name.Replace("'", "''") & StringTable.ReadString(111929)
            dr = cmd.ExecuteReader

            btnEDT_CreateElasticWindow.Enabled = True
            btnEDT_Remove.Enabled = False
            If dr.Read = True Then
                If dr(StringTable.ReadString(3952503)) > 1 Then
                    btnEDT_CreateElasticWindow.Enabled = False
                Else
                    btnEDT_Remove.Enabled = True
                End If
            End If
            dr.Close()

            ' The script query joins three fragments, each holding the escaped window name, with
            ' DictionaryAddIn.ServerName2 placed twice between them.
            SQLString = StringTable.ReadString(3952512) & StrTable_Name.Replace("'", "''") & StringTable.ReadString(3952585) & DictionaryAddIn.ServerName2 _
                        & StringTable.ReadString(3952897) & StrTable_Name.Replace("'", "''") & StringTable.ReadString(3953095) & DictionaryAddIn.ServerName2 _
                        & StringTable.ReadString(3953216) & StrTable_Name.Replace("'", "''") & StringTable.ReadString(3953414)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text

            cmd.CommandText = SQLString

            ' drTemp serves only this reader, so the Finally block closes it separately from dr.
            drTemp = cmd.ExecuteReader

            ' Both script buttons start disabled. Each is enabled on its own when its column in
            ' the first row equals the same StringTable value the label test uses. No row leaves
            ' both disabled.
            btnPosScriptNoRibbon.Enabled = False
            btnPosScriptRibbon.Enabled = False
            If drTemp.Read = True Then
                If drTemp(StringTable.ReadString(783164)) = StringTable.ReadString(10623) Then
                    btnPosScriptNoRibbon.Enabled = True
                End If
                If drTemp(StringTable.ReadString(783093)) = StringTable.ReadString(10623) Then
                    btnPosScriptRibbon.Enabled = True
                End If
            End If
            ' Closed here on the normal path; Finally closes it only when an exception skipped
            ' this line.
            drTemp.Close()

            ' The inner Try swallows any failure from ShowPropertiesTab on the first tab page, so
            ' once loading has finished such a failure never reaches the outer error message.
            Try
                Dim nextTabPage As System.Windows.Forms.TabPage = Me.tabControlDemo.TabPages(0)
                Call ShowPropertiesTab(nextTabPage)
            Catch ex As Exception
            End Try

            ' Exit Sub still passes through Finally, so SetDesignerState runs after a normal load
            ' too.
            Exit Sub

        Catch ex As Exception
            ' Errors from queries, casts or factories land here. The user sees a red message with
            ' ex.Message appended, and entries already added to cmbControlName remain.
            Dim bShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3953782) & ex.Message, StringTable.ReadString(3953833), 0, 0, "", Color.Red, StringTable.ReadString(12546))

        Finally
            ' Readers left open by an exception are closed here, and IsClosed prevents a second
            ' Close. SetDesignerState is called on every exit path, the early returns included.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If drTemp IsNot Nothing AndAlso Not drTemp.IsClosed Then drTemp.Close()
            SetDesignerState(StringTable.ReadString(3934300))
        End Try

    End Sub

End Class
End Namespace
