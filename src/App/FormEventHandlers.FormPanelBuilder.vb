Namespace App
Partial Class FormEventHandlers

    Public Shared Sub BuildFormPanel(ByVal aTbl As String, ByVal aTF As String, ByVal aTFK As String, ByVal x As Microsoft.Dexterity.Shell.DexUIForm)

        Dim Y As New Panel
        Dim ctr_index As Integer
        Dim cmd As New SqlClient.SqlCommand
        Dim rs As SqlClient.SqlDataReader = Nothing
        Dim rs1 As SqlClient.SqlDataReader = Nothing
        Dim cmd1 As New SqlClient.SqlCommand
        Try

            'Adjust the Panel Top Location
            Y.Top = 30
            Y.Left = 0
            Y.Width = x.Width
            Y.Height = x.Height - 100
            Y.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Y.AutoScroll = True
            Y.VerticalScroll.Enabled = True
            Y.HorizontalScroll.Enabled = False
            Y.BorderStyle = BorderStyle.None
            Y.Enabled = True
            'End Adjust
            Dim SQLStri As String = ""
            DictionaryAddIn.EnsureConnected(False)
            cmd.Connection = DictionaryAddIn.ReportConnection

            SQLStri = StringTable.ReadString(814504) & aTbl & StringTable.ReadString(814876) & Replace(aTFK, "'", "''") & StringTable.ReadString(814925)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLStri


            rs = cmd.ExecuteReader
            Dim recfound As Boolean = rs.HasRows
            rs.Close()
            SQLStri = StringTable.ReadString(814986) & aTbl & StringTable.ReadString(816820)
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLStri

            rs = cmd.ExecuteReader
            ctr_index = 0
            Dim uc As Windows.Forms.Control
            Dim lb As Windows.Forms.Label
            Dim t1 As Windows.Forms.TextBox
            Dim c1 As daltaDex.advCheckBox
            Dim d1 As Windows.Forms.DateTimePicker
            Dim cb As Windows.Forms.ComboBox
            Dim rich As daltaDex.advRichTextBox
            Dim pb As Windows.Forms.PictureBox
            Dim mb As Windows.Forms.Button
            Dim vb As Windows.Forms.Button
            Dim tt As Windows.Forms.ToolTip
            Dim topos As Integer
            Dim Isadk As Boolean
            topos = 5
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
                                cb = New Windows.Forms.ComboBox
                                cb.Width = 100
                                cb.Top = topos + 25
                                cb.Text = ""
                                uc = cb
                                uc.Left = 95
                                '--Fill in the Drop Down List here
                                If Not IsDBNull(rs.Item(StringTable.ReadString(791602))) Then
                                    DictionaryAddIn.EnsureConnected(False)
                                    cmd1.Connection = DictionaryAddIn.ReportConnection
                                    cmd1.CommandType = CommandType.Text
                                    SQLStri = StringTable.ReadString(817046) & rs.Item(StringTable.ReadString(791602)).ToString & StringTable.ReadString(817180) & rs.Item(StringTable.ReadString(791602)).ToString & StringTable.ReadString(817217)
                                    cmd1.CommandText = SQLStri
                                    rs1 = cmd1.ExecuteReader
                                    While rs1.Read
                                        cb.Items.Add(RTrim(rs1(0)))
                                    End While
                                    cb.Items.Add("")
                                    cb.AutoCompleteSource = AutoCompleteSource.ListItems
                                    cb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                                    rs1.Close()
                                    mb = New Windows.Forms.Button
                                    mb.Left = 195
                                    mb.Top = topos
                                    mb.Width = 26
                                    mb.Name = StringTable.ReadString(792081)
                                    mb.Tag = x.Text & StringTable.ReadString(18986) & Replace(RTrim(aTbl), StringTable.ReadString(786182) & RTrim(Replace(x.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "") & StringTable.ReadString(18986) & rs.Item(StringTable.ReadString(791602)).ToString()
                                    mb.Image = ImageResources.resultset_next
                                    AddHandler mb.Click, AddressOf ShowNotesPanel
                                    Y.Controls.Add(mb)
                                End If
                            ElseIf Left(rs.Item(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                                rich = New daltaDex.advRichTextBox
                                rich.BorderStyle = BorderStyle.None
                                rich.Top = topos + 25
                                rich.Multiline = True
                                rich.Width = 182
                                rich.Height = 75
                                rich.Left = 3
                                rich.ReadOnly = True
                                rich.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                uc = rich
                            Else
                                t1 = New Windows.Forms.TextBox
                                t1.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                                If rs.Item(StringTable.ReadString(791462)) < 15 Then
                                    t1.Width = 80 + 30
                                Else
                                    t1.Width = 110
                                End If
                                If Not IsDBNull(rs.Item(StringTable.ReadString(792499))) Then
                                    t1.Width = 80 + 18
                                    mb = New Windows.Forms.Button
                                    mb.Left = 183
                                    mb.Top = topos
                                    mb.Width = 22
                                    mb.Height = t1.Height
                                    mb.Name = StringTable.ReadString(792512)
                                    mb.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                                    mb.Tag = x.Text & StringTable.ReadString(18986) & Replace(RTrim(aTbl), StringTable.ReadString(786182) & RTrim(Replace(x.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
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
                                    Y.Controls.Add(mb)
                                End If
                                uc = t1
                                uc.Left = 95
                            End If
                        Case StringTable.ReadString(113250), StringTable.ReadString(792614), StringTable.ReadString(113241)
                            d1 = New Windows.Forms.DateTimePicker
                            d1.Format = DateTimePickerFormat.Short
                            d1.Width = 100
                            uc = d1
                            uc.Left = 95
                        Case StringTable.ReadString(792650)
                            c1 = New daltaDex.advCheckBox
                            c1.CausesValidation = True
                            uc = c1
                            uc.Left = 95
                        Case StringTable.ReadString(792662)
                            pb = New Windows.Forms.PictureBox
                            pb.SizeMode = PictureBoxSizeMode.Zoom
                            pb.BorderStyle = BorderStyle.FixedSingle
                            pb.Width = 104
                            pb.Height = 80
                            uc = pb
                            uc.Left = 95
                            vb = New Windows.Forms.Button()
                            vb.Left = 45
                            vb.Top = topos
                            vb.Width = 26
                            vb.Name = StringTable.ReadString(792328)
                            vb.Tag = x.Text & StringTable.ReadString(18986) & Replace(RTrim(aTbl), StringTable.ReadString(786182) & RTrim(Replace(x.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            vb.Image = ImageResources.Toolbar_Open
                            If Isadk Then
                                vb.Enabled = False
                            Else
                                AddHandler vb.Click, AddressOf BrowsePictureFile
                            End If

                            Y.Controls.Add(vb)
                            vb = New Windows.Forms.Button()
                            vb.Left = 65
                            vb.Top = topos + 25
                            vb.Width = 26
                            vb.Name = StringTable.ReadString(792360)
                            vb.Tag = x.Text & StringTable.ReadString(18986) & Replace(RTrim(aTbl), StringTable.ReadString(786182) & RTrim(Replace(x.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            vb.Image = ImageResources.tab_arrow_right
                            AddHandler vb.Click, AddressOf ShowPicturePreview
                            Y.Controls.Add(vb)
                            vb = New Windows.Forms.Button()
                            vb.Left = 65
                            vb.Top = topos + 50
                            vb.Width = 26
                            vb.Name = StringTable.ReadString(792385)
                            vb.Tag = x.Text & StringTable.ReadString(18986) & Replace(RTrim(aTbl), StringTable.ReadString(786182) & RTrim(Replace(x.Text, StringTable.ReadString(108849), "")) & StringTable.ReadString(113195), "") & StringTable.ReadString(18986) & Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                            vb.Image = ImageResources.Toolbar_Delete
                            If Isadk Then
                                vb.Enabled = False
                            Else
                                AddHandler vb.Click, AddressOf ClearPicturePreview
                            End If

                            Y.Controls.Add(vb)
                        Case Is = StringTable.ReadString(792957), StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792968), StringTable.ReadString(792983), StringTable.ReadString(792929), StringTable.ReadString(792998), StringTable.ReadString(792944)
                            uc = New Windows.Forms.MaskedTextBox
                            uc.Width = 110
                            uc.Left = 95
                        Case StringTable.ReadString(793020), StringTable.ReadString(793029)
                            rich = New daltaDex.advRichTextBox
                            rich.BorderStyle = BorderStyle.Fixed3D
                            rich.Multiline = True
                            rich.Width = 182
                            rich.Height = 80
                            rich.Left = 23
                            rich.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                            uc = rich
                        Case Else
                            t1 = New Windows.Forms.TextBox
                            t1.Width = 110
                            t1.Left = 95
                            uc = t1
                    End Select
                    If Not IsDBNull(rs.Item(StringTable.ReadString(10713))) Then
                        tt = New Windows.Forms.ToolTip
                        tt.SetToolTip(uc, rs.Item(StringTable.ReadString(10713)))
                    End If
                    uc.Top = topos
                    uc.Tag = rs.Item(StringTable.ReadString(791171))
                    uc.Name = Replace(rs.Item(StringTable.ReadString(791171)), StringTable.ReadString(108849), "")
                    If aTF = StringTable.ReadString(786279) Or Not IsDBNull(rs.Item(StringTable.ReadString(793110))) Then
                        uc.Enabled = False
                    End If
                    If aTF = StringTable.ReadString(786191) Then
                        If uc.GetType Is GetType(daltaDex.advCheckBox) Then
                            c1 = uc
                            AddHandler c1.CheckedChanged, AddressOf ApplyTextValue
                        Else
                            AddHandler uc.Validating, AddressOf HandleDecimalValidating
                            AddHandler uc.TextChanged, AddressOf ApplyTextValue
                        End If
                    End If
                    If rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Or rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Then uc.Top = topos + 12
                    If rs.Item(StringTable.ReadString(791462)) > 25 Then
                        uc.Width = 300
                    End If
                    Y.Controls.Add(uc)
                    lb = New Windows.Forms.Label
                    lb.Left = 20
                    lb.Top = topos
                    lb.Text = rs.Item(StringTable.ReadString(791171))
                    Y.Controls.Add(lb)
                    If rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(792662) Then
                        topos += 85
                    ElseIf rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793029) Or rs.Item(StringTable.ReadString(791240)) = StringTable.ReadString(793020) Or Left(rs.Item(StringTable.ReadString(791171)), 8) = StringTable.ReadString(792469) Then
                        topos += 97
                    Else
                        topos += 25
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
            x.Controls.Add(Y)

        End Try

    End Sub


End Class
End Namespace
