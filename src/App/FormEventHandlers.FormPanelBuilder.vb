Namespace App
Partial Class FormEventHandlers

    Public Shared Sub BuildFormPanel(ByVal tableName As String, ByVal aTF As String, ByVal aTFK As String, ByVal hostForm As Microsoft.Dexterity.Shell.DexUIForm)

        Dim fieldPanel As New Panel
        Dim ctr_index As Integer
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing
        Dim rs1 As SqlClient.SqlDataReader = Nothing
        Dim cmd1 As New SqlClient.SqlCommand
        Try

            'Adjust the Panel Top Location
            fieldPanel.Top = 30
            fieldPanel.Left = 0
            fieldPanel.Width = hostForm.Width
            fieldPanel.Height = hostForm.Height - 100
            fieldPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            fieldPanel.AutoScroll = True
            fieldPanel.VerticalScroll.Enabled = True
            fieldPanel.HorizontalScroll.Enabled = False
            fieldPanel.BorderStyle = BorderStyle.None
            fieldPanel.Enabled = True
            'End Adjust
            Dim SQLStri As String = ""
            DictionaryAddIn.EnsureConnected(False)
            cmd.Connection = DictionaryAddIn.ReportConnection

            SQLStri = StringTable.ReadString(814504) & tableName & StringTable.ReadString(814876) & Replace(aTFK, "'", "''") & StringTable.ReadString(814925)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLStri


            rs = cmd.ExecuteReader
            Dim recfound As Boolean = rs.HasRows
            rs.Close()
            SQLStri = StringTable.ReadString(814986) & tableName & StringTable.ReadString(816820)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLStri

            rs = cmd.ExecuteReader
            ctr_index = 0
            Dim fieldControl As Windows.Forms.Control
            Dim fieldLabel As Windows.Forms.Label
            Dim fieldTextBox As Windows.Forms.TextBox
            Dim fieldCheckBox As daltaDex.advCheckBox
            Dim fieldDatePicker As Windows.Forms.DateTimePicker
            Dim fieldComboBox As Windows.Forms.ComboBox
            Dim rich As daltaDex.advRichTextBox
            Dim fieldPicture As Windows.Forms.PictureBox
            Dim mb As Windows.Forms.Button
            Dim pictureButton As Windows.Forms.Button
            Dim fieldToolTip As Windows.Forms.ToolTip
            Dim nextTop As Integer
            Dim Isadk As Boolean
            nextTop = 5
            While rs.Read
                If rs.Item(StringTable.ReadString(785985)) = StringTable.ReadString(786279) Then
                    Isadk = True
                Else
                    Isadk = False
                End If
                If Isadk And Left(rs.Item(StringTable.ReadString(791171)), 6) = StringTable.ReadString(791194) Then
                Else
                    Select Case rs.Item(StringTable.ReadString(791240))
                        Case StringTable.ReadString(791259), StringTable.ReadString(791268), StringTable.ReadString(791283), StringTable.ReadString(791294)
                            If Not IsDBNull(rs.Item(StringTable.ReadString(791311))) And rs.Item(StringTable.ReadString(791311)).ToString.ToUpper = StringTable.ReadString(791328) Then
                                fieldComboBox = New Windows.Forms.ComboBox
                                fieldComboBox.Width = 100
                                fieldComboBox.Top = nextTop + 25
                                fieldComboBox.Text = ""
                                fieldControl = fieldComboBox
                                fieldControl.Left = 95
                                '--Fill in the Drop Down List here
                                If Not IsDBNull(rs.Item(StringTable.ReadString(791602))) Then
                                    DictionaryAddIn.EnsureConnected(False)
                                    cmd1.Connection = DictionaryAddIn.ReportConnection
                                    cmd1.CommandType = CommandType.Text
                                    SQLStri = StringTable.ReadString(817046) & rs.Item(StringTable.ReadString(791602)).ToString & StringTable.ReadString(817180) & rs.Item(StringTable.ReadString(791602)).ToString & StringTable.ReadString(817217)
                                    cmd1.CommandText = SQLStri
                                    rs1 = cmd1.ExecuteReader
                                    While rs1.Read
                                        fieldComboBox.Items.Add(RTrim(rs1(0)))
                                    End While
                                    fieldComboBox.Items.Add("")
                                    fieldComboBox.AutoCompleteSource = AutoCompleteSource.ListItems
                                    fieldComboBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                                    rs1.Close()
                                    mb = New Windows.Forms.Button
                                    mb.Left = 195
                                    mb.Top = nextTop
                                    mb.Width = 26
                                    mb.Name = StringTable.ReadString(792081)
                                    mb.Tag = hostForm.Text & StringTable.ReadString(18986) & Replace(RTrim(tableName), StringTable.ReadString(786182) & RTrim(Replace(hostForm.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "") & StringTable.ReadString(18986) & rs.Item(StringTable.ReadString(791602)).ToString()
                                    mb.Image = ImageResources.resultset_next
                                    AddHandler mb.Click, AddressOf ShowNotesPanel
                                    fieldPanel.Controls.Add(mb)
                                End If
                            ElseIf Left(rs.Item(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                                rich = New daltaDex.advRichTextBox
                                rich.BorderStyle = BorderStyle.None
                                rich.Top = nextTop + 25
                                rich.Multiline = True
                                rich.Width = 182
                                rich.Height = 75
                                rich.Left = 3
                                rich.ReadOnly = True
                                rich.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                fieldControl = rich
                            Else
                                fieldTextBox = New Windows.Forms.TextBox
                                fieldTextBox.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                If rs.Item(StringTable.ReadString(791462)) < 15 Then
                                    fieldTextBox.Width = 80 + 30
                                Else
                                    fieldTextBox.Width = 110
                                End If
                                If Not IsDBNull(rs.Item(StringTable.ReadString(792499))) Then
                                    fieldTextBox.Width = 80 + 18
                                    mb = New Windows.Forms.Button
                                    mb.Left = 183
                                    mb.Top = nextTop
                                    mb.Width = 22
                                    mb.Height = fieldTextBox.Height
                                    mb.Name = StringTable.ReadString(792512)
                                    mb.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                                    mb.Tag = hostForm.Text & StringTable.ReadString(18986) & Replace(RTrim(tableName), StringTable.ReadString(786182) & RTrim(Replace(hostForm.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                                    mb.Image = ImageResources.Field_Lookup
                                    If rs.Item(StringTable.ReadString(792499)) = StringTable.ReadString(787107) Then
                                        AddHandler mb.Click, AddressOf LookupHandlers.OnCustomerLookupClick
                                    End If
                                    If rs.Item(StringTable.ReadString(792499)) = StringTable.ReadString(787124) Then
                                        AddHandler mb.Click, AddressOf LookupHandlers.OnItemNumberLookupClick
                                    End If
                                    If rs.Item(StringTable.ReadString(792499)) = StringTable.ReadString(787141) Then
                                        AddHandler mb.Click, AddressOf LookupHandlers.OpenLocationLookup
                                    End If
                                    If rs.Item(StringTable.ReadString(792499)) = StringTable.ReadString(787192) Then
                                        AddHandler mb.Click, AddressOf LookupHandlers.OnVendorLookupClick
                                    End If
                                    If rs.Item(StringTable.ReadString(792499)) = StringTable.ReadString(787226) Then
                                        AddHandler mb.Click, AddressOf LookupHandlers.OnSopProspectLookupClick
                                    End If
                                    fieldPanel.Controls.Add(mb)
                                End If
                                fieldControl = fieldTextBox
                                fieldControl.Left = 95
                            End If
                        Case StringTable.ReadString(113250), StringTable.ReadString(792614), StringTable.ReadString(113241)
                            fieldDatePicker = New Windows.Forms.DateTimePicker
                            fieldDatePicker.Format = DateTimePickerFormat.Short
                            fieldDatePicker.Width = 100
                            fieldControl = fieldDatePicker
                            fieldControl.Left = 95
                        Case StringTable.ReadString(792650)
                            fieldCheckBox = New daltaDex.advCheckBox
                            fieldCheckBox.CausesValidation = True
                            fieldControl = fieldCheckBox
                            fieldControl.Left = 95
                        Case StringTable.ReadString(792662)
                            fieldPicture = New Windows.Forms.PictureBox
                            fieldPicture.SizeMode = PictureBoxSizeMode.Zoom
                            fieldPicture.BorderStyle = BorderStyle.FixedSingle
                            fieldPicture.Width = 104
                            fieldPicture.Height = 80
                            fieldControl = fieldPicture
                            fieldControl.Left = 95
                            pictureButton = New Windows.Forms.Button()
                            pictureButton.Left = 45
                            pictureButton.Top = nextTop
                            pictureButton.Width = 26
                            pictureButton.Name = StringTable.ReadString(792328)
                            pictureButton.Tag = hostForm.Text & StringTable.ReadString(18986) & Replace(RTrim(tableName), StringTable.ReadString(786182) & RTrim(Replace(hostForm.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            pictureButton.Image = ImageResources.Toolbar_Open
                            If Isadk Then
                                pictureButton.Enabled = False
                            Else
                                AddHandler pictureButton.Click, AddressOf BrowsePictureFile
                            End If

                            fieldPanel.Controls.Add(pictureButton)
                            pictureButton = New Windows.Forms.Button()
                            pictureButton.Left = 65
                            pictureButton.Top = nextTop + 25
                            pictureButton.Width = 26
                            pictureButton.Name = StringTable.ReadString(792360)
                            pictureButton.Tag = hostForm.Text & StringTable.ReadString(18986) & Replace(RTrim(tableName), StringTable.ReadString(786182) & RTrim(Replace(hostForm.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            pictureButton.Image = ImageResources.tab_arrow_right
                            AddHandler pictureButton.Click, AddressOf ShowPicturePreview
                            fieldPanel.Controls.Add(pictureButton)
                            pictureButton = New Windows.Forms.Button()
                            pictureButton.Left = 65
                            pictureButton.Top = nextTop + 50
                            pictureButton.Width = 26
                            pictureButton.Name = StringTable.ReadString(792385)
                            pictureButton.Tag = hostForm.Text & StringTable.ReadString(18986) & Replace(RTrim(tableName), StringTable.ReadString(786182) & RTrim(Replace(hostForm.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            pictureButton.Image = ImageResources.Toolbar_Delete
                            If Isadk Then
                                pictureButton.Enabled = False
                            Else
                                AddHandler pictureButton.Click, AddressOf ClearPicturePreview
                            End If

                            fieldPanel.Controls.Add(pictureButton)
                        Case Is = StringTable.ReadString(792957), StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792968), StringTable.ReadString(792983), StringTable.ReadString(792929), StringTable.ReadString(792998), StringTable.ReadString(792944)
                            fieldControl = New Windows.Forms.MaskedTextBox
                            fieldControl.Width = 110
                            fieldControl.Left = 95
                        Case StringTable.ReadString(793020), StringTable.ReadString(793029)
                            rich = New daltaDex.advRichTextBox
                            rich.BorderStyle = BorderStyle.Fixed3D
                            rich.Multiline = True
                            rich.Width = 182
                            rich.Height = 80
                            rich.Left = 23
                            rich.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                            fieldControl = rich
                        Case Else
                            fieldTextBox = New Windows.Forms.TextBox
                            fieldTextBox.Width = 110
                            fieldTextBox.Left = 95
                            fieldControl = fieldTextBox
                    End Select
                    If Not IsDBNull(rs.Item(StringTable.ReadString(10713))) Then
                        fieldToolTip = New Windows.Forms.ToolTip
                        fieldToolTip.SetToolTip(fieldControl, rs.Item(StringTable.ReadString(10713)))
                    End If
                    fieldControl.Top = nextTop
                    fieldControl.Tag = rs.Item(StringTable.ReadString(791171))
                    fieldControl.Name = Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                    If aTF = StringTable.ReadString(786279) Or Not IsDBNull(rs.Item(StringTable.ReadString(793110))) Then
                        fieldControl.Enabled = False
                    End If
                    If aTF = StringTable.ReadString(786191) Then
                        If fieldControl.GetType Is GetType(daltaDex.advCheckBox) Then
                            fieldCheckBox = fieldControl
                            AddHandler fieldCheckBox.CheckedChanged, AddressOf ApplyTextValue
                        Else
                            AddHandler fieldControl.Validating, AddressOf HandleDecimalValidating
                            AddHandler fieldControl.TextChanged, AddressOf ApplyTextValue
                        End If
                    End If
                    If rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Or rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Then fieldControl.Top = nextTop + 12
                    If rs.Item(StringTable.ReadString(791462)) > 25 Then
                        fieldControl.Width = 300
                    End If
                    fieldPanel.Controls.Add(fieldControl)
                    fieldLabel = New Windows.Forms.Label
                    fieldLabel.Left = 20
                    fieldLabel.Top = nextTop
                    fieldLabel.Text = rs.Item(StringTable.ReadString(791171))
                    fieldPanel.Controls.Add(fieldLabel)
                    If rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(792662) Then
                        nextTop += 85
                    ElseIf rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Or rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Or Left(rs.Item(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                        nextTop += 97
                    Else
                        nextTop += 25
                    End If
                End If
                ctr_index = ctr_index + 1
            End While
            rs.Close()
        Catch ex As Exception
            MessageBox.Show(StringTable.ReadString(817304) & ex.Message, StringTable.ReadString(793298), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If rs1 IsNot Nothing AndAlso Not rs1.IsClosed Then rs1.Close()
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
            hostForm.Controls.Add(fieldPanel)

        End Try

    End Sub


End Class
End Namespace
