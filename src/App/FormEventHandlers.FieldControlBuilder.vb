' Builds the input form for one screen inside a tab page. A scrolling panel receives one input
' control, one caption label and any helper buttons for each field row that a database query
' returns. The screen title chooses up to six key column names; these are copied to the target
' form, and their fields are hidden later. Two probe queries decide whether a header label and a
' one-time section caption appear. A settings table is loaded first and looked up by each row's
' dictionary index to supply control kind, position and size overrides, list sources and flags. A
' running row cursor lays the fields out from top to bottom, and DictionaryAddIn.IsReloading stays
' False until the build ends, whether it succeeds or fails.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' frmTarget gives the screen title and receives the chosen key names. A True bReadOnly
        ''' marks every field row as locked, which disables the picture open, delete and scanner
        ''' buttons and lets the prefix rule skip some fields. sMode is compared with two
        ''' string-table entries: one selects view mode, where controls are disabled, and the other
        ''' selects edit mode, where change handlers are attached; any other value gets neither.
        ''' sTableName feeds every query and every control tag, and sInfo is stored in a hidden
        ''' label on the tab page.
        ''' </summary>
        Public Shared Sub BuildFieldControls(ByVal frmTarget As daltaDex.frmElastic, ByVal bReadOnly As Boolean, ByVal sTableName As String, ByVal sMode As String, ByVal nTabPage As TabPage, Optional ByVal sInfo As String = "")
            ' Both readers are declared outside the Try so that the Catch block can close
            ' whichever one is still open when an exception occurs part way through the build.
            Dim myReader2 As SqlDataReader = Nothing
            Dim myReader3 As SqlDataReader = Nothing
            Try
                Dim nTop As Integer
                Dim sControl As Control
                Dim nLabel As Label
                Dim mLabelSX As Label
                Dim mLabelDX As Label
                Dim DataColumnTextBox As daltaDex.advTextBox
                Dim ncmb As daltaDex.advMultiColumnComboBox
                Dim ncmbItem As daltaDex.advMultiColumnComboBoxItem
                Dim myTreeView As daltaDex.advTreeView
                Dim myAdvFiles As daltaDex.advFiles
                Dim nLinkLabel As daltaDex.advLinkLabel
                Dim nDataGridView As daltaDex.advDataGridView
                Dim nRichTextBox As daltaDex.advRichTextBox
                Dim nHtmlTextBox As daltaDex.advHtmlTextBox
                Dim nCheckBox As daltaDex.advCheckBox
                Dim HTextBoxPictureBx As PictureBox
                Dim sButton As System.Windows.Forms.Button
                Dim nHTextBoxLabel As Integer
                Dim nHTextBoxText As Integer
                Dim screenForm As daltaDex.frmElastic
                Dim srcTable As System.Data.DataTable
                Dim NextLine As String()

                ' The panel is the only parent for generated field controls, labels and buttons.
                ' The tab page itself receives just this panel and the hidden info label.
                Dim nPanel As New Panel
                Dim nIndex As Integer = 0
                ' The hh tooltip serves the open buttons of pictures chosen by control kind. The
                ' buttonToolTip declared further down serves the buttons of fields whose data type
                ' itself is a picture.
                Dim hh As New ToolTip
                ' cmd2 runs the four screen-level queries one after another, reusing the same
                ' command object each time. cmd3 runs the per-field list and autocomplete queries
                ' while myReader2 is still reading field rows.
                Dim cmd2 As New SqlCommand()
                Dim cmd3 As New SqlCommand()
                Dim sQuery As String = ""
                ' rRowIndex is the vertical cursor. Each placed field moves it below its own
                ' control, and the next field starts from there unless that field carries an
                ' explicit top override.
                Dim rRowIndex As Integer = 0
                Dim pScreenTitle As String = frmTarget.pScreenTitle

                Dim KeyName1 As String = ""
                Dim KeyName2 As String = ""
                Dim KeyName3 As String = ""
                Dim KeyName4 As String = ""
                Dim KeyName5 As String = ""
                Dim KeyName6 As String = ""

                ' ExistKeyRows is recomputed for every field row and means "locked". ExistKeyRows2
                ' is decided once per screen and controls whether the bold header label is
                ' created.
                Dim ExistKeyRows As Boolean = False
                Dim ExistKeyRows2 As Boolean = False
                ' RowExists is set by the second probe query. While it is True, the blue section
                ' caption is never shown.
                Dim RowExists As Boolean = False
                Dim AKeyName2 As String = ""
                Dim AKeyName3 As String = ""
                Dim nElasticPanelWidth As Integer = 0
                ' SchedaIniziata marks the current field as hidden by its settings and makes its
                ' caption bold. Scheda2Iniziata turns True once the section caption has been
                ' placed, so at most one caption is ever added.
                Dim SchedaIniziata As Boolean = False
                Dim Scheda2Iniziata As Boolean = False
                ' aSearchType starts empty and is set once the first read-only rich text field has
                ' been built from a column-name prefix. Later fields with that prefix then fall
                ' through to a plain text box.
                Dim aSearchType As String = ""
                Dim IsaList As Boolean = False

                Dim nDictIndex As Integer = 0
                ' These four values hold per-field overrides, and zero means "no override". Judged
                ' by how they are used below, HTextBoxLabel is a width, VTextBoxLabel a height,
                ' HTextBoxText a left edge and VTextBoxText a top edge. Because zero is the
                ' marker, an override can never force a coordinate or size of exactly zero.
                Dim HTextBoxLabel As Integer = 0
                Dim VTextBoxLabel As Integer = 0
                Dim VTextBoxText As Integer = 0
                Dim HTextBoxText As Integer = 0
                Dim nColumnCounter As Integer = 0
                ' PDfields holds an optional comma list from the settings table. When it has
                ' enough numeric parts, it overrides the four values above and the column offset
                ' in one go.
                Dim PDfields As String = ""
                Dim bHasLabel As Boolean = False
                Dim buttonToolTip As New ToolTip

                ' A timestamped start mark is appended to the shared log text. A second mark is
                ' added once the field query has been opened.
                DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(786825) + Now.ToString + StringTable.ReadString(87886)

                ' The panel width is taken from the open form with this screen title. The local
                ' reference is dropped right after its ElasticWidth has been read.
                screenForm = ResolveForm(pScreenTitle)
                If screenForm IsNot Nothing Then
                    nElasticPanelWidth = screenForm.ElasticWidth
                End If
                ' The stored numeric value for the title is used when no form was found or the
                ' form reported zero. If both sources give zero, every width derived below starts
                ' from zero.
                If nElasticPanelWidth = 0 Then
                    nElasticPanelWidth = ReadNumericValue(pScreenTitle)
                End If
                screenForm = Nothing
                ' Two layout columns are derived from the panel width W. Example with W = 615:
                ' Int(227.55) = 227, so nHTextBoxLabel = 615 - 227 = 388 is the default control
                ' width; Int(184.5) = 184 is nHTextBoxText, the default left edge of controls. Int
                ' rounds down.
                nHTextBoxLabel = nElasticPanelWidth - Int(nElasticPanelWidth * 0.37)
                nHTextBoxText = Int(nElasticPanelWidth * 0.3)
                ' The panel is attached to the tab page first and then sized from the tab page's
                ' current width and height.
                nTabPage.Controls.Add(nPanel)

                ' A hidden label on the tab page, outside the panel, keeps the sInfo text under a
                ' fixed string-table name. It is not part of the field layout.
                nLabel = New Label
                nLabel.Name = StringTable.ReadString(786876)
                nLabel.Visible = False
                nLabel.Text = sInfo
                nTabPage.Controls.Add(nLabel)

                ' Anchoring to all four sides makes the panel grow and shrink with the tab page
                ' after the build.
                nPanel.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom

                nPanel.Top = 0
                nPanel.Left = 0
                nPanel.Width = nTabPage.Width
                ' The height is one pixel less than the tab page, so the panel's bottom edge fits
                ' inside the page.
                nPanel.Height = nTabPage.Height - 1
                nPanel.AutoScroll = True
                ' Only vertical scrolling is enabled. Fields are stacked downward by the row
                ' cursor and are meant to fit the panel width.
                nPanel.VerticalScroll.Enabled = True
                nPanel.HorizontalScroll.Enabled = False
                nPanel.BorderStyle = BorderStyle.None
                ' The panel is created disabled, and this method never enables it again.
                nPanel.Enabled = False

                sQuery = ""

                ' The key names and header flags are cleared again before the title switch.
                ' Screens that match no case therefore end up with six empty key names and no
                ' header.
                KeyName1 = ""
                KeyName2 = ""
                KeyName3 = ""
                KeyName4 = ""
                KeyName5 = ""
                KeyName6 = ""
                ExistKeyRows2 = False
                AKeyName2 = ""
                AKeyName3 = ""

                ' Each screen title maps to its own set of key columns. KeyName1 to KeyName6 are
                ' hidden when their fields come up. AKeyName2 and AKeyName3 are spliced into the
                ' first probe query. ExistKeyRows2 asks for the header label, but that probe can
                ' still turn it off. Only the first matching Case runs.
                Select Case pScreenTitle
                    Case DictionaryAddIn.MessageKey01
                        KeyName1 = StringTable.ReadString(786901)
                    Case DictionaryAddIn.MessageKey11
                        KeyName1 = StringTable.ReadString(786916)
                        KeyName2 = StringTable.ReadString(786939)
                        KeyName3 = StringTable.ReadString(786958)
                    ' This is the typical header pattern: ExistKeyRows2 is True, and two of the
                    ' key names already chosen are reused as AKeyName2 and AKeyName3. For this
                    ' title they are KeyName3 and KeyName2, in that order.
                    Case DictionaryAddIn.MessageKey48, DictionaryAddIn.ScreenTitleIndexC
                        KeyName1 = StringTable.ReadString(786975)
                        KeyName2 = StringTable.ReadString(786992)
                        KeyName3 = StringTable.ReadString(787007)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice03, DictionaryAddIn.Choice04
                        KeyName1 = StringTable.ReadString(786975)
                        KeyName2 = StringTable.ReadString(786992)
                        KeyName3 = StringTable.ReadString(787007)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice05
                        KeyName1 = StringTable.ReadString(787024)
                        KeyName2 = StringTable.ReadString(787041)
                        KeyName3 = StringTable.ReadString(786992)
                        KeyName4 = StringTable.ReadString(787058)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.Choice42
                        KeyName1 = StringTable.ReadString(106183)
                    Case DictionaryAddIn.Choice44
                        KeyName1 = StringTable.ReadString(787075)
                        KeyName2 = StringTable.ReadString(787090)
                    ' For this title every key name stays empty, so only a column whose trimmed
                    ' name is empty could match the key test and be hidden.
                    Case DictionaryAddIn.ScreenTitleSkipC
                        KeyName1 = ""
                    Case DictionaryAddIn.MessageKey05
                        KeyName1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.MessageKey03
                        KeyName1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.MessageKey16
                        KeyName1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleProcB
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787141)
                        KeyName3 = StringTable.ReadString(787158)
                    Case DictionaryAddIn.ScreenTitleProcC
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787175)
                    Case DictionaryAddIn.MessageKey50
                        KeyName1 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey09
                        KeyName1 = StringTable.ReadString(787209)
                    Case DictionaryAddIn.MessageKey02
                        KeyName1 = StringTable.ReadString(787107)
                        KeyName2 = StringTable.ReadString(786958)
                    Case DictionaryAddIn.MessageKey40
                        KeyName1 = StringTable.ReadString(787226)
                    Case DictionaryAddIn.MessageKey04
                        KeyName1 = StringTable.ReadString(787107)
                        KeyName2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey39
                        KeyName1 = StringTable.ReadString(787241)
                    Case DictionaryAddIn.MessageKey41
                        KeyName1 = StringTable.ReadString(787258)
                    Case DictionaryAddIn.MessageKey42
                        KeyName2 = StringTable.ReadString(787275)
                        KeyName1 = StringTable.ReadString(787290)
                        KeyName3 = StringTable.ReadString(787107)
                        KeyName4 = StringTable.ReadString(787124)
                        KeyName5 = StringTable.ReadString(787307)
                        KeyName6 = StringTable.ReadString(787324)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.ScreenTitleOrderB
                        KeyName2 = StringTable.ReadString(787275)
                        KeyName1 = StringTable.ReadString(787290)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787341)
                        KeyName5 = StringTable.ReadString(787358)
                        KeyName6 = StringTable.ReadString(787307)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.MessageKey43
                        KeyName1 = StringTable.ReadString(787290)
                        KeyName2 = StringTable.ReadString(787275)
                        KeyName3 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice49
                        KeyName2 = StringTable.ReadString(787275)
                        KeyName1 = StringTable.ReadString(787290)
                        KeyName3 = StringTable.ReadString(787107)
                        KeyName4 = StringTable.ReadString(787124)
                        KeyName5 = StringTable.ReadString(787307)
                        KeyName6 = StringTable.ReadString(787324)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.Choice50
                        KeyName2 = StringTable.ReadString(787275)
                        KeyName1 = StringTable.ReadString(787290)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787307)
                        KeyName5 = StringTable.ReadString(787341)
                        KeyName6 = StringTable.ReadString(787358)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName6
                        AKeyName3 = KeyName6
                    Case DictionaryAddIn.Choice14, DictionaryAddIn.Choice16
                        KeyName1 = StringTable.ReadString(787375)
                        KeyName2 = StringTable.ReadString(787392)
                        KeyName3 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice15
                        KeyName1 = StringTable.ReadString(787107)
                        KeyName2 = StringTable.ReadString(787409)
                        KeyName3 = StringTable.ReadString(787426)
                    Case DictionaryAddIn.MessageKey23
                        KeyName1 = StringTable.ReadString(787443)
                        KeyName2 = StringTable.ReadString(787458)
                        KeyName3 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.Choice18
                        KeyName1 = StringTable.ReadString(787192)
                        KeyName2 = StringTable.ReadString(787458)
                    Case DictionaryAddIn.MessageKey24, DictionaryAddIn.ScreenTitleSkipAu
                        KeyName1 = StringTable.ReadString(787443)
                        KeyName2 = StringTable.ReadString(787475)
                        KeyName3 = StringTable.ReadString(106183)
                        KeyName4 = StringTable.ReadString(787058)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey06
                        KeyName1 = StringTable.ReadString(787492)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787475)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice19
                        KeyName1 = StringTable.ReadString(787443)
                        KeyName2 = StringTable.ReadString(787458)
                    Case DictionaryAddIn.MessageKey26, DictionaryAddIn.MessageKey27
                        KeyName1 = StringTable.ReadString(787392)
                        KeyName2 = StringTable.ReadString(787475)
                        KeyName3 = StringTable.ReadString(787192)
                        ExistKeyRows2 = False
                    Case DictionaryAddIn.MessageKey51
                        KeyName1 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey49
                        KeyName1 = StringTable.ReadString(787192)
                        KeyName2 = StringTable.ReadString(786958)
                    Case DictionaryAddIn.MessageKey33, DictionaryAddIn.ScreenTitleSkipAt
                        KeyName1 = StringTable.ReadString(787509)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(787550)
                        KeyName4 = StringTable.ReadString(787571)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey34
                        KeyName1 = StringTable.ReadString(787578)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787550)
                        KeyName5 = StringTable.ReadString(787571)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey36
                        KeyName1 = StringTable.ReadString(787595)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787612)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.ScreenTitleSkipAp
                        KeyName1 = StringTable.ReadString(787595)
                        KeyName2 = StringTable.ReadString(106183)
                        KeyName3 = StringTable.ReadString(787629)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName2
                    ' These titles set AKeyName2 and AKeyName3 but leave ExistKeyRows2 False. The
                    ' first probe still runs with those names, but a False flag is never raised by
                    ' it, so no header label appears.
                    Case DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAr
                        KeyName1 = StringTable.ReadString(787595)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787578)
                        KeyName5 = StringTable.ReadString(787646)
                        KeyName6 = StringTable.ReadString(787612)
                        AKeyName2 = KeyName6
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.Choice45
                        KeyName1 = StringTable.ReadString(787595)
                        KeyName2 = StringTable.ReadString(787612)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787341)
                        KeyName5 = StringTable.ReadString(787358)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBf
                        KeyName1 = StringTable.ReadString(787595)
                        KeyName2 = StringTable.ReadString(787612)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787341)
                        KeyName5 = StringTable.ReadString(787358)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.MessageKey17
                        KeyName1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey46
                        KeyName1 = StringTable.ReadString(787663)
                        KeyName2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey29
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787682)
                    Case DictionaryAddIn.MessageKey30, DictionaryAddIn.MessageKey31
                        KeyName1 = StringTable.ReadString(787699)
                        KeyName2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.MessageKey19
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787712)
                    ' Here ExistKeyRows2 is True but only AKeyName3 is set. AKeyName2 keeps its
                    ' cleared empty value when the first probe query is built.
                    Case DictionaryAddIn.Choice32
                        KeyName1 = StringTable.ReadString(787729)
                        KeyName2 = StringTable.ReadString(787124)
                        ExistKeyRows2 = True
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice33
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787744)
                        ExistKeyRows2 = True
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.MessageKey15
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787761)
                    Case DictionaryAddIn.MessageKey44
                        KeyName1 = StringTable.ReadString(787141)
                    Case DictionaryAddIn.MessageKey45
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787141)
                        KeyName3 = StringTable.ReadString(787778)
                        KeyName4 = StringTable.ReadString(787793)
                    Case DictionaryAddIn.ScreenTitleSkipBn
                        KeyName1 = StringTable.ReadString(787141)
                        KeyName2 = StringTable.ReadString(787812)
                    Case DictionaryAddIn.MessageKey18
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(787141)
                    Case DictionaryAddIn.MessageKey20
                        KeyName1 = StringTable.ReadString(787819)
                        KeyName2 = StringTable.ReadString(787836)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787853)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey21
                        KeyName1 = StringTable.ReadString(787392)
                        KeyName2 = StringTable.ReadString(787836)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787853)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey22
                        KeyName1 = StringTable.ReadString(787819)
                        KeyName2 = StringTable.ReadString(787836)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787853)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName3
                    ' ExistKeyRows2 is explicitly False here, while AKeyName3 is still filled for
                    ' the probe query. The header depends only on the flag, so it stays off.
                    Case DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipU
                        KeyName1 = StringTable.ReadString(787836)
                        KeyName2 = StringTable.ReadString(787819)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787853)
                        KeyName5 = StringTable.ReadString(787341)
                        ExistKeyRows2 = False
                        AKeyName3 = KeyName5
                    Case DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipS
                        KeyName1 = StringTable.ReadString(787836)
                        KeyName2 = StringTable.ReadString(787819)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(787853)
                        KeyName5 = StringTable.ReadString(787341)
                        KeyName6 = StringTable.ReadString(787358)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName6
                        AKeyName3 = KeyName5
                    Case DictionaryAddIn.ScreenTitleSkipAh, DictionaryAddIn.ScreenTitleSkipAi
                        KeyName1 = StringTable.ReadString(787870)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(787141)
                        KeyName4 = StringTable.ReadString(787909)
                        KeyName5 = StringTable.ReadString(787924)
                    Case DictionaryAddIn.ScreenTitleSkipAd, DictionaryAddIn.ScreenTitleSkipAe, DictionaryAddIn.ScreenTitleSkipAf, DictionaryAddIn.ScreenTitleSkipAg
                        KeyName1 = StringTable.ReadString(787870)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(787341)
                        KeyName4 = StringTable.ReadString(787629)
                        KeyName5 = StringTable.ReadString(787909)
                        KeyName6 = StringTable.ReadString(787924)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey10
                        KeyName1 = StringTable.ReadString(787209)
                    Case DictionaryAddIn.MessageKey08
                        KeyName1 = StringTable.ReadString(787209)
                        KeyName2 = StringTable.ReadString(787935)
                    Case DictionaryAddIn.MessageKey07
                        KeyName1 = StringTable.ReadString(787209)
                        KeyName2 = StringTable.ReadString(787954)
                    ' IsaList stays False for this title, so none of the ServerName2 prefixes are
                    ' added to the queries.
                    Case DictionaryAddIn.MessageKey47
                        KeyName1 = StringTable.ReadString(787969)
                        IsaList = False
                    ' This is the only title that sets IsaList to True. Every query below then
                    ' inserts DictionaryAddIn.ServerName2 and a separator entry before its table
                    ' references.
                    Case DictionaryAddIn.ScreenTitleMain
                        KeyName1 = StringTable.ReadString(787986)
                        IsaList = True
                    Case DictionaryAddIn.Choice46
                        KeyName1 = StringTable.ReadString(787999)
                    Case DictionaryAddIn.Choice47
                        KeyName1 = StringTable.ReadString(788034)
                        KeyName2 = StringTable.ReadString(788049)
                    Case DictionaryAddIn.Choice48
                        KeyName1 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice06
                        KeyName1 = StringTable.ReadString(788076)
                        KeyName2 = StringTable.ReadString(788093)
                    Case DictionaryAddIn.Choice43
                        KeyName1 = StringTable.ReadString(788118)
                        KeyName2 = StringTable.ReadString(788133)
                    Case DictionaryAddIn.MessageKey37
                        KeyName1 = StringTable.ReadString(788158)
                        KeyName2 = StringTable.ReadString(787107)
                        KeyName3 = StringTable.ReadString(787124)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.MessageKey38
                        KeyName1 = StringTable.ReadString(788175)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName3
                    Case DictionaryAddIn.Choice53
                        KeyName1 = StringTable.ReadString(788175)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(788196)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName3
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice54
                        KeyName1 = StringTable.ReadString(788175)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        KeyName4 = StringTable.ReadString(788196)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName4
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.Choice55
                        KeyName1 = StringTable.ReadString(788175)
                        KeyName2 = StringTable.ReadString(787192)
                        KeyName3 = StringTable.ReadString(787124)
                        ExistKeyRows2 = False
                        AKeyName3 = KeyName2
                    Case DictionaryAddIn.MessageKey12
                        KeyName1 = StringTable.ReadString(788213)
                        KeyName2 = StringTable.ReadString(788230)
                        KeyName3 = StringTable.ReadString(787141)
                        KeyName4 = StringTable.ReadString(787124)
                        KeyName5 = StringTable.ReadString(787307)
                        ExistKeyRows2 = True
                        AKeyName2 = KeyName5
                        AKeyName3 = KeyName4
                    Case DictionaryAddIn.MessageKey13
                        KeyName1 = StringTable.ReadString(788247)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(787107)
                        KeyName4 = StringTable.ReadString(787192)
                    Case DictionaryAddIn.MessageKey14
                        KeyName1 = StringTable.ReadString(788262)
                    Case DictionaryAddIn.ScreenTitleSkipAm
                        KeyName1 = StringTable.ReadString(788299)
                        KeyName2 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAn
                        KeyName1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAo
                        KeyName1 = StringTable.ReadString(787124)
                    Case DictionaryAddIn.ScreenTitleSkipAk
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(788336)
                        KeyName3 = StringTable.ReadString(788353)
                        KeyName4 = StringTable.ReadString(788372)
                        KeyName5 = StringTable.ReadString(788403)
                    Case DictionaryAddIn.ScreenTitleSkipAj
                        KeyName1 = StringTable.ReadString(787124)
                        KeyName2 = StringTable.ReadString(788336)
                        KeyName3 = StringTable.ReadString(788353)
                        KeyName4 = StringTable.ReadString(788372)
                        KeyName5 = StringTable.ReadString(788403)
                    Case DictionaryAddIn.ScreenTitleSkipAl
                        KeyName1 = StringTable.ReadString(788299)
                        KeyName2 = StringTable.ReadString(787124)
                        KeyName3 = StringTable.ReadString(788430)
                    Case DictionaryAddIn.Choice56
                        KeyName1 = StringTable.ReadString(788441)
                        KeyName2 = StringTable.ReadString(787107)
                    Case DictionaryAddIn.Choice57
                        KeyName1 = StringTable.ReadString(788458)
                        KeyName2 = StringTable.ReadString(788441)
                End Select

                ' The chosen key names are copied to the form, so code working on frmTarget after
                ' the build can read the same key columns that were hidden here.
                frmTarget.KeyName1 = KeyName1
                frmTarget.KeyName2 = KeyName2
                frmTarget.KeyName3 = KeyName3
                frmTarget.KeyName4 = KeyName4
                frmTarget.KeyName5 = KeyName5
                frmTarget.KeyName6 = KeyName6

                ' The report connection is (re)established before cmd2 is bound to it. Every query
                ' in the build runs on DictionaryAddIn.ReportConnection.
                DictionaryAddIn.EnsureConnected(False)

                cmd2.Connection = DictionaryAddIn.ReportConnection
                ' IsReloading is cleared for the whole build, and the Finally block sets it back
                ' to True. LastRunTime stamps the start of the query phase for the audit entries.
                DictionaryAddIn.IsReloading = False
                DictionaryAddIn.LastRunTime = Now

                ' First probe: string-table fragments, the table name and AKeyName2/AKeyName3 are
                ' joined into the query text. IIf evaluates both of its branches, so ServerName2
                ' is read even when IsaList is False; only the chosen text is used.
                sQuery = StringTable.ReadString(788475) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(784377) + StringTable.ReadString(788508) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(788521) + StringTable.ReadString(788612) + sTableName + StringTable.ReadString(121241) + StringTable.ReadString(788649) + StringTable.ReadString(788708) + AKeyName2 + StringTable.ReadString(788743) + AKeyName3 + StringTable.ReadString(39364)
                cmd2.CommandType = CommandType.Text
                cmd2.CommandText = sQuery
                myReader2 = cmd2.ExecuteReader

                ' An empty result can only switch the header off. A screen whose title case left
                ' ExistKeyRows2 False never gets it switched on here.
                If Not myReader2.HasRows Then
                    ExistKeyRows2 = False
                End If
                myReader2.Close()

                ' When auditing is on, the exact text of the first probe is written to the session
                ' log together with the time of the query phase.
                If DictionaryAddIn.AuditEnabled Then
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(788774), StringTable.ReadString(788839), sQuery, StringTable.ReadString(785939) + DictionaryAddIn.LastRunTime.ToString.Trim)
                End If

                ' Second probe: same prefix and table name as the first, but with fixed trailing
                ' fragments instead of key names. Its only result is whether any row exists.
                sQuery = StringTable.ReadString(788475) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(784377) + StringTable.ReadString(788508) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(788521) + StringTable.ReadString(788612) + sTableName + StringTable.ReadString(121241) + StringTable.ReadString(788880) + StringTable.ReadString(788923)
                cmd2.CommandType = CommandType.Text
                cmd2.CommandText = sQuery
                myReader2 = cmd2.ExecuteReader
                ' A row here blocks the blue section caption for the whole screen.
                If myReader2.HasRows Then
                    RowExists = True
                End If
                myReader2.Close()

                ' LastRunTime is stamped again so that the audit entry for the field query refers
                ' to this later moment.
                DictionaryAddIn.LastRunTime = Now

                ' Third query: per-field settings for the trimmed table name. They are loaded into
                ' srcTable once, and every later LookupColumnValue call reads from that in-memory
                ' table with the current dictionary index instead of querying again.
                sQuery = StringTable.ReadString(788984) & (StringTable.ReadString(98022) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(789069)) & StringTable.ReadString(789118) & (StringTable.ReadString(789197) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(789266), "") + StringTable.ReadString(113198) + sTableName.Trim + StringTable.ReadString(789277))
                srcTable = New System.Data.DataTable
                cmd2.CommandType = CommandType.Text
                cmd2.CommandText = sQuery
                myReader2 = cmd2.ExecuteReader
                ' DataTable.Load pulls every row from the reader into srcTable before the reader
                ' variable is reused for the field list.
                srcTable.Load(myReader2)

                ' Fourth query: the field list itself, one row per column of sTableName. This
                ' reader stays open for the whole loop below; it supplies column name, data type,
                ' length, decimals, dictionary index and the lock and disable markers.
                sQuery = StringTable.ReadString(789286) & (StringTable.ReadString(98022) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(789908)) _
                    & (StringTable.ReadString(97586) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(789991)) _
                    & (StringTable.ReadString(97586) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(790104)) _
                    & (StringTable.ReadString(790229) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(96365), "") + StringTable.ReadString(790256)) _
                    & StringTable.ReadString(790424) & StringTable.ReadString(790487) & StringTable.ReadString(790697) & StringTable.ReadString(790756) _
                    & (sTableName.Trim + StringTable.ReadString(790795)) & StringTable.ReadString(790802)
                cmd2.CommandType = CommandType.Text
                cmd2.CommandText = sQuery
                myReader2 = cmd2.ExecuteReader

                ' The audit entry for the field query is written only after the reader has opened.
                ' If opening fails, the Catch block runs and no entry is written.
                If DictionaryAddIn.AuditEnabled Then
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(790859), StringTable.ReadString(788839), sQuery, StringTable.ReadString(785939) + DictionaryAddIn.LastRunTime.ToString.Trim)
                End If

                DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(790930) + Now.ToString + StringTable.ReadString(87886)

                ' Layout starts 5 pixels from the top of the panel. nIndex counts processed field
                ' rows but does not influence placement.
                nIndex = 0
                rRowIndex = 5

                ' When the header is wanted, a bold label spanning 86% of the panel width is
                ' placed at the top (Int(615 × 0.86) = 528 for W = 615). It gets a fixed name and
                ' no text here.
                If ExistKeyRows2 Then
                    mLabelSX = New Label()
                    mLabelSX.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)
                    mLabelSX.TextAlign = ContentAlignment.TopCenter
                    mLabelSX.Width = Int(nElasticPanelWidth * 0.86)
                    mLabelSX.Left = 5
                    mLabelSX.Top = rRowIndex
                    mLabelSX.Name = StringTable.ReadString(790981)
                    ' The first field then starts at 35 instead of 5, below the header.
                    rRowIndex = 35
                    nPanel.Controls.Add(mLabelSX)
                End If

                ExistKeyRows = False

                ' Each row from the field query produces at most one main control. Rows that are
                ' skipped add nothing and do not move the cursor.
                Do While myReader2.Read()

                    ' DoEvents lets the window process pending messages between fields, so the UI
                    ' keeps painting during a long build.
                    System.Windows.Forms.Application.DoEvents()

                    ' All overrides and the column offset are cleared for each row. Values from
                    ' the previous field must not carry over when the current settings are zero or
                    ' missing.
                    HTextBoxLabel = 0
                    VTextBoxLabel = 0
                    HTextBoxText = 0
                    VTextBoxText = 0
                    nColumnCounter = 0

                    ' The caption test runs before nDictIndex is read for the current row, so it
                    ' uses the index left by the previous row (0 on the first pass). It needs a
                    ' nonblank caption setting and no row from the second probe.
                    If Not Scheda2Iniziata Then
                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791008), "") <> "" And Not RowExists Then
                            mLabelSX = New Label()
                            mLabelSX.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
                            mLabelSX.TextAlign = ContentAlignment.TopCenter
                            mLabelSX.Width = Int(nElasticPanelWidth * 0.86)
                            mLabelSX.Height = 40
                            mLabelSX.Left = 5
                            mLabelSX.Top = rRowIndex
                            If HTextBoxLabel <> 0 Then mLabelSX.Width = HTextBoxLabel
                            If VTextBoxLabel <> 0 Then mLabelSX.Height = VTextBoxLabel
                            If HTextBoxText <> 0 Then mLabelSX.Left = HTextBoxText
                            If VTextBoxText <> 0 Then mLabelSX.Top = VTextBoxText
                            mLabelSX.ForeColor = Color.Blue
                            mLabelSX.Name = StringTable.ReadString(791041)
                            mLabelSX.Text = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791008), "")
                            Scheda2Iniziata = True
                            rRowIndex = rRowIndex + 45
                            nPanel.Controls.Add(mLabelSX)
                        End If
                    End If

                    ' The dictionary index from the field row is the key used for every settings
                    ' lookup that follows. A DBNull or non-numeric value makes CInt throw, which
                    ' ends the build in the Catch block.
                    nDictIndex = CInt(myReader2(StringTable.ReadString(791078)))

                    ' These four overrides come from settings columns, with a string-table default
                    ' when missing. CInt throws if a stored value is not numeric.
                    HTextBoxLabel = CInt(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791097), StringTable.ReadString(13378)))
                    VTextBoxLabel = CInt(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791108), StringTable.ReadString(13378)))
                    VTextBoxText = CInt(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791121), StringTable.ReadString(13378)))
                    HTextBoxText = CInt(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(814347), StringTable.ReadString(13378)))

                    ' The comma list, when present, wins over the four individual override columns
                    ' read just above.
                    PDfields = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791128), "")

                    If PDfields <> "" Then
                        NextLine = PDfields.ToString.Split(","c)

                        ' With at least four parts the order is top, left, width, height, and an
                        ' optional fifth part is the column offset. Example "120,40,300,25,10"
                        ' gives top 120, left 40, width 300, height 25 and offset 10. A
                        ' non-numeric part leaves that value as it was, and a list of fewer than
                        ' four parts is ignored.
                        If NextLine.Length >= 4 Then
                            If IsNumeric(NextLine(0)) Then VTextBoxText = Val(NextLine(0))
                            If IsNumeric(NextLine(1)) Then HTextBoxText = Val(NextLine(1))
                            If IsNumeric(NextLine(2)) Then HTextBoxLabel = Val(NextLine(2))
                            If IsNumeric(NextLine(3)) Then VTextBoxLabel = Val(NextLine(3))
                            If NextLine.Length >= 5 Then
                                If IsNumeric(NextLine(4)) Then nColumnCounter = Val(NextLine(4))
                            End If
                        End If
                    End If

                    ' A row is locked when its lock column equals the same entry that sMode is
                    ' tested against for view mode, or whenever bReadOnly is True.
                    If myReader2(StringTable.ReadString(785985)) = StringTable.ReadString(786279) Or bReadOnly Then
                        ExistKeyRows = True
                    Else
                        ExistKeyRows = False
                    End If

                    ' Locked rows whose column name starts with a particular six-character prefix
                    ' are left out entirely: no control, no label and no cursor move.
                    If Not (ExistKeyRows And Left(myReader2(StringTable.ReadString(791171)), 6) = StringTable.ReadString(791194)) Then

                        DictionaryAddIn.LogText = DictionaryAddIn.LogText + StringTable.ReadString(791207) + sTableName + Now.ToString + StringTable.ReadString(87886)

                        ' The data type from the field row picks the control family. One group of
                        ' type names is further split by the control-kind setting, and unknown
                        ' types fall to a plain text box.
                        Select Case myReader2(StringTable.ReadString(791240))
                            ' For these four type names the control-kind setting decides between
                            ' combo, tree, file list, link, grid, picture and check box. Without a
                            ' kind, a column-name prefix selects rich text, and anything else
                            ' becomes a text box.
                            Case StringTable.ReadString(791259), StringTable.ReadString(791268), StringTable.ReadString(791283), StringTable.ReadString(791294)
                                ' Multi-column combo box: sized from the default columns, filled
                                ' from fixed items, a list table or a script, and optionally given
                                ' a lookup button and a description label underneath.
                                If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToUpper.Trim = StringTable.ReadString(791328) Then
                                    ncmb = New daltaDex.advMultiColumnComboBox
                                    ' The default width is nHTextBoxLabel − 15 (373 for W = 615).
                                    ' Width, height, left and top overrides replace the defaults
                                    ' one by one.
                                    ncmb.Width = nHTextBoxLabel - 15
                                    ncmb.Top = rRowIndex + 25
                                    ncmb.Left = nHTextBoxText
                                    ncmb.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then ncmb.Width = HTextBoxLabel
                                    If VTextBoxLabel <> 0 Then ncmb.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then ncmb.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then ncmb.Top = VTextBoxText
                                    ' With a column offset the left edge becomes HTextBoxText +
                                    ' offset, even when no left override is set. Offset 150 with
                                    ' no left override gives left 150.
                                    If nColumnCounter <> 0 Then ncmb.Left = HTextBoxText + nColumnCounter
                                    ncmb.DropDownStyle = daltaDex.advMultiColumnComboBox.CustomDropDownStyle.DropDownList
                                    ' The tag joins the screen title, the table name with a
                                    ' title-based prefix removed, and the column name with one
                                    ' entry stripped, using a separator entry. The same composite
                                    ' is built for most controls and buttons below.
                                    ncmb.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    ncmb.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    ncmb.ColumnNum = 1
                                    ' The number of display columns comes from the settings and
                                    ' defaults to 1. Val turns a non-numeric setting into 0.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791345), "") <> "" Then
                                        ncmb.ColumnNum = Val(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791345), ""))
                                    Else
                                        ncmb.ColumnNum = 1
                                    End If
                                    ' An explicit column-width setting wins. Otherwise one column
                                    ' uses the full combo width as text, two or three columns use
                                    ' fixed entries, and any other count leaves ColumnWidth unset.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791370), "") <> "" Then
                                        ncmb.ColumnWidth = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791370), "")
                                    Else
                                        If ncmb.ColumnNum = 1 Then ncmb.ColumnWidth = ncmb.Width.ToString
                                        If ncmb.ColumnNum = 2 Then ncmb.ColumnWidth = StringTable.ReadString(791399)
                                        If ncmb.ColumnNum = 3 Then ncmb.ColumnWidth = StringTable.ReadString(791420)
                                    End If
                                    ' The list is cleared and a blank first item is added, so an
                                    ' empty selection is always available.
                                    ncmb.SelectedIndex = -1
                                    ncmb.Items.Clear()
                                    ncmb.Items.Add(New daltaDex.advMultiColumnComboBoxItem("", "", "", ""))
                                    ncmb.SourceDataString = New String() {StringTable.ReadString(791453), StringTable.ReadString(10713)}
                                    ncmb.CausesValidation = True
                                    ncmb.AccessibleDescription = pScreenTitle
                                    ' MaxLength comes straight from the column length in the field
                                    ' row.
                                    ncmb.MaxLength = myReader2(StringTable.ReadString(791462))
                                    ' Fixed items are separated by '|' and blank entries are
                                    ' skipped. Example "A| |B" adds A and B after the blank first
                                    ' item. An empty split result or a single empty part adds
                                    ' nothing.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791511), "") <> "" Then
                                        Dim ComboItems(200) As String
                                        ComboItems = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791511), "").Split("|"c)
                                        If Not (ComboItems.Length = 0 Or ComboItems.Length = 1 And ComboItems(0) = "") Then
                                            For Each ComboItem As String In ComboItems
                                                If ComboItem.Trim <> "" Then
                                                    ncmbItem = New daltaDex.advMultiColumnComboBoxItem(ComboItem.Trim, "", "", "")
                                                    ncmb.Items.Add(ncmbItem)
                                                End If
                                            Next
                                        End If
                                    End If
                                    ' A default-value script and a literal default are each
                                    ' copied, trimmed, only when nonblank. The combo keeps both
                                    ' for later use.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791534), "").ToString.Trim <> "" Then
                                        ncmb.DefaultValueSQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791534), "").ToString.Trim
                                    End If
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "").ToString.Trim <> "" Then
                                        ncmb.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "").ToString.Trim
                                    End If
                                    ' Live items are loaded only when a list-table or script
                                    ' setting exists. Otherwise the combo keeps just the blank and
                                    ' fixed items.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "") <> "" Or LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim <> "" Then
                                        DictionaryAddIn.EnsureConnected(False)
                                        cmd3.Connection = DictionaryAddIn.ReportConnection
                                        cmd3.CommandType = CommandType.Text
                                        ' With a list table, the query is assembled around its
                                        ' name. Which closing fragments are used depends on
                                        ' whether the upper-cased name contains a particular
                                        ' entry.
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString.Trim <> "" Then
                                            If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString.ToUpper.Contains(StringTable.ReadString(791640)) Then
                                                sQuery = StringTable.ReadString(791655) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(789266), "") + StringTable.ReadString(791706) & LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString & StringTable.ReadString(791803) & LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString & StringTable.ReadString(791814)
                                            Else
                                                sQuery = StringTable.ReadString(791655) + IIf(IsaList, DictionaryAddIn.ServerName2 + StringTable.ReadString(789266), "") + StringTable.ReadString(791706) & LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString & StringTable.ReadString(791897) & LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString & StringTable.ReadString(791936)
                                            End If
                                        End If
                                        ' A script setting replaces the query built from the list
                                        ' table and is also stored on the combo, so the script
                                        ' wins when both settings are present.
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim <> "" Then
                                            sQuery = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim
                                            ncmb.SQLScript = sQuery
                                        End If
                                        ' A query containing a particular entry is not run now;
                                        ' the combo keeps only its script. Anything else is run
                                        ' immediately through cmd3.
                                        If Not sQuery.Contains(StringTable.ReadString(792037)) Then
                                            cmd3.CommandText = sQuery
                                            myReader3 = cmd3.ExecuteReader
                                            ncmb.LoadingType = daltaDex.advMultiColumnComboBox.CaricamentoCombo.ComboBoxItem
                                            bHasLabel = False
                                            ' Each row of the result becomes an item, and items
                                            ' whose trimmed text is empty are dropped.
                                            Do While myReader3.Read()
                                                ' With two or more result columns, column 0 is the
                                                ' key and column 1 the description. The combo then
                                                ' records its list table, script and the key field's
                                                ' name, and the description label below is created.
                                                If myReader3.FieldCount > 1 Then
                                                    bHasLabel = True
                                                    ncmb.ListTable = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString.Trim
                                                    ncmb.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim
                                                    ncmb.KeyField = myReader3.GetName(0)
                                                    ncmbItem = New daltaDex.advMultiColumnComboBoxItem(myReader3(0).ToString.Trim, myReader3(1).ToString.Trim, "", "")
                                                ElseIf myReader3.FieldCount = 1 Then
                                                    ncmbItem = New daltaDex.advMultiColumnComboBoxItem(myReader3(0).ToString.Trim, "", "", "")
                                                Else
                                                    ' A result row with no columns adds a fixed
                                                    ' placeholder item instead of data.
                                                    ncmbItem = New daltaDex.advMultiColumnComboBoxItem(StringTable.ReadString(792040), "", "", "")
                                                End If
                                                If ncmbItem.Text.Trim <> "" Then
                                                    ncmb.Items.Add(ncmbItem)
                                                End If
                                            Loop
                                            myReader3.Close()
                                        End If
                                        ' Autocomplete suggests and appends from the items already
                                        ' in the list.
                                        ncmb.AutoCompleteSource = AutoCompleteSource.ListItems
                                        ncmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                                        ' For one particular style the combo gives up 20 pixels on
                                        ' the right to a 23-pixel lookup button, which opens the
                                        ' notes panel.
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToUpper.Trim = StringTable.ReadString(792068) Then
                                            ncmb.AutoCompleteSource = AutoCompleteSource.ListItems
                                            ncmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                                            ncmb.Width = ncmb.Width - 20
                                            sButton = New System.Windows.Forms.Button
                                            ' The button sits right after the shortened combo. Its
                                            ' top follows the top override, or rRowIndex − 2
                                            ' without one.
                                            sButton.Left = ncmb.Left + ncmb.Width
                                            sButton.FlatStyle = FlatStyle.Flat
                                            sButton.BackColor = Color.Transparent
                                            sButton.FlatAppearance.BorderSize = 0
                                            If VTextBoxText <> 0 Then
                                                sButton.Top = VTextBoxText
                                            Else
                                                sButton.Top = rRowIndex - 2
                                            End If
                                            sButton.Width = 23
                                            sButton.Name = StringTable.ReadString(792081)
                                            ' This tag has a fourth part, the list-table setting,
                                            ' after the usual three.
                                            sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "") + StringTable.ReadString(18986) + LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791602), "").ToString
                                            sButton.Image = ImageResources.resultset_next
                                            AddHandler sButton.Click, AddressOf ShowNotesPanel
                                            nPanel.Controls.Add(sButton)
                                        End If
                                        ' The description label is 14 pixels high, sits 21 pixels
                                        ' below the combo and spans the combo plus the button
                                        ' width. Its name is a fixed prefix plus the stripped
                                        ' column name, so it can be found by column.
                                        If bHasLabel Then
                                            nLabel = New Label
                                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.5)
                                            nLabel.Left = nHTextBoxText
                                            nLabel.FlatStyle = FlatStyle.Flat
                                            nLabel.BackColor = Color.Transparent
                                            nLabel.Top = ncmb.Top + 21
                                            nLabel.Text = ""
                                            nLabel.TextAlign = ContentAlignment.TopLeft
                                            nLabel.Width = ncmb.Width + 23
                                            nLabel.Height = 14
                                            nLabel.Name = StringTable.ReadString(792108) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                            nPanel.Controls.Add(nLabel)
                                        End If
                                    End If
                                    ' The selection is cleared once more after loading, because
                                    ' items and defaults were set above. The HasLabel flag is kept
                                    ' for the row advance at the end.
                                    ncmb.SelectedItem = Nothing
                                    ncmb.SelectedIndex = -1
                                    ncmb.SelectedValue = ""
                                    ncmb.Text = ""
                                    ncmb.HasLabel = bHasLabel
                                    ' The change handler is attached only after the resets above,
                                    ' so clearing the selection during the build does not trigger
                                    ' it.
                                    AddHandler ncmb.SelectedIndexChanged, AddressOf UpdateLabelFromComboSelection
                                    sControl = ncmb
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792141) Then
                                    ' Tree view: the script setting becomes SecondaryText, and the
                                    ' tree is filled through PopulateTreeFromQuery only when that
                                    ' script is nonblank.
                                    myTreeView = New daltaDex.advTreeView
                                    myTreeView.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    myTreeView.SecondaryText = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                    myTreeView.BackColor = SystemColors.ButtonFace
                                    myTreeView.Width = Int(nElasticPanelWidth * 0.85)
                                    myTreeView.Height = 90
                                    myTreeView.Left = 27
                                    myTreeView.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    myTreeView.Top = rRowIndex + 15
                                    ' Tree overrides keep a fixed inset: width −25, height −28,
                                    ' left +25 and top +15. Example: width override 400 gives 375.
                                    If HTextBoxLabel <> 0 Then myTreeView.Width = HTextBoxLabel - 25
                                    If VTextBoxLabel <> 0 Then myTreeView.Height = VTextBoxLabel - 28
                                    If HTextBoxText <> 0 Then myTreeView.Left = HTextBoxText + 25
                                    If VTextBoxText <> 0 Then myTreeView.Top = VTextBoxText + 15
                                    myTreeView.CausesValidation = True
                                    myTreeView.Text = ""
                                    myTreeView.AccessibleDescription = pScreenTitle
                                    AddHandler myTreeView.AfterSelect, AddressOf ApplyTextValue
                                    ' Filled trees keep their selection visible and draw node text
                                    ' through DrawTreeNodeDefault.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "") <> "" Then
                                        PopulateTreeFromQuery(myTreeView, "", "", "", "", "", "")
                                        myTreeView.HideSelection = False
                                        myTreeView.DrawMode = TreeViewDrawMode.OwnerDrawText
                                        AddHandler myTreeView.DrawNode, AddressOf DrawTreeNodeDefault
                                    End If
                                    sControl = myTreeView
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792158) Then
                                    ' File attachment list: it takes the screen title as window
                                    ' name and KeyName1 as target, and routes add, rename, delete,
                                    ' save-as, category, open, info and fill or unfill events to
                                    ' handlers of this class.
                                    myAdvFiles = New daltaDex.advFiles
                                    myAdvFiles.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    myAdvFiles.btnScanner.Tag = myAdvFiles.Tag
                                    myAdvFiles.GPWindowName = pScreenTitle
                                    myAdvFiles.GPTarget = KeyName1
                                    myAdvFiles.AllowDrop = True
                                    myAdvFiles.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                    ' Moving column 3 to display position 1 needs at least four
                                    ' list columns; with fewer, the indexer throws and the build
                                    ' ends in the Catch block.
                                    myAdvFiles.nListView.Columns(3).DisplayIndex = 1
                                    myAdvFiles.BackColor = SystemColors.ButtonFace
                                    myAdvFiles.Width = Int(nElasticPanelWidth * 0.85)
                                    myAdvFiles.Height = 120
                                    myAdvFiles.Left = 1
                                    myAdvFiles.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    myAdvFiles.Top = rRowIndex + 15
                                    If HTextBoxLabel <> 0 Then myAdvFiles.Width = HTextBoxLabel - 25
                                    If VTextBoxLabel <> 0 Then myAdvFiles.Height = VTextBoxLabel - 28
                                    If HTextBoxText <> 0 Then myAdvFiles.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then myAdvFiles.Top = VTextBoxText + 15
                                    myAdvFiles.CausesValidation = True
                                    myAdvFiles.Text = ""
                                    myAdvFiles.AccessibleDescription = pScreenTitle
                                    AddHandler myAdvFiles.advAddFile, AddressOf SaveFileToDatabase
                                    AddHandler myAdvFiles.advRenameFile, AddressOf RenameSelectedItems
                                    AddHandler myAdvFiles.advDeleteFile, AddressOf DeleteSelectedItems
                                    AddHandler myAdvFiles.advSaveAs, AddressOf SaveAttachment
                                    AddHandler myAdvFiles.advCategory, AddressOf EditSelectedItems
                                    AddHandler myAdvFiles.advOpenFile, AddressOf OpenAttachment
                                    AddHandler myAdvFiles.advFileInfo, AddressOf ShowFirstItemDetails
                                    AddHandler myAdvFiles.advFillWindow, AddressOf BringPanelToFront
                                    AddHandler myAdvFiles.advDontFillWindow, AddressOf AnchorControlOnLoad
                                    ' The scanner event is wired only when scanning is enabled for
                                    ' the add-in.
                                    If DictionaryAddIn.ScannerEnabled Then AddHandler myAdvFiles.advScanner, AddressOf OpenFileView
                                    sControl = myAdvFiles
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792189) Then
                                    ' Link label: its click opens a link through OpenLinkOnClick,
                                    ' and its script setting is kept on the control.
                                    nLinkLabel = New daltaDex.advLinkLabel
                                    nLinkLabel.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    nLinkLabel.Width = Int(nElasticPanelWidth * 0.85)
                                    nLinkLabel.Height = 20
                                    nLinkLabel.Left = nHTextBoxText
                                    nLinkLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    nLinkLabel.Top = rRowIndex
                                    ' With a width override, the column offset is subtracted from
                                    ' the width. Any nonzero offset also replaces the left edge
                                    ' outright, and this happens after the left override.
                                    If HTextBoxLabel <> 0 Then nLinkLabel.Width = HTextBoxLabel - nColumnCounter
                                    If VTextBoxLabel <> 0 Then nLinkLabel.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then nLinkLabel.Left = HTextBoxText
                                    If nColumnCounter <> 0 Then nLinkLabel.Left = nColumnCounter
                                    If VTextBoxText <> 0 Then nLinkLabel.Top = VTextBoxText
                                    nLinkLabel.CausesValidation = True
                                    nLinkLabel.Text = ""
                                    nLinkLabel.AccessibleDescription = pScreenTitle
                                    nLinkLabel.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString
                                    AddHandler nLinkLabel.LinkClicked, AddressOf OpenLinkOnClick
                                    sControl = nLinkLabel
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792208) Then
                                    ' Data grid: read-only, no adding or deleting rows, but
                                    ' columns can be reordered and resized, and copies include the
                                    ' headers. Rows come from the script setting stored in
                                    ' FromScript.
                                    nDataGridView = New daltaDex.advDataGridView
                                    nDataGridView.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    nDataGridView.AllowUserToAddRows = False
                                    nDataGridView.AllowUserToDeleteRows = False
                                    nDataGridView.ReadOnly = True
                                    nDataGridView.EnableHeadersVisualStyles = False
                                    nDataGridView.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
                                    nDataGridView.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                                    nDataGridView.AllowUserToOrderColumns = True
                                    nDataGridView.AllowUserToResizeColumns = True
                                    nDataGridView.AllowUserToResizeRows = True
                                    ' Rows get a number painted after drawing, and data errors go
                                    ' to HandleGridDataError. Escape handling and losing focus are
                                    ' wired as well.
                                    AddHandler nDataGridView.RowPostPaint, AddressOf DrawRowNumber
                                    AddHandler nDataGridView.DataError, AddressOf HandleGridDataError
                                    AddHandler nDataGridView.KeyUp, AddressOf ResetDockOnEscape
                                    AddHandler nDataGridView.LostFocus, AddressOf AnchorControlOnLoad

                                    nDataGridView.Width = Int(nElasticPanelWidth * 0.85)
                                    nDataGridView.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    nDataGridView.Left = 27
                                    nDataGridView.Top = rRowIndex + 15
                                    nDataGridView.Height = 105
                                    nDataGridView.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 7)
                                    nDataGridView.RowHeadersWidth = 30

                                    ' Grid overrides: width −25 and left +25 keep the 25-pixel
                                    ' button strip on the left free. The top override adds 12.
                                    If HTextBoxLabel <> 0 Then nDataGridView.Width = HTextBoxLabel - 25
                                    If VTextBoxLabel <> 0 Then nDataGridView.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then nDataGridView.Left = HTextBoxText + 25
                                    If VTextBoxText <> 0 Then nDataGridView.Top = VTextBoxText + 12

                                    nDataGridView.CausesValidation = True
                                    nDataGridView.Text = ""
                                    nDataGridView.AccessibleDescription = pScreenTitle
                                    nDataGridView.FromScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString

                                    ' The first of two 24-pixel buttons in the left strip; its
                                    ' click handler is HandleNoOp.
                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 2
                                    sButton.Top = rRowIndex + 15
                                    sButton.Width = 24
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 15
                                    sButton.Name = StringTable.ReadString(792225)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.tab_action_refresh_blue
                                    AddHandler sButton.Click, AddressOf HandleNoOp
                                    nPanel.Controls.Add(sButton)

                                    ' The second button brings the panel to front. Its tag has an
                                    ' extra prefix entry before the usual composite.
                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 2
                                    sButton.Top = rRowIndex + 40
                                    sButton.Width = 24
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 40
                                    sButton.Name = StringTable.ReadString(792248)
                                    sButton.Tag = StringTable.ReadString(792275) + pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.tab_page_right
                                    AddHandler sButton.Click, AddressOf BringPanelToFront
                                    nPanel.Controls.Add(sButton)

                                    sControl = nDataGridView
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792298) Then
                                    ' Picture chosen by control kind, with a large style and a
                                    ' small one. Both get open, preview and delete buttons beside
                                    ' the image.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper.Trim = StringTable.ReadString(792319) Then
                                        HTextBoxPictureBx = New PictureBox
                                        HTextBoxPictureBx.SizeMode = PictureBoxSizeMode.Zoom
                                        HTextBoxPictureBx.BorderStyle = BorderStyle.FixedSingle
                                        HTextBoxPictureBx.Width = Int(nElasticPanelWidth * 0.93) - 35
                                        HTextBoxPictureBx.Height = 220
                                        HTextBoxPictureBx.Left = 30
                                        HTextBoxPictureBx.Top = rRowIndex
                                        If HTextBoxLabel <> 0 Then HTextBoxPictureBx.Width = HTextBoxLabel
                                        If VTextBoxLabel <> 0 Then HTextBoxPictureBx.Height = VTextBoxLabel
                                        If HTextBoxText <> 0 Then HTextBoxPictureBx.Left = HTextBoxText
                                        If VTextBoxText <> 0 Then HTextBoxPictureBx.Top = VTextBoxText
                                        sControl = HTextBoxPictureBx

                                        ' The buttons stand in a column 25 pixels apart, at the
                                        ' left of the panel or 27 pixels left of the left
                                        ' override.
                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = 0
                                        sButton.Top = rRowIndex
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText
                                        sButton.Name = StringTable.ReadString(792328)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Toolbar_Open
                                        hh.SetToolTip(sButton, StringTable.ReadString(792349))
                                        ' Open and delete are disabled for locked rows, and their
                                        ' handlers are only attached when the row is not locked.
                                        ' Preview stays available.
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf BrowsePictureFile
                                        End If
                                        nPanel.Controls.Add(sButton)

                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = 0
                                        sButton.Top = rRowIndex + 25
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 25
                                        sButton.Name = StringTable.ReadString(792360)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.tab_arrow_right
                                        AddHandler sButton.Click, AddressOf ShowPicturePreview
                                        nPanel.Controls.Add(sButton)

                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = 0
                                        sButton.Top = rRowIndex + 50
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 50
                                        sButton.Name = StringTable.ReadString(792385)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Toolbar_Delete
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf ClearPicturePreview
                                        End If
                                    Else
                                        ' Small style: a 104 × 80 picture at the default left
                                        ' column, with the three buttons 27 pixels to its left.
                                        HTextBoxPictureBx = New PictureBox
                                        HTextBoxPictureBx.SizeMode = PictureBoxSizeMode.Zoom
                                        HTextBoxPictureBx.BorderStyle = BorderStyle.FixedSingle
                                        HTextBoxPictureBx.Left = nHTextBoxText
                                        HTextBoxPictureBx.Width = 104
                                        HTextBoxPictureBx.Height = 80
                                        HTextBoxPictureBx.Top = rRowIndex
                                        If HTextBoxLabel <> 0 Then HTextBoxPictureBx.Width = HTextBoxLabel
                                        If VTextBoxLabel <> 0 Then HTextBoxPictureBx.Height = VTextBoxLabel
                                        If HTextBoxText <> 0 Then HTextBoxPictureBx.Left = HTextBoxText
                                        If VTextBoxText <> 0 Then HTextBoxPictureBx.Top = VTextBoxText
                                        sControl = HTextBoxPictureBx
                                        sControl.Left = nHTextBoxText

                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = nHTextBoxText - 27
                                        sButton.Top = rRowIndex
                                        sButton.Width = 26
                                        sButton.Height = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText
                                        sButton.Name = StringTable.ReadString(792328)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Toolbar_Open
                                        hh.SetToolTip(sButton, StringTable.ReadString(792349))
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf BrowsePictureFile
                                        End If
                                        nPanel.Controls.Add(sButton)

                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = nHTextBoxText - 27
                                        sButton.Top = rRowIndex + 25
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 25
                                        sButton.Name = StringTable.ReadString(792360)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.tab_arrow_right
                                        AddHandler sButton.Click, AddressOf ShowPicturePreview
                                        nPanel.Controls.Add(sButton)

                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = nHTextBoxText - 27
                                        sButton.Top = rRowIndex + 50
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText - 27
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 50
                                        sButton.Name = StringTable.ReadString(792385)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Toolbar_Delete
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf ClearPicturePreview
                                        End If
                                    End If
                                    ' The delete button created last in either style above is
                                    ' added to the panel here, shared by both branches.
                                    nPanel.Controls.Add(sButton)

                                    ' The scanner button appears only when scanning is enabled and
                                    ' the field's scanner flag matches. It is placed 52 pixels
                                    ' left of the default column, next to the preview button.
                                    If DictionaryAddIn.ScannerEnabled And LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792410), "").ToString.ToUpper.Trim = StringTable.ReadString(39355) Then
                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = nHTextBoxText - 52
                                        sButton.Top = rRowIndex + 25
                                        sButton.Width = 26
                                        sButton.Name = StringTable.ReadString(792425)
                                        sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Scanner1
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf OpenFileView
                                        End If
                                        nPanel.Controls.Add(sButton)
                                    End If
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper.Trim = StringTable.ReadString(792452) Then
                                    ' Check box chosen by control kind. The left override is
                                    ' shifted by 30% of the panel width: left 20 with W = 615
                                    ' gives 20 + 184 = 204.
                                    nCheckBox = New daltaDex.advCheckBox
                                    nCheckBox.CausesValidation = True
                                    sControl = nCheckBox
                                    nCheckBox.Left = nHTextBoxText
                                    nCheckBox.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then nCheckBox.Width = HTextBoxLabel
                                    If VTextBoxLabel <> 0 Then nCheckBox.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then nCheckBox.Left = HTextBoxText + Int(nElasticPanelWidth * 0.3)
                                    If VTextBoxText <> 0 Then nCheckBox.Top = VTextBoxText
                                    nCheckBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim
                                    sControl = nCheckBox
                                ElseIf Left(myReader2(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) And aSearchType <> StringTable.ReadString(792486) Then
                                    nRichTextBox = New daltaDex.advRichTextBox
                                    nRichTextBox.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9)
                                    nRichTextBox.BorderStyle = BorderStyle.None
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper.Trim = StringTable.ReadString(778085) Then nRichTextBox.Format = StringTable.ReadString(778085)
                                    nRichTextBox.Top = rRowIndex + 25
                                    nRichTextBox.Multiline = True
                                    nRichTextBox.Width = nElasticPanelWidth - 25
                                    nRichTextBox.Height = 70
                                    nRichTextBox.Left = 3
                                    nRichTextBox.ReadOnly = True
                                    nRichTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    aSearchType = StringTable.ReadString(792486)
                                    sControl = nRichTextBox
                                Else
                                    ' Default text box for this type group. DataSize and MaxLength
                                    ' both come from the column length in the field row.
                                    DataColumnTextBox = New daltaDex.advTextBox
                                    DataColumnTextBox.DataType = StringTable.ReadString(778085)
                                    DataColumnTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    DataColumnTextBox.DataSize = myReader2(StringTable.ReadString(791462))
                                    DataColumnTextBox.MaxLength = myReader2(StringTable.ReadString(791462))

                                    ' Short columns (length below 15) get a fixed 110-pixel box;
                                    ' longer ones fill the default width less 25.
                                    If myReader2(StringTable.ReadString(791462)) < 15 Then
                                        DataColumnTextBox.Width = 110
                                    Else
                                        DataColumnTextBox.Width = nHTextBoxLabel - 25
                                    End If

                                    ' A lookup setting narrows the box to nHTextBoxLabel − 37 and
                                    ' puts a 22-pixel lookup button right after it. The button tag
                                    ' adds a stripped fourth part from another settings column.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToString.Trim <> "" Then
                                        DataColumnTextBox.Width = nHTextBoxLabel - 37

                                        sButton = New System.Windows.Forms.Button
                                        sButton.FlatStyle = FlatStyle.Flat
                                        sButton.Left = nHTextBoxText + DataColumnTextBox.Width
                                        sButton.Top = rRowIndex
                                        sButton.Width = 22
                                        sButton.Height = DataColumnTextBox.Height
                                        sButton.Name = StringTable.ReadString(792512)
                                        sButton.Anchor = AnchorStyles.Right Or AnchorStyles.Top
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "") + StringTable.ReadString(18986) + Replace(LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792531), ""), StringTable.ReadString(108849), "")
                                        sButton.Image = ImageResources.Field_Lookup

                                        ' Each lookup name is compared separately and attaches its
                                        ' own handler. A value matching none of the names still
                                        ' gets the button, but with no click handler.
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787107) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnCustomerLookupClick
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787124) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnItemNumberLookupClick
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787141) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OpenLocationLookup
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787192) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnVendorLookupClick
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787226) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnSopProspectLookupClick
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(788118) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OpenAssetLookup
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787578) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnPoDocumentLookupClick
                                        End If
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792499), "").ToUpper.Trim = StringTable.ReadString(787290) Then
                                            AddHandler sButton.Click, AddressOf LookupHandlers.OnSopDocumentLookupClick
                                        End If

                                        nPanel.Controls.Add(sButton)
                                    End If

                                    ' The read-only flag only shows the box as read-only and
                                    ' removes it from tab order. The control itself stays enabled.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792554), "") <> "" Then
                                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792554), "").ToUpper.Trim = StringTable.ReadString(39355) Then
                                            DataColumnTextBox.ShowAsReadOnly = True
                                            DataColumnTextBox.TabStop = False
                                        End If
                                    End If

                                    DataColumnTextBox.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "")
                                    DataColumnTextBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                    ' Autocomplete suggestions come from the first column of the
                                    ' autocomplete script. The script is run now unless it
                                    ' contains the deferral entry, and Enter handling is attached
                                    ' in either case.
                                    If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792577), "").ToString.Trim <> "" Then
                                        DataColumnTextBox.AutoCompleteScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792577), "").ToString
                                        DictionaryAddIn.EnsureConnected(False)
                                        cmd3.Connection = DictionaryAddIn.ReportConnection
                                        cmd3.CommandType = CommandType.Text
                                        sQuery = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792577), "").ToString.Trim
                                        If Not sQuery.Contains(StringTable.ReadString(792037)) Then
                                            cmd3.CommandText = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792577), "").ToString.Trim
                                            myReader3 = cmd3.ExecuteReader
                                            Do While myReader3.Read()
                                                If Not myReader3(0) Is Nothing Then DataColumnTextBox.AutoCompleteCustomSource.Add(myReader3(0).ToString.Trim)
                                            Loop
                                            myReader3.Close()
                                        End If
                                        DataColumnTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
                                        DataColumnTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend

                                        AddHandler DataColumnTextBox.KeyUp, AddressOf HandleEnterKeyDown
                                    End If

                                    ' Here overrides are relative to the default column: left
                                    ' becomes HTextBoxText + nHTextBoxText and width becomes
                                    ' HTextBoxLabel − nHTextBoxText. With W = 615, left 20 and
                                    ' width 400 give left 204 and width 216.
                                    DataColumnTextBox.Left = nHTextBoxText
                                    DataColumnTextBox.Top = rRowIndex
                                    DataColumnTextBox.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then DataColumnTextBox.Width = HTextBoxLabel - nHTextBoxText
                                    If VTextBoxLabel <> 0 Then DataColumnTextBox.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then DataColumnTextBox.Left = HTextBoxText + nHTextBoxText
                                    If VTextBoxText <> 0 Then DataColumnTextBox.Top = VTextBoxText
                                    sControl = DataColumnTextBox
                                End If
                            ' Date-like types: a typed text box with a calendar button. Its
                            ' KeyPress is filtered, and entering or leaving the box runs the date
                            ' handlers.
                            Case StringTable.ReadString(113250), StringTable.ReadString(792614), StringTable.ReadString(113241)
                                DataColumnTextBox = New daltaDex.advTextBox
                                DataColumnTextBox.DataType = StringTable.ReadString(792641)
                                DataColumnTextBox.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "")
                                DataColumnTextBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")

                                ' The default width is nHTextBoxLabel − 42, leaving room for the
                                ' 22-pixel button. Overrides follow the same relative rule as
                                ' plain text boxes.
                                DataColumnTextBox.Width = nHTextBoxLabel - 42
                                DataColumnTextBox.Left = nHTextBoxText
                                DataColumnTextBox.Top = rRowIndex
                                If HTextBoxLabel <> 0 Then DataColumnTextBox.Width = HTextBoxLabel - nHTextBoxText
                                If VTextBoxLabel <> 0 Then DataColumnTextBox.Height = VTextBoxLabel
                                If HTextBoxText <> 0 Then DataColumnTextBox.Left = HTextBoxText + nHTextBoxText
                                If VTextBoxText <> 0 Then DataColumnTextBox.Top = VTextBoxText
                                DataColumnTextBox.AccessibleDescription = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                AddHandler DataColumnTextBox.KeyPress, AddressOf FilterKeyPress

                                ' The calendar button keeps to the box's right edge, adding the
                                ' left override and the default column to the box width when an
                                ' override exists. It matches the box's height override.
                                sButton = New System.Windows.Forms.Button
                                sButton.FlatAppearance.BorderColor = Color.LightGray
                                sButton.FlatStyle = FlatStyle.Flat
                                sButton.Left = nHTextBoxText + DataColumnTextBox.Width
                                sButton.Top = rRowIndex
                                sButton.Width = 22
                                sButton.Height = DataColumnTextBox.Height
                                If VTextBoxLabel <> 0 Then sButton.Height = VTextBoxLabel
                                If HTextBoxText <> 0 Then sButton.Left = HTextBoxText + nHTextBoxText + DataColumnTextBox.Width
                                If VTextBoxText <> 0 Then sButton.Top = VTextBoxText
                                sButton.Name = StringTable.ReadString(792512)
                                sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                sButton.Image = ImageResources.Field_Calendar
                                AddHandler sButton.Click, AddressOf PickDateInDialog
                                nPanel.Controls.Add(sButton)
                                sControl = DataColumnTextBox
                                ' The Enter and Leave handlers are wired through the Control
                                ' reference, so they apply to the text box just assigned.
                                AddHandler sControl.Enter, AddressOf SelectDateField
                                AddHandler sControl.Leave, AddressOf FormatDateField
                            ' For this type the check box spans the panel less 35 pixels and
                            ' carries its own caption: the column name with one entry replaced. No
                            ' separate label is added for it later.
                            Case StringTable.ReadString(792650)
                                nCheckBox = New daltaDex.advCheckBox
                                nCheckBox.CausesValidation = True
                                nCheckBox.Width = nElasticPanelWidth - 35
                                nCheckBox.Left = 2
                                nCheckBox.Top = rRowIndex
                                nCheckBox.Label = Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(16370), StringTable.ReadString(792657)).ToString.Trim
                                If HTextBoxLabel <> 0 Then nCheckBox.Width = HTextBoxLabel
                                If VTextBoxLabel <> 0 Then nCheckBox.Height = VTextBoxLabel
                                If HTextBoxText <> 0 Then nCheckBox.Left = HTextBoxText
                                If VTextBoxText <> 0 Then nCheckBox.Top = VTextBoxText - 2
                                nCheckBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "").ToString.Trim
                                sControl = nCheckBox
                            ' Picture data type: clicking the image runs PasteImageFromClipboard.
                            ' The large style reserves a 31-pixel strip on the left for the
                            ' buttons.
                            Case StringTable.ReadString(792662)
                                HTextBoxPictureBx = New PictureBox
                                HTextBoxPictureBx.SizeMode = PictureBoxSizeMode.Zoom
                                HTextBoxPictureBx.BorderStyle = BorderStyle.FixedSingle
                                AddHandler HTextBoxPictureBx.Click, AddressOf PasteImageFromClipboard
                                ' Large style: width Int(W × 0.93) − 40, 180 high. Overrides are
                                ' offset to match the strip: width −28, left +31, top +15.
                                If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper.Trim = StringTable.ReadString(792319) Then
                                    HTextBoxPictureBx.Width = Int(nElasticPanelWidth * 0.93) - 40
                                    HTextBoxPictureBx.Height = 180
                                    HTextBoxPictureBx.Left = 31
                                    HTextBoxPictureBx.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then HTextBoxPictureBx.Width = HTextBoxLabel - 28
                                    If VTextBoxLabel <> 0 Then HTextBoxPictureBx.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then HTextBoxPictureBx.Left = HTextBoxText + 31
                                    If VTextBoxText <> 0 Then HTextBoxPictureBx.Top = VTextBoxText + 15
                                    sControl = HTextBoxPictureBx

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 5
                                    sButton.Top = rRowIndex + 15
                                    sButton.Width = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText + 5
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 15
                                    sButton.Name = StringTable.ReadString(792328)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.Toolbar_Open
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792673))
                                    If ExistKeyRows Then
                                        sButton.Enabled = False
                                    Else
                                        AddHandler sButton.Click, AddressOf BrowsePictureFile
                                    End If
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 5
                                    sButton.Top = rRowIndex + 40
                                    sButton.Width = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText + 5
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 40
                                    sButton.Name = StringTable.ReadString(792360)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.tab_arrow_right
                                    AddHandler sButton.Click, AddressOf ShowPicturePreview
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792722))
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 5
                                    sButton.Top = rRowIndex + 65
                                    sButton.Width = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText + 5
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 65
                                    sButton.Name = StringTable.ReadString(792385)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.Toolbar_Delete
                                    If ExistKeyRows Then
                                        sButton.Enabled = False
                                    Else
                                        AddHandler sButton.Click, AddressOf ClearPicturePreview
                                    End If
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792775))
                                    nPanel.Controls.Add(sButton)

                                    ' The scanner button stands 95 pixels below the row, under the
                                    ' three 25-pixel-spaced buttons.
                                    If DictionaryAddIn.ScannerEnabled And LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792410), "").ToUpper.Trim = StringTable.ReadString(39355) Then
                                        sButton = New System.Windows.Forms.Button
                                        sButton.Left = 5
                                        sButton.Top = rRowIndex + 95
                                        sButton.Width = 26
                                        If HTextBoxText <> 0 Then sButton.Left = HTextBoxText + 5
                                        If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 95
                                        sButton.Name = StringTable.ReadString(792425)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                        sButton.Image = ImageResources.Scanner1
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf OpenFileView
                                        End If
                                        nPanel.Controls.Add(sButton)
                                    End If
                                Else
                                    ' Small style: a 104 × 80 image 22 pixels right of the default
                                    ' column, leaving space for 30-pixel buttons between the
                                    ' caption and the image.
                                    HTextBoxPictureBx.Width = 104
                                    HTextBoxPictureBx.Height = 80
                                    HTextBoxPictureBx.Top = rRowIndex
                                    HTextBoxPictureBx.Left = nHTextBoxText + 22
                                    If HTextBoxLabel <> 0 Then HTextBoxPictureBx.Width = HTextBoxLabel
                                    If VTextBoxLabel <> 0 Then HTextBoxPictureBx.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then HTextBoxPictureBx.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then HTextBoxPictureBx.Top = VTextBoxText
                                    sControl = HTextBoxPictureBx

                                    ' The buttons here are 26 pixels apart vertically and start 8
                                    ' pixels left of the default column, or at the left override.
                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = nHTextBoxText - 8
                                    sButton.Top = rRowIndex
                                    sButton.Width = 30
                                    sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText
                                    sButton.Name = StringTable.ReadString(792328)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.Toolbar_Open
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792800))
                                    If ExistKeyRows Then
                                        sButton.Enabled = False
                                    Else
                                        AddHandler sButton.Click, AddressOf BrowsePictureFile
                                    End If
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = nHTextBoxText - 8
                                    sButton.Top = rRowIndex + 26
                                    sButton.Width = 30
                                    sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 26
                                    sButton.Name = StringTable.ReadString(792360)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.tab_arrow_right
                                    AddHandler sButton.Click, AddressOf ShowPicturePreview
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792827))
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = nHTextBoxText - 8
                                    sButton.Top = rRowIndex + 52
                                    sButton.Width = 30
                                    sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 52
                                    sButton.Name = StringTable.ReadString(792385)
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.Toolbar_Delete
                                    If ExistKeyRows Then
                                        sButton.Enabled = False
                                    Else
                                        AddHandler sButton.Click, AddressOf ClearPicturePreview
                                    End If
                                    buttonToolTip.SetToolTip(sButton, StringTable.ReadString(792880))
                                    nPanel.Controls.Add(sButton)

                                    If DictionaryAddIn.ScannerEnabled And LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792410), "").ToUpper.Trim = StringTable.ReadString(39355) Then
                                        sButton = New System.Windows.Forms.Button
                                        ' The scanner button sits 37 pixels left of the default
                                        ' column, beside the preview button.
                                        sButton.Left = nHTextBoxText - 60 + 23
                                        sButton.Top = rRowIndex + 26
                                        sButton.Width = 30
                                        sButton.Height = 26
                                        sButton.Name = StringTable.ReadString(792425)
                                        sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                        sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                        sButton.Image = ImageResources.Scanner1
                                        If ExistKeyRows Then
                                            sButton.Enabled = False
                                        Else
                                            AddHandler sButton.Click, AddressOf OpenFileView
                                        End If
                                        nPanel.Controls.Add(sButton)
                                    End If
                                End If
                            ' Numeric types: a check box when the control kind asks for one,
                            ' otherwise a typed text box with the column's decimals. Here the kind
                            ' is upper-cased but not trimmed.
                            Case StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792929), StringTable.ReadString(792944), StringTable.ReadString(792957), StringTable.ReadString(792968), StringTable.ReadString(792983), StringTable.ReadString(792998)
                                If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper = StringTable.ReadString(792452) Then
                                    nCheckBox = New daltaDex.advCheckBox
                                    nCheckBox.CausesValidation = True
                                    nCheckBox.Left = nHTextBoxText
                                    nCheckBox.Top = rRowIndex
                                    nCheckBox.Width = 15
                                    If HTextBoxLabel <> 0 Then nCheckBox.Width = HTextBoxLabel - nHTextBoxText
                                    If VTextBoxLabel <> 0 Then nCheckBox.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then nCheckBox.Left = HTextBoxText + nHTextBoxText
                                    If VTextBoxText <> 0 Then nCheckBox.Top = VTextBoxText
                                    sControl = nCheckBox
                                Else
                                    DataColumnTextBox = New daltaDex.advTextBox
                                    ' The data type and decimals are copied as raw reader values.
                                    ' Key presses are filtered and the box width defaults to
                                    ' nHTextBoxLabel − 15.
                                    DataColumnTextBox.DataType = myReader2(StringTable.ReadString(791240))
                                    DataColumnTextBox.Decimals = myReader2(StringTable.ReadString(793009))
                                    DataColumnTextBox.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "")
                                    DataColumnTextBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                    DataColumnTextBox.Width = nHTextBoxLabel - 15
                                    DataColumnTextBox.Left = nHTextBoxText
                                    DataColumnTextBox.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then DataColumnTextBox.Width = HTextBoxLabel - nHTextBoxText
                                    If VTextBoxLabel <> 0 Then DataColumnTextBox.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then DataColumnTextBox.Left = HTextBoxText + nHTextBoxText
                                    If VTextBoxText <> 0 Then DataColumnTextBox.Top = VTextBoxText
                                    AddHandler DataColumnTextBox.KeyPress, AddressOf FilterKeyPress
                                    sControl = DataColumnTextBox
                                End If
                            ' Long text types: the style setting chooses a plain multiline box, an
                            ' HTML editor without toolbar, or a rich text box with formatting
                            ' buttons.
                            Case StringTable.ReadString(793020), StringTable.ReadString(793029)
                                ' The multiline box spans the panel less 40 pixels and is 80 high.
                                ' With overrides it uses width −15, height −15 and top +15.
                                If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper = StringTable.ReadString(778085) Then
                                    DataColumnTextBox = New daltaDex.advTextBox
                                    DataColumnTextBox.DataType = StringTable.ReadString(778085)
                                    DataColumnTextBox.BorderStyle = BorderStyle.FixedSingle
                                    DataColumnTextBox.AllowDrop = True
                                    DataColumnTextBox.Multiline = True
                                    DataColumnTextBox.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "")
                                    DataColumnTextBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                    DataColumnTextBox.Width = nElasticPanelWidth - 40
                                    DataColumnTextBox.Height = 80
                                    DataColumnTextBox.Left = 2
                                    DataColumnTextBox.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then DataColumnTextBox.Width = HTextBoxLabel - 15
                                    If VTextBoxLabel <> 0 Then DataColumnTextBox.Height = VTextBoxLabel - 15
                                    If HTextBoxText <> 0 Then DataColumnTextBox.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then DataColumnTextBox.Top = VTextBoxText + 15
                                    DataColumnTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    sControl = DataColumnTextBox
                                ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper = StringTable.ReadString(126738) Then
                                    nHtmlTextBox = New daltaDex.advHtmlTextBox
                                    nHtmlTextBox.ToolBarVisible = False
                                    nHtmlTextBox.Width = Int(nElasticPanelWidth * 0.93) - 25
                                    nHtmlTextBox.Height = 80
                                    nHtmlTextBox.Left = 25
                                    nHtmlTextBox.Top = rRowIndex + 2
                                    If HTextBoxLabel <> 0 Then nHtmlTextBox.Width = HTextBoxLabel - nHTextBoxText
                                    If VTextBoxLabel <> 0 Then nHtmlTextBox.Height = VTextBoxLabel
                                    If HTextBoxText <> 0 Then nHtmlTextBox.Left = HTextBoxText + nHTextBoxText
                                    If VTextBoxText <> 0 Then nHtmlTextBox.Top = VTextBoxText
                                    nHtmlTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                    sControl = nHtmlTextBox
                                Else
                                    ' The rich text box is inset 25 pixels for a button strip. Its
                                    ' height and top overrides trade 12 pixels so the bottom edge
                                    ' stays where the override puts it.
                                    nRichTextBox = New daltaDex.advRichTextBox
                                    nRichTextBox.BorderStyle = BorderStyle.Fixed3D
                                    nRichTextBox.AllowDrop = True
                                    nRichTextBox.EnableAutoDragDrop = True
                                    nRichTextBox.Multiline = True
                                    nRichTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

                                    nRichTextBox.Width = nElasticPanelWidth - 45
                                    nRichTextBox.Height = 80
                                    nRichTextBox.Left = 25
                                    nRichTextBox.Top = rRowIndex
                                    If HTextBoxLabel <> 0 Then nRichTextBox.Width = HTextBoxLabel - 25
                                    If VTextBoxLabel <> 0 Then nRichTextBox.Height = VTextBoxLabel - 12
                                    If HTextBoxText <> 0 Then nRichTextBox.Left = HTextBoxText + 25
                                    If VTextBoxText <> 0 Then nRichTextBox.Top = VTextBoxText + 12
                                    sControl = nRichTextBox

                                    ' Edit, bold and highlight buttons, 20 pixels wide, are
                                    ' stacked in the strip at +12, +32 and +52 from the row top.
                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 2
                                    sButton.Top = rRowIndex + 12
                                    sButton.Width = 20
                                    If VTextBoxLabel <> 0 Then sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 12
                                    sButton.Name = StringTable.ReadString(793040)
                                    sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.Field_Edit
                                    AddHandler sButton.Click, AddressOf EditRichText
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 2
                                    sButton.Top = rRowIndex + 32
                                    sButton.Width = 20
                                    If VTextBoxLabel <> 0 Then sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 32
                                    sButton.Name = StringTable.ReadString(793059)
                                    sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.rtf_Bold20
                                    AddHandler sButton.Click, AddressOf ToggleBold
                                    nPanel.Controls.Add(sButton)

                                    sButton = New System.Windows.Forms.Button
                                    sButton.Left = 2
                                    sButton.Top = rRowIndex + 52
                                    sButton.Width = 20
                                    If VTextBoxLabel <> 0 Then sButton.Height = 26
                                    If HTextBoxText <> 0 Then sButton.Left = HTextBoxText
                                    If VTextBoxText <> 0 Then sButton.Top = VTextBoxText + 52
                                    sButton.Name = StringTable.ReadString(793074)
                                    sButton.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                                    sButton.Tag = pScreenTitle + StringTable.ReadString(18986) + Replace(RTrim(sTableName), StringTable.ReadString(786182) + RTrim(Replace(pScreenTitle, StringTable.ReadString(108849), "")) + StringTable.ReadString(113195), "") + StringTable.ReadString(18986) + Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    sButton.Image = ImageResources.rtf_Highlight20
                                    AddHandler sButton.Click, AddressOf ToggleHighlight
                                    nPanel.Controls.Add(sButton)
                                End If
                            ' Any other type becomes a plain typed text box at the default column
                            ' and width. Its top is left to the shared positioning step below.
                            Case Else
                                DataColumnTextBox = New daltaDex.advTextBox
                                DataColumnTextBox.DataType = myReader2(StringTable.ReadString(791240))
                                DataColumnTextBox.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                                DataColumnTextBox.DefaultValue = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791577), "")
                                DataColumnTextBox.SQLScript = LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791621), "")
                                DataColumnTextBox.Width = nHTextBoxLabel
                                DataColumnTextBox.Left = nHTextBoxText
                                sControl = DataColumnTextBox
                        End Select

                        ' A nonblank tooltip setting gives the control its own ToolTip with that
                        ' text.
                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(10713), "") <> "" Then
                            Dim nToolTip As New ToolTip()
                            nToolTip.SetToolTip(sControl, LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(10713), ""))
                        End If

                        ' The hidden flag makes the control invisible, resets the width override
                        ' to the default width and marks the caption for bold styling below.
                        SchedaIniziata = False
                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(793099), "") <> "" Then
                            If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(793099), "") = StringTable.ReadString(10623) Then
                                sControl.Visible = False
                                HTextBoxLabel = nHTextBoxLabel
                                SchedaIniziata = True
                            End If
                        End If

                        ' Without a top override the control is put on the current row. Offsets
                        ' such as +15 that were applied above are replaced by rRowIndex here.
                        If VTextBoxText = 0 Then sControl.Top = rRowIndex

                        ' The composite tag set earlier is replaced by the raw column name, and
                        ' the control is named after the stripped column name. Helper buttons keep
                        ' their composite tags.
                        sControl.Tag = myReader2(StringTable.ReadString(791171))
                        sControl.Name = Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")

                        ' View mode: every control except the listed interactive types is
                        ' disabled, and rich text boxes are made read-only instead.
                        If sMode = StringTable.ReadString(786279) Then
                            If sControl.Name.ToString.ToUpper.Contains(StringTable.ReadString(792452)) Then
                                sControl.Enabled = sControl.Enabled
                            End If
                            ' GetType Is matches exact types only, so a subclass of a listed type
                            ' would be disabled as well.
                            If Not ((sControl.GetType Is GetType(daltaDex.advDataGridView)) _
                                Or (sControl.GetType Is GetType(daltaDex.advCheckBox)) _
                                Or (sControl.GetType Is GetType(daltaDex.advTreeView)) _
                                Or (sControl.GetType Is GetType(System.Windows.Forms.Button)) _
                                Or (sControl.GetType Is GetType(daltaDex.advTSTreeView)) _
                                Or (sControl.GetType Is GetType(daltaDex.advFiles)) _
                                Or (sControl.GetType Is GetType(daltaDex.advNotes)) _
                                Or (sControl.GetType Is GetType(System.Windows.Forms.RichTextBox)) _
                                Or (sControl.GetType Is GetType(daltaDex.advRichTextBox))) Then
                                sControl.Enabled = False
                            End If
                            If (sControl.GetType Is GetType(daltaDex.advRichTextBox)) _
                                Or (sControl.GetType Is GetType(System.Windows.Forms.RichTextBox)) Then
                                nRichTextBox = sControl
                                nRichTextBox.ReadOnly = True
                            End If
                        End If

                        ' A nonblank value in the disable column disables the control in any mode.
                        If Not IsDBNull(myReader2(StringTable.ReadString(793110))) Then
                            If myReader2(StringTable.ReadString(793110)).ToString.Trim <> "" Then
                                sControl.Enabled = False
                            End If
                        End If

                        ' In this mode each control reports changes to
                        ' ApplyTextValue through the event that fits its exact
                        ' type. Types not listed use TextChanged and get HandleDecimalValidating
                        ' on Validating. Every control also gets the shared KeyUp handler.
                        If sMode = StringTable.ReadString(786191) Then
                            If sControl.GetType Is GetType(daltaDex.advCheckBox) Then
                                nCheckBox = sControl
                                AddHandler nCheckBox.CheckedChanged, AddressOf ApplyTextValue
                                Dim PrimaryKeyFlag As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(788839), StringTable.ReadString(793139), StringTable.ReadString(109851))
                            ElseIf sControl.GetType Is GetType(ComboBox) Then
                                ncmb = sControl
                                AddHandler ncmb.SelectedIndexChanged, AddressOf ApplyTextValue
                            ElseIf sControl.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                ncmb = sControl
                                AddHandler ncmb.SelectedIndexChanged, AddressOf ApplyTextValue
                            ElseIf sControl.GetType Is GetType(PictureBox) Then
                                HTextBoxPictureBx = sControl
                                AddHandler HTextBoxPictureBx.BackgroundImageChanged, AddressOf ApplyTextValue
                            ElseIf sControl.GetType Is GetType(daltaDex.advDataGridView) Then
                                nDataGridView = sControl
                                AddHandler nDataGridView.SelectionChanged, AddressOf ApplyTextValue
                            ElseIf sControl.GetType Is GetType(daltaDex.advTreeView) Then
                                myTreeView = sControl
                                AddHandler myTreeView.AfterSelect, AddressOf ApplyTextValue
                            ElseIf sControl.GetType Is GetType(daltaDex.advHtmlTextBox) Then
                                nHtmlTextBox = sControl
                                AddHandler nHtmlTextBox.TextChanged, AddressOf ApplyTextValue
                            Else
                                AddHandler sControl.Validating, AddressOf HandleDecimalValidating
                                AddHandler sControl.TextChanged, AddressOf ApplyTextValue
                            End If
                            AddHandler sControl.KeyUp, AddressOf HandleEnterKeyDown
                        End If

                        ' For one long text type always, and for the other when there is no top
                        ' override, the control drops 12 pixels so its caption fits above it.
                        If myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793029) _
                            Or (myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793020) And VTextBoxText = 0) Then
                            sControl.Top = rRowIndex + 12
                        End If

                        ' The top is saved before Add and restored afterwards, so the planned
                        ' position holds even if the panel adjusts it when the control is
                        ' inserted.
                        nTop = sControl.Top

                        nPanel.Controls.Add(sControl)
                        sControl.Top = nTop

                        ' Every control gets a caption label that starts at the left edge of the
                        ' row.
                        nLabel = New Label
                        nLabel.BorderStyle = BorderStyle.None
                        nLabel.Left = 0
                        nLabel.Top = rRowIndex

                        ' Wide controls get a caption as wide as themselves, placed above them.
                        ' Other controls get a caption that fills the gap up to their left edge:
                        ' 184 pixels for a box at the default column with W = 615.
                        If sControl.GetType Is GetType(daltaDex.advRichTextBox) _
                            Or sControl.GetType Is GetType(daltaDex.advDataGridView) _
                            Or sControl.GetType Is GetType(daltaDex.advTreeView) _
                            Or myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Then
                            nLabel.Width = sControl.Width
                        Else
                            nLabel.Width = sControl.Left - nLabel.Left
                        End If
                        nLabel.AutoSize = False
                        nLabel.AutoEllipsis = False
                        ' A column offset sets the caption width to nHTextBoxText + offset (194
                        ' with offset 10 and W = 615). For hidden fields the width becomes the
                        ' reset default width, 388 with W = 615.
                        If HTextBoxText <> 0 Then nLabel.Left = HTextBoxText
                        If VTextBoxText <> 0 Then nLabel.Top = VTextBoxText
                        If nColumnCounter <> 0 Then nLabel.Width = nHTextBoxText + nColumnCounter
                        If HTextBoxLabel <> 0 And SchedaIniziata Then nLabel.Width = HTextBoxLabel
                        If VTextBoxLabel <> 0 Then nLabel.Height = VTextBoxLabel
                        If sControl.GetType Is GetType(daltaDex.advRichTextBox) _
                            Or sControl.GetType Is GetType(daltaDex.advDataGridView) _
                            Or sControl.GetType Is GetType(daltaDex.advTreeView) _
                            Or myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Then
                            ' For wide controls the caption is moved 15 pixels above the control's
                            ' final top.
                            nLabel.Top = sControl.Top - 15
                        End If
                        ' Hidden fields get a bold 9-point caption. Screen scaling above 149
                        ' percent also gives a bold caption, and otherwise it is regular
                        ' 8.5-point.
                        If SchedaIniziata Then
                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
                        ElseIf LookupHandlers.GetScreenScalePercent() > 149 Then
                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 7, FontStyle.Bold)
                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
                        Else
                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.5, FontStyle.Regular)
                        End If
                        nLabel.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                        nLabel.Text = Replace(myReader2(StringTable.ReadString(791171)), StringTable.ReadString(16370), StringTable.ReadString(792657)).ToString.Trim

                        ' The large layout moves the control 15 pixels down. With a top and a
                        ' height override the height shrinks by 15, so the bottom stays put: top
                        ' 100 and height 200 become 115 and 185.
                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper.Trim = StringTable.ReadString(792319) Then
                            sControl.Top = rRowIndex + 15
                            If VTextBoxText <> 0 Then
                                sControl.Top = VTextBoxText + 15
                                If VTextBoxLabel <> 0 Then sControl.Height = VTextBoxLabel - 15
                            End If
                        End If

                        ' Check boxes get no separate caption on the panel. The label object is
                        ' still built, so later code that touches it keeps working.
                        If (sControl.GetType IsNot GetType(daltaDex.advCheckBox)) Then nPanel.Controls.Add(nLabel)

                        ' A required field gets a red 16-point mark 12 pixels wide just left of
                        ' the control. Its caption turns bold and loses 12 pixels of width to make
                        ' room.
                        If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(793210), "").ToString.ToUpper.Trim = StringTable.ReadString(39355) Then

                            mLabelDX = New Label
                            nLabel.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
                            mLabelDX.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 16, FontStyle.Bold)
                            With nLabel
                                .Width = .Width - 12
                            End With

                            mLabelDX.Top = nLabel.Top
                            mLabelDX.Left = sControl.Left - 12
                            mLabelDX.ForeColor = Color.Red
                            mLabelDX.Text = StringTable.ReadString(13808)
                            mLabelDX.Width = 12

                            mLabelDX.BringToFront()
                            nPanel.Controls.Add(mLabelDX)

                        End If
                        ' A field whose trimmed, upper-cased column name equals any key name is
                        ' hidden with its caption and does not move the cursor. The next field
                        ' therefore takes the same row.
                        If myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName1.ToString.Trim.ToUpper _
                            Or myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName2.ToString.Trim.ToUpper _
                            Or myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName3.ToString.Trim.ToUpper _
                            Or myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName4.ToString.Trim.ToUpper _
                            Or myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName5.ToString.Trim.ToUpper _
                            Or (myReader2(StringTable.ReadString(791171)).ToString.Trim.ToUpper = KeyName6.ToString.Trim.ToUpper) Then
                            sControl.Visible = False
                            nLabel.Visible = False
                        ElseIf myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(792662) Then
                            If LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(792055), "").ToString.ToUpper.Trim = StringTable.ReadString(792319) Then
                                rRowIndex = sControl.Top + sControl.Height + 20
                            Else
                                rRowIndex = sControl.Top + sControl.Height + 5
                            End If
                        ElseIf LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper = StringTable.ReadString(792208) _
                            Or LookupColumnValue(srcTable, nDictIndex, StringTable.ReadString(791311), "").ToString.ToUpper = StringTable.ReadString(792141) _
                            Or myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Or myReader2(StringTable.ReadString(791240)) = StringTable.ReadString(793020) _
                            Or Left(myReader2(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                            ' Grids, trees, long text and prefix rich text leave a 25-pixel gap.
                            ' Example: top 100 and height 90 give a next row at 215.
                            rRowIndex = sControl.Top + sControl.Height + 25
                        Else
                            ' Other fields leave 5 pixels; a combo with a description label leaves
                            ' 20. Example: top 100 and height 21 give 126, or 141 with the label.
                            rRowIndex = sControl.Top + sControl.Height + 5
                            If sControl.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                                ncmb = sControl
                                If ncmb.HasLabel Then
                                    rRowIndex = sControl.Top + sControl.Height + 20
                                End If
                            End If
                        End If
                    End If

                    ' The caption of any field with the eight-character prefix is hidden. This
                    ' test runs even for rows skipped above.
                    If Left(myReader2(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                        nLabel.Visible = False
                    End If

                    ' The description-label flag is cleared so that the next combo starts without
                    ' a label.
                    bHasLabel = False
                    nIndex = nIndex + 1
                Loop

                ' After all fields exist, every combo on the panel is cleared once more, so no
                ' selection remains from items or defaults loaded during the build.
                For Each nControls As Control In nPanel.Controls
                    If nControls.GetType Is GetType(daltaDex.advMultiColumnComboBox) Then
                        ncmb = nControls
                        ncmb.SelectedItem = Nothing
                        ncmb.SelectedIndex = -1
                        nControls.Text = ""
                    End If
                Next

                ' The field reader is closed on the success path. On failure the Catch block
                ' closes it instead.
                myReader2.Close()
                myReader2 = Nothing

                ' Leaving here still runs the Finally block, so IsReloading is restored on success
                ' too.
                Exit Sub

            Catch ex As Exception
                ' Open readers are closed before the message is shown. Controls already added stay
                ' on the panel.
                If myReader3 IsNot Nothing AndAlso Not myReader3.IsClosed Then myReader3.Close()
                If myReader2 IsNot Nothing AndAlso Not myReader2.IsClosed Then myReader2.Close()
                ' The exception text is shown between two string-table fragments. No exception
                ' propagates to the caller.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(793227) + ex.Message + StringTable.ReadString(87886), StringTable.ReadString(793298), 0, 16, "", Nothing, StringTable.ReadString(12546))

            Finally
                ' IsReloading is set back to True after every build, whether it succeeded, failed
                ' or left through Exit Sub.
                DictionaryAddIn.IsReloading = True
            End Try
        End Sub

    End Class
End Namespace
