' Builds an entry form for a stored procedure's parameters inside a given panel at run time.
' CO_ShowParameters clears the panel and shows header info through CO_ShowSPHeaderInfo. It then
' reads the parameter list from the SQL Server catalog over the shared CO_sCmd and CO_sConn, while
' a second command on CO_sCon1 looks up each parameter's default text. For each row it picks a
' text box, date picker or check box by data type, stacks it under the previous row using the
' form-level CO_iTop, and wires change handlers. It finishes by clearing CO_IsParameterChanged.
Imports System.Data.SqlClient
Imports daltaDex

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "**** Form Events ****"

#Region "Parameter Related functions"
    ''' <summary>
    ''' Rebuilds parameterPanel with one label, entry control and type label per parameter of
    ''' procedureName. displayMode "View" makes fields read-only and shows output parameters; "SQL"
    ''' allows the no-parameter hint.
    ''' </summary>
    Private Sub CO_ShowParameters(ByVal procedureName As String, ByVal parameterPanel As Panel, ByVal displayMode As String)

        '// function will display the Panel Containing any dynamic parameters
        Dim oSqlCommand As New SqlCommand
        Dim oSqlCommand1 As New SqlCommand
        Dim oSPLabel As System.Windows.Forms.Label

        Dim oSQLLabelX As Label
        Dim oSQLControlX As Control
        Dim oNoParameterLabel As Label

        Dim oSPTextBox As daltaDex.advTextBox
        Dim oSPCheckBox As advCheckBox
        Dim oSPDatePicker As advDatePicker
        Dim oDateTimePicker As DateTimePicker

        ' Starts as Nothing so the Finally block can tell whether ExecuteReader was ever reached.
        Dim oSqlDataReader As SqlDataReader = Nothing
        Dim oSqlDataReader1 As SqlDataReader

        Dim bFoundParameters As Boolean

        '// Reset control positions
        Dim iLeftPosition As Integer
        ' Shared by every entry control so all rows line up, and also used to place the type label
        ' to the right of each control.
        Dim iTextboxWidth As Integer

        bFoundParameters = (1 = 0)

        ' Any exception below is reported once in a message box, so the caller never sees it.
        Try

            ' Disposing a control removes it from its parent's Controls collection, so index 0
            ' keeps pointing at the next remaining control until the panel is empty.
            Do While parameterPanel.Controls.Count > 0
                parameterPanel.Controls(0).Dispose()
            Loop
            parameterPanel.Controls.Clear()


            '// This will show the Stored Procedure Info in the HEADER
            Call CO_ShowSPHeaderInfo(procedureName)

            '// This is the command we want to execute
            Dim s As String

            '// Fetching the list of stored procedure parameters. 
            s = "" _
                + " SELECT syscolumns.name AS ColName, " _
                + " systypes.name AS DataType, " _
                + " sysobjects.name AS StoredProcName," _
                + " parameters.default_value AS Defaults, " _
                + " CASE WHEN syscolumns.length < 0 THEN systypes.length WHEN systypes.name IN ('nchar','nvarchar') THEN syscolumns.length / 2 ELSE syscolumns.length END AS length, " _
                + " syscolumns.collationid AS DefaultValue, " _
                + " parameters.precision AS [Precision], " _
                + " syscolumns.isoutparam AS IsOutputParameter " _
                + " FROM sysobjects " _
                + " LEFT JOIN syscolumns ON syscolumns.id = sysobjects.id " _
                + " LEFT JOIN systypes ON syscolumns.xusertype = systypes.xusertype " _
                + " LEFT JOIN sys.parameters parameters ON parameters.object_id = sysobjects.id AND parameters.parameter_id = syscolumns.colid " _
                + " WHERE sysobjects.xtype = 'P' " _
                + " AND syscolumns.name like '%' " _
                + " AND sysobjects.name = '" & procedureName.Replace("'", "''") & "'"

            '//This is the process of the stored procedure parameters 
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

            ' The outer reader keeps CO_sConn busy until it is closed, which is why the
            ' per-parameter lookup below runs on the separate CO_sCon1.
            CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_sCmd.CommandText = s
            CO_sCmd.CommandType = CommandType.Text

            ' Each row is one parameter with the aliased columns ColName, DataType, length,
            ' DefaultValue, Defaults and IsOutputParameter that the loop reads by name.
            oSqlDataReader = CO_sCmd.ExecuteReader

            '// Reset control posiitons
            '// In case the columns are too wide for our controls, we will check this while setting the column positions
            CO_iTop = 10
            ' Labels sit at Left 0 with Width 85, so entry controls start at 95, leaving a
            ' 10-pixel gap.
            iLeftPosition = 95

            If CO_Panel1.Width > 50 Then
                ' Width comes from CO_Panel1, not from parameterPanel. If CO_Panel1 is 300 wide,
                ' entry controls are 250 wide, and the type label starts at 95 + 250 + 5 = 350.
                iTextboxWidth = CO_Panel1.Width - 50
            Else
                iTextboxWidth = 95
            End If

            '// Loop through the data to get the 
            '// dynamic number of parameters for the stored procedure.
            Do While oSqlDataReader.Read()

                ' Reset for each parameter so a value found for one row never carries into the
                ' next.
                Dim sType As String = ""

                ' Reads the parameter's default value from the server's catalog. The first row's trimmed
                ' value becomes sType, which later overrides the defaults; with no value sType stays "".
                s = "" _
                    + " SELECT default_value" _
                    + " FROM sys.parameters" _
                    + " WHERE object_id = OBJECT_ID(@ProcedureName) AND name = @ParameterName"

                ' The command object is reused across iterations and only its text and parameters
                ' change.
                oSqlCommand1.Connection = CO_advTitaniumGP_TitaniumGP.CO_sCon1
                oSqlCommand1.CommandText = s

                oSqlCommand1.CommandType = CommandType.Text
                ' Without clearing, the second row would add a second @ProcedureName and
                ' @ParameterName to the same command.
                oSqlCommand1.Parameters.Clear()
                oSqlCommand1.Parameters.AddWithValue("@ProcedureName", procedureName)
                oSqlCommand1.Parameters.AddWithValue("@ParameterName", oSqlDataReader.Item("ColName").ToString)
                ' Should the server refuse the lookup, the field keeps its default rather than the
                ' whole panel failing.
                Try
                    oSqlDataReader1 = oSqlCommand1.ExecuteReader

                    ' Only the first matching row is read; with no row, sType keeps the "" set
                    ' above.
                    If oSqlDataReader1.Read() Then
                        sType = oSqlDataReader1.Item(0).ToString.Trim
                    End If

                    oSqlDataReader1.Close()
                Catch exLookup As SqlException
                End Try

                ' This placeholder is what gets added, with its default height, when the data type
                ' matches none of the Case branches. The type label then has no text.
                oSQLControlX = New Control
                oSQLLabelX = New Label

                oSQLLabelX.Text = CO_FixLabel(oSqlDataReader.Item("ColName"))
                oSQLLabelX.Name = "label" + CO_FixLabel(oSqlDataReader.Item("ColName"))
                oSQLLabelX.Left = 0
                oSQLLabelX.Top = CO_iTop + 3
                oSQLLabelX.Width = 85
                oSQLLabelX.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                parameterPanel.Controls.Add(oSQLLabelX)

                ' A label to the right of the entry control shows the type hint, such as the
                ' maximum length, "$", "Date" or "Checkbox".
                oSPLabel = New Label


                oSPLabel.Left = iLeftPosition + iTextboxWidth + 5
                oSPLabel.Top = CO_iTop + 3
                oSPLabel.Width = 85




                oSPLabel.Font = New Font(FontFamily.GenericSansSerif, 10)

                oSPLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                '//Depending on the type of data we instanciate a control type to build as necessary for the user
                Select Case oSqlDataReader.Item("DataType")

                    ' The catalog type name is matched as exact text, so any other type, such as
                    ' decimal or a differently named user type, falls through to the placeholder
                    ' control.
                    Case "char", "nvarchar", "varchar", "nchar"

                        oSPTextBox = New advTextBox
                        oSPTextBox.Name = "txt" + CO_FixLabel(oSqlDataReader.Item("ColName"))
                        oSPTextBox.FieldName = oSqlDataReader.Item("ColName")
                        oSPTextBox.DataType = oSqlDataReader.Item("DataType")

                        oSPTextBox.Left = iLeftPosition
                        oSPTextBox.Top = CO_iTop
                        oSPTextBox.Width = iTextboxWidth
                        ' For an nvarchar(50) parameter, syscolumns stores 100 bytes and the query
                        ' halves that, so MaxLength becomes 50.
                        oSPTextBox.MaxLength = oSqlDataReader.Item("length")
                        ' For example, varchar(50) gets only the context menu, while varchar(255)
                        ' also becomes multiline at the next check.
                        If oSqlDataReader.Item("length") > 20 Then
                            oSPTextBox.ContextMenuStrip = CO_cmMenu
                        End If
                        If oSPTextBox.MaxLength > 100 Then
                            oSPTextBox.Multiline = (1 = 1)
                            ' KeyUp is handled only for multiline boxes, where text may span
                            ' several lines.
                            AddHandler oSPTextBox.KeyUp, AddressOf Me.CO_txtStringParameter_KeyUp
                        End If


                        ' Two handlers are attached to TextChanged, and .NET raises them in the
                        ' order they were added: CO_aTextBox_TextChanged first, then
                        ' CO_ParameterChanged.
                        AddHandler oSPTextBox.TextChanged, AddressOf Me.CO_aTextBox_TextChanged
                        oSPTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right


                        ' "DefaultValue" is syscolumns.collationid and "Defaults" is
                        ' sys.parameters.default_value, as aliased in the query; only a value of 1
                        ' applies the default. The server sends no collation (NULL) for the
                        ' types below, which then keep no default.
                        If oSqlDataReader.Item("DefaultValue") = 1 Then

                            ' OrigValue keeps the default beside the displayed text, and the bold
                            ' font marks the field as having a default.
                            oSPTextBox.Text = oSqlDataReader.Item("Defaults")
                            oSPTextBox.OrigValue = oSqlDataReader.Item("Defaults")
                            oSPTextBox.Font = New Font(oSPTextBox.Font.FontFamily, 10, FontStyle.Bold)

                        End If

                        ' Pale yellow marks string parameters; numeric ones get pale cyan and
                        ' dates red, so types can be told apart at a glance.
                        oSPTextBox.BackColor = Color.FromArgb(255, 255, 204)


                        oSPLabel.Text = "MaxLen:" + oSqlDataReader.Item("length").ToString.Trim + ")"

                        AddHandler oSPTextBox.TextChanged, AddressOf Me.CO_ParameterChanged

                        ' Read-only, not disabled, so the value can still be selected and copied
                        ' in View mode.
                        If displayMode = "View" Then
                            oSPTextBox.ReadOnly = (1 = 1)
                        End If


                        oSPTextBox.Text = sType


                        oSQLControlX = oSPTextBox

                    ' "mtxtCurrency" is matched by name alongside the integer types, and only its
                    ' label differs, showing "$".
                    Case "bigint", "int", "smallint", "tinyint", "mtxtCurrency"


                        oSPTextBox = New advTextBox
                        oSPTextBox.Name = "txt" + CO_FixLabel(oSqlDataReader.Item("ColName"))
                        oSPTextBox.FieldName = oSqlDataReader.Item("ColName")
                        oSPTextBox.DataType = oSqlDataReader.Item("DataType")

                        oSPTextBox.Left = iLeftPosition
                        oSPTextBox.Top = CO_iTop
                        oSPTextBox.Width = iTextboxWidth
                        oSPTextBox.MaxLength = oSqlDataReader.Item("length")

                        oSPTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right


                        ' The IsDBNull test runs first with AndAlso, so a NULL never reaches the
                        ' "= 1" comparison.
                        If Not IsDBNull(oSqlDataReader.Item("DefaultValue")) AndAlso oSqlDataReader.Item("DefaultValue") = 1 Then

                            oSPTextBox.Text = oSqlDataReader.Item("Defaults")
                            oSPTextBox.OrigValue = oSqlDataReader.Item("Defaults")

                        End If

                        oSPTextBox.TextAlign = HorizontalAlignment.Right


                        If oSqlDataReader.Item("DataType") = "mtxtCurrency" Then
                            oSPLabel.Text = "$"
                        Else
                            oSPLabel.Text = "MaxLen:" + oSqlDataReader.Item("length").ToString.Trim + ")"
                        End If


                        oSPTextBox.BackColor = Color.FromArgb(204, 255, 255)

                        AddHandler oSPTextBox.TextChanged, AddressOf Me.CO_ParameterChanged

                        If displayMode = "View" Then
                            oSPTextBox.ReadOnly = (1 = 1)
                        End If

                        oSPTextBox.Text = sType


                        oSQLControlX = oSPTextBox

                    Case "datetime", "smalldatetime"

                        oSPDatePicker = New advDatePicker
                        oSPDatePicker.Name = "dtp" + CO_FixLabel(oSqlDataReader.Item("ColName"))
                        oSPDatePicker.FieldName = oSqlDataReader.Item("ColName")
                        oSPDatePicker.DataType = oSqlDataReader.Item("DataType")
                        oSPDatePicker.Left = iLeftPosition
                        oSPDatePicker.Top = CO_iTop
                        oSPDatePicker.Width = iTextboxWidth
                        oSPDatePicker.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        oSPDatePicker.Format = DateTimePickerFormat.Short

                        ' Both variables refer to the same object, so the two BackColor
                        ' assignments set the same property.
                        oDateTimePicker = oSPDatePicker
                        oDateTimePicker.BackColor = Color.Red
                        oSPDatePicker.BackColor = Color.Red

                        If Not IsDBNull(oSqlDataReader.Item("DefaultValue")) AndAlso oSqlDataReader.Item("DefaultValue") = 1 Then

                            ' A default that CDate cannot parse throws. The outer Catch then shows
                            ' the message and ends the loop, leaving only the rows already built.
                            oSPDatePicker.Value = CDate(oSqlDataReader.Item("Defaults"))

                        End If

                        ' IsDate keeps an empty or unparseable sType from touching Value, so the
                        ' default or the current date stays.
                        If IsDate(sType) Then
                            oSPDatePicker.Value = CDate(sType)
                        End If

                        ' Attached after Value is set, so filling the default and sType does not
                        ' raise CO_ParameterChanged for this control.
                        AddHandler oSPDatePicker.ValueChanged, AddressOf Me.CO_ParameterChanged

                        If displayMode = "View" Then
                            ' Date pickers and check boxes have no ReadOnly property, so View mode
                            ' disables them instead.
                            oSPDatePicker.Enabled = (1 = 0)
                        End If

                        oSQLControlX = oSPDatePicker

                        oSPLabel.Text = "Date"

                    Case "bit"

                        oSPCheckBox = New advCheckBox
                        oSPCheckBox.Name = "chk" + CO_FixLabel(oSqlDataReader.Item("ColName"))
                        oSPCheckBox.FieldName = oSqlDataReader.Item("ColName")
                        oSPCheckBox.DataType = oSqlDataReader.Item("DataType")
                        oSPCheckBox.Left = iLeftPosition
                        oSPCheckBox.Top = CO_iTop
                        oSPCheckBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                        If Not IsDBNull(oSqlDataReader.Item("DefaultValue")) AndAlso oSqlDataReader.Item("DefaultValue") = 1 Then

                            oSPCheckBox.Checked = oSqlDataReader.Item("Defaults")

                        End If

                        ' "Yes" is compared case-sensitively, while "TRUE" and "T" are not: "yes"
                        ' leaves the box as it was. sType can only check the box, never clear a
                        ' checked default.
                        If sType = "Yes" Or sType.ToUpper = "TRUE" Or sType.ToUpper = "T" Then
                            oSPCheckBox.Checked = True
                        End If

                        AddHandler oSPCheckBox.CheckedChanged, AddressOf Me.CO_ParameterChanged

                        If displayMode = "View" Then
                            oSPCheckBox.Enabled = (1 = 0)
                        End If

                        oSQLControlX = oSPCheckBox

                        oSPLabel.Text = "Checkbox"

                End Select

                '// Output parameters are hidden unless we are viewing
                If oSqlDataReader.Item("IsOutputParameter") <> 0 And (displayMode = "View") = False Then
                    ' The hidden row is still added to the panel but does not advance CO_iTop, so
                    ' the next parameter takes the same Top. A procedure whose only parameters are
                    ' outputs therefore counts as having none.
                    oSQLLabelX.Visible = (1 = 0)
                    oSPLabel.Enabled = (1 = 0)
                    oSPLabel.Visible = (1 = 0)
                    oSQLControlX.Enabled = (1 = 0)
                    oSQLControlX.Visible = (1 = 0)
                Else
                    ' The control's own height sets the spacing. Multiline boxes, date pickers and
                    ' check boxes can differ, so rows are not evenly spaced.
                    CO_iTop = CO_iTop + 5 + oSQLControlX.Height
                    bFoundParameters = (1 = 1)
                End If

                '//Place the object on the group box
                parameterPanel.Controls.Add(oSQLControlX)
                '//Place the label on the groupbox
                parameterPanel.Controls.Add(oSPLabel)

                ' Only the text-box variable is cleared; the other per-type variables are simply
                ' overwritten when next used.
                oSPTextBox = Nothing

            Loop

            ' Because displayMode must be "SQL" here, the IIf below always picks the "found..." wording.
            If bFoundParameters = False And displayMode = "SQL" Then
                ' Sized from CO_Panel1 like the entry controls and placed near the top-left of the
                ' now empty panel.
                oNoParameterLabel = New Label
                oNoParameterLabel.Size = New System.Drawing.Size(CO_Panel1.Width - 8, 55)
                oNoParameterLabel.Location = New System.Drawing.Point(4, 6)
                oNoParameterLabel.Text = "No parameters " + IIf(displayMode = "View", "to display", "found. Type '*' and press 'Insert Parameter' to obtain an additional parameter") + "."
                parameterPanel.Controls.Add(oNoParameterLabel)

            End If

            '// Reset the IsParamChanged value to false because we just filled a new panel
            CO_IsParameterChanged = (1 = 0)

            ' By this point CO_IsParameterChanged has been reset, after all the fills above that
            ' can raise CO_ParameterChanged. AutoScroll lets rows beyond the visible height be
            ' reached.
            CO_Panel1.AutoScroll = (1 = 1)
            CO_Panel2.AutoScroll = (1 = 1)

            ' Closed on the normal path; the Finally block handles the path where an exception
            ' skipped this line.
            oSqlDataReader.Close()


        Catch ex As Exception
            ' Controls added before a failure stay in parameterPanel.
            MessageBox.Show(ex.Message, "Unable to obtain parameters.")
        Finally
            ' The Nothing check covers failures before ExecuteReader ran, and IsClosed avoids
            ' acting twice after the close in the Try block.
            If oSqlDataReader IsNot Nothing AndAlso Not oSqlDataReader.IsClosed Then oSqlDataReader.Close()
        End Try

    End Sub

#End Region

#End Region

End Class
End Namespace
