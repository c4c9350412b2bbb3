' Builds one row of editing controls inside a given panel for each field that a metadata query
' returns for a table id. For each field it runs a second query on the report connection to read
' the field's current value. It then picks a text box, date picker or check box from the field's
' data type column, sizes it from Panel1's width, and stacks it below the previous row using the
' form-level _executionCount as a running vertical offset. Each editor built by the four Select
' cases gets MarkModified, and one trxtype value makes those editors read-only or disabled. Errors
' are shown in a message box, and the outer reader is closed in Finally.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Data.SqlClient
Imports daltaDex

Namespace App
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "On Demand Functions"

    ''' <summary>
    ''' The trxtype value is compared against string-table entries to choose the query variant,
    ''' whether editors can be changed, whether hidden fields stay hidden, and whether a "nothing to
    ''' edit" label is shown. Calling it again fully rebuilds cPanel.
    ''' </summary>
    Private Sub BuildFieldControls(ByVal tableid As String, ByVal cPanel As Panel, ByVal trxtype As String)
        Dim sqlString As String
        Dim sqlCmd As New SqlCommand
        Dim valueReader As SqlDataReader
        Dim dataReader As SqlDataReader = Nothing
        Dim beforeValueX As Int32
        Dim fieldLabel As Label
        Dim faoOverSize As Label
        Dim fieldTextBox As advTextBox
        Dim datePick As advDatePicker
        Dim fieldCheckBox As advCheckBox
        Dim controler As Control
        Dim tValue As String
        Dim newControl As Boolean = False

        Try

            ' Clearing first means repeated calls replace the earlier rows instead of adding to
            ' them.
            cPanel.Controls.Clear()
            LoadProcedureInfo(tableid)
            ' The metadata query is assembled from string-table fragments around tableid. One
            ' extra fragment is inserted only when trxtype matches the same entry that later makes
            ' editors read-only.
            sqlString = StringTable.ReadString(4133102) & IIf(trxtype = StringTable.ReadString(1235911), StringTable.ReadString(4133756), "") & StringTable.ReadString(4133799) & tableid & StringTable.ReadString(121241) & StringTable.ReadString(4133820)

            DictionaryAddIn.EnsureConnected(False)

            ' The shared form-level _command reads field metadata on DictionaryAddIn.Connection.
            ' That reader stays open for the whole loop, so the per-field value lookups use sqlCmd
            ' on ReportConnection instead of opening a second reader on the same connection.
            _command.Connection = DictionaryAddIn.Connection
            _command.CommandText = sqlString
            _command.CommandType = CommandType.Text
            dataReader = _command.ExecuteReader

            ' _executionCount is the y position of the next row and starts at 10. beforeValueX is
            ' 115 so editors sit just right of the 110-wide labels.
            _executionCount = 10
            beforeValueX = 115
            Dim valueWidth As Int32
            ' Example: with a 400-wide Panel1, editors are 250 wide and the hint label sits at 115
            ' + 250 + 2 = 367. With a 120-wide panel, the width falls back to a fixed 200.
            If Panel1.Width > 150 Then
                valueWidth = Panel1.Width - 150
            Else
                valueWidth = 200
            End If
            Do While dataReader.Read()
                tValue = ""
                ' The value lookup is built from tableid and the field name in the current
                ' metadata row.
                sqlString = StringTable.ReadString(4133871) & tableid & StringTable.ReadString(4134085) & dataReader(StringTable.ReadString(113095)) &
                    StringTable.ReadString(4134128) &
                    StringTable.ReadString(4134294) &
                    StringTable.ReadString(4134558) &
                    StringTable.ReadString(4134822) &
                    StringTable.ReadString(4135086) &
                    StringTable.ReadString(4135350) &
                    StringTable.ReadString(4135614) &
                    StringTable.ReadString(4135878) &
                    StringTable.ReadString(4136142) &
                    StringTable.ReadString(4136406) &
                    StringTable.ReadString(4136670) &
                    StringTable.ReadString(4136934) &
                    StringTable.ReadString(4137198)
                sqlCmd.Connection = DictionaryAddIn.ReportConnection
                sqlCmd.CommandText = sqlString
                sqlCmd.CommandType = CommandType.Text
                valueReader = sqlCmd.ExecuteReader

                ' Only the first column of the first row is used, trimmed. If no row comes back,
                ' tValue stays empty.
                If valueReader.Read() Then
                    tValue = valueReader.Item(0).ToString.Trim
                End If
                valueReader.Close()
                ' controler starts as a plain Control. The matching Select case replaces it with
                ' the real editor.
                controler = New Control()
                fieldLabel = New Label()
                fieldLabel.Text = SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                fieldLabel.Name = StringTable.ReadString(4137223) + SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                fieldLabel.Left = 0
                fieldLabel.Top = _executionCount + 2
                fieldLabel.Width = 110
                fieldLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                cPanel.Controls.Add(fieldLabel)


                ' This small label to the right of the editor shows a size or type hint chosen per
                ' case. It is anchored right so it follows the panel edge on resize.
                faoOverSize = New Label()
                faoOverSize.Left = beforeValueX + valueWidth + 2
                faoOverSize.Top = _executionCount + 2
                faoOverSize.Width = 40

                faoOverSize.Font = New Font(FontFamily.GenericSansSerif, 6.5)
                faoOverSize.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                ' The data type column decides the editor. The first case gives text editors with
                ' a length hint, the second gives text editors with a two-part hint, the third
                ' gives date pickers, and the fourth gives a check box.
                Select Case dataReader(StringTable.ReadString(793753))
                    Case StringTable.ReadString(791259), StringTable.ReadString(791268), StringTable.ReadString(791283), StringTable.ReadString(791294), StringTable.ReadString(793020), StringTable.ReadString(793029)
                        fieldTextBox = New advTextBox()
                        fieldTextBox.Name = StringTable.ReadString(4137230) + SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                        fieldTextBox.FieldName = dataReader(StringTable.ReadString(113095))
                        fieldTextBox.DataType = dataReader(StringTable.ReadString(793753))
                        fieldTextBox.Left = beforeValueX
                        fieldTextBox.Top = _executionCount
                        fieldTextBox.Width = valueWidth
                        fieldTextBox.MaxLength = dataReader(StringTable.ReadString(4137237))
                        ' Fields longer than 100 characters get the grid context menu and become
                        ' multiline with a KeyUp handler.
                        If dataReader(StringTable.ReadString(4137237)) > 100 Then
                            fieldTextBox.ContextMenuStrip = _gridContextMenu
                        End If
                        If fieldTextBox.MaxLength > 100 Then
                            fieldTextBox.Multiline = True
                            AddHandler fieldTextBox.KeyUp, AddressOf HandleTextBoxKeyDown
                        End If
                        AddHandler fieldTextBox.TextChanged, AddressOf UpdateFontStyle
                        fieldTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        ' When the default flag column equals 1, the default value is loaded into
                        ' Text and kept as OrigValue, and the font is set to 12pt bold.
                        If dataReader(StringTable.ReadString(4137258)) = 1 Then
                            fieldTextBox.Text = dataReader(StringTable.ReadString(4137293))
                            fieldTextBox.OrigValue = dataReader(StringTable.ReadString(4137293))
                            fieldTextBox.Font = New Font(fieldTextBox.Font.FontFamily, 12, FontStyle.Bold)
                        End If
                        ' The background color marks the editor group: this peach for the first
                        ' case, light blue for the second, and red for dates.
                        fieldTextBox.BackColor = Color.FromArgb(248, 203, 173)

                        faoOverSize.Text = StringTable.ReadString(4137320) & dataReader(StringTable.ReadString(4137237)).ToString.Trim & StringTable.ReadString(12139)
                        AddHandler fieldTextBox.TextChanged, AddressOf MarkModified
                        If trxtype = StringTable.ReadString(1235911) Then
                            fieldTextBox.ReadOnly = True
                        End If
                        ' tValue is assigned last, so it replaces any default text even when
                        ' empty, while OrigValue keeps the default. Because handlers are already
                        ' attached, a changed Text raises UpdateFontStyle and MarkModified here.
                        fieldTextBox.Text = tValue
                        controler = fieldTextBox

                    ' The second text group gets no multiline, context menu or UpdateFontStyle
                    ' handler. Its hint combines the length column and the column read by key
                    ' 4137375.
                    Case StringTable.ReadString(792944), StringTable.ReadString(792983), StringTable.ReadString(792905), StringTable.ReadString(792968), StringTable.ReadString(4137327), StringTable.ReadString(792922), StringTable.ReadString(792929), StringTable.ReadString(792957), StringTable.ReadString(792998), StringTable.ReadString(4137348)
                        fieldTextBox = New advTextBox()
                        fieldTextBox.Name = StringTable.ReadString(4137230) + SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                        fieldTextBox.FieldName = dataReader(StringTable.ReadString(113095))
                        fieldTextBox.DataType = dataReader(StringTable.ReadString(793753))
                        fieldTextBox.Left = beforeValueX
                        fieldTextBox.Top = _executionCount
                        fieldTextBox.Width = valueWidth
                        fieldTextBox.MaxLength = dataReader(StringTable.ReadString(4137237))

                        fieldTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        If dataReader(StringTable.ReadString(4137258)) = 1 Then

                            fieldTextBox.Text = dataReader(StringTable.ReadString(4137293))
                            fieldTextBox.OrigValue = dataReader(StringTable.ReadString(4137293))
                        End If
                        fieldTextBox.TextAlign = HorizontalAlignment.Left
                        ' One data type in this group shows a fixed hint instead of the
                        ' length-based one.
                        If dataReader(StringTable.ReadString(793753)) = StringTable.ReadString(792922) Then
                            faoOverSize.Text = StringTable.ReadString(4137357)
                        Else
                            faoOverSize.Text = StringTable.ReadString(4137368) & dataReader(StringTable.ReadString(4137237)).ToString.Trim & StringTable.ReadString(96368) & dataReader(StringTable.ReadString(4137375)).ToString.Trim & StringTable.ReadString(12139)
                        End If

                        fieldTextBox.BackColor = Color.FromArgb(189, 215, 238)
                        AddHandler fieldTextBox.TextChanged, AddressOf MarkModified
                        If trxtype = StringTable.ReadString(1235911) Then
                            fieldTextBox.ReadOnly = True
                        End If
                        fieldTextBox.Text = tValue
                        controler = fieldTextBox

                    Case StringTable.ReadString(113241), StringTable.ReadString(4137394), StringTable.ReadString(4137423), StringTable.ReadString(792614), StringTable.ReadString(113250), StringTable.ReadString(4137442)

                        datePick = New advDatePicker()
                        datePick.Name = StringTable.ReadString(4137451) + SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                        datePick.FieldName = dataReader(StringTable.ReadString(113095))
                        datePick.DataType = dataReader(StringTable.ReadString(793753))
                        datePick.Left = beforeValueX
                        datePick.Top = _executionCount
                        datePick.Width = valueWidth
                        datePick.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        datePick.Format = DateTimePickerFormat.Short
                        datePick.BackColor = Color.Red

                        datePick.BackColor = Color.Red


                        ' The default date is applied first. The stored value overrides it only
                        ' when IsDate accepts tValue, so an empty or unparseable stored value
                        ' leaves the default or the picker's initial date.
                        If dataReader(StringTable.ReadString(4137258)) = 1 Then
                            datePick.Value = CDate(dataReader(StringTable.ReadString(4137293)))
                        End If
                        If IsDate(tValue) Then
                            datePick.Value = CDate(tValue)
                        End If
                        AddHandler datePick.ValueChanged, AddressOf MarkModified
                        If trxtype = StringTable.ReadString(1235911) Then
                            datePick.Enabled = False

                        End If
                        controler = datePick
                        faoOverSize.Text = StringTable.ReadString(4137456)


                    Case StringTable.ReadString(792650)
                        fieldCheckBox = New advCheckBox()
                        fieldCheckBox.Name = StringTable.ReadString(4137469) + SplitPascalCase(dataReader(StringTable.ReadString(113095)))
                        fieldCheckBox.FieldName = dataReader(StringTable.ReadString(113095))
                        fieldCheckBox.DataType = dataReader(StringTable.ReadString(793753))
                        fieldCheckBox.Left = beforeValueX
                        fieldCheckBox.Top = _executionCount
                        fieldCheckBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                        If dataReader(StringTable.ReadString(4137258)) = 1 Then
                            fieldCheckBox.Checked = dataReader(StringTable.ReadString(4137293))
                        End If
                        ' The stored value can only tick the box, when it matches one of three
                        ' string-table entries (two compared upper-cased). Otherwise the default
                        ' or an unchecked state remains.
                        If tValue = StringTable.ReadString(13381) Or tValue.ToUpper() = StringTable.ReadString(39355) Or tValue.ToUpper() = StringTable.ReadString(821403) Then
                            fieldCheckBox.Checked = True
                        End If
                        AddHandler fieldCheckBox.CheckedChanged, AddressOf MarkModified

                        If trxtype = StringTable.ReadString(1235911) Then
                            fieldCheckBox.Enabled = False
                        End If
                        controler = fieldCheckBox
                        faoOverSize.Text = StringTable.ReadString(4137476)
                End Select
                ' A nonzero flag in this column hides and disables the row unless trxtype is the
                ' read-only type. Hidden rows do not advance the vertical cursor and do not count
                ' toward newControl.
                If dataReader(StringTable.ReadString(4137487)) <> 0 And trxtype <> StringTable.ReadString(1235911) Then
                    fieldLabel.Visible = False
                    faoOverSize.Enabled = False
                    faoOverSize.Visible = False
                    controler.Enabled = False
                    controler.Visible = False
                Else
                    ' Example: if the first editor is 20 high, the next row starts at 10 + 5 + 20
                    ' = 35.
                    _executionCount = _executionCount + 5 + controler.Height
                    newControl = True

                End If
                ' Editor and hint are added even when hidden, so the panel holds a control for
                ' every metadata row.
                cPanel.Controls.Add(controler)
                cPanel.Controls.Add(faoOverSize)
                fieldTextBox = Nothing
            Loop

            ' If no row became visible and trxtype equals the entry compared here, a single
            ' message label is shown instead. Its middle text depends on whether trxtype also
            ' matches the read-only entry.
            If Not (newControl) And trxtype = StringTable.ReadString(782546) Then
                Dim l_nodatatoeditx As New Label
                l_nodatatoeditx.Size = New Drawing.Size(Panel1.Width - 15, 18)
                l_nodatatoeditx.Location = New Drawing.Point(10, 18)
                l_nodatatoeditx.Text = StringTable.ReadString(4137524) + IIf(trxtype = StringTable.ReadString(1235911), StringTable.ReadString(878756), StringTable.ReadString(4137531)) + StringTable.ReadString(4137542)
                cPanel.Controls.Add(l_nodatatoeditx)
            End If
            ' _isInitialized is reset after the controls are built, and both panels scroll when
            ' rows overflow.
            _isInitialized = False
            Panel1.AutoScroll = True
            Panel2.AutoScroll = True
            dataReader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(4137633))
        Finally
            ' This covers the exception path, where the Close call at the end of the Try block was
            ' skipped.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
                dataReader.Close()
            End If
        End Try
    End Sub


#End Region

End Class
End Namespace
