' Fills the configuration form's controls: a fixed copy-paste category tree, remote-session
' settings, and the current user's profile. BuildCopyPasteTree adds top-level categories to
' tvCopyPaste, each with two second-level nodes read from the same pair of string IDs and leaf
' entries under them, then expands the tree and sets _copyPasteInitialized. LoadSettings pulls
' each setting through LookupHandlers.LookupValue2 and maps it onto check boxes, time pickers and
' numeric spinners, then sets _isEnabled. LoadUserProfile runs two text queries on
' DictionaryAddIn.AuxConnection, then fills identity fields from the application globals and
' per-user lookups. Each method catches every exception, so a failure part-way leaves controls
' filled only up to that point, and the first two leave their flag unset.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

#Region "Functions"
    ''' <summary>
    ''' Builds a three-level hierarchy from string-table labels: category, then the two shared
    ''' sub-node labels, then leaves. Nodes is never cleared, so a second call would append a second
    ''' copy of every category.
    ''' </summary>
    Private Sub BuildCopyPasteTree()
        Try
            Dim tnCategories As TreeNode = Nothing
            Dim tnCategory As TreeNode = Nothing
            Dim tnCategoryItem As TreeNode = Nothing

            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3834882))

            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3828378))

            ' Add returns the node it created, so chaining a second Add creates the sub-node and
            ' hangs one leaf under it in one statement.
            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3834891)).Nodes.Add(StringTable.ReadString(3834914))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3827338))

            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3828378)).Nodes.Add(StringTable.ReadString(3834947))
            tnCategories.Nodes.Add(StringTable.ReadString(3834891)).Nodes.Add(StringTable.ReadString(1982300))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3811541))

            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3828378)).Nodes.Add(StringTable.ReadString(846942))

            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3834891)).Nodes.Add(StringTable.ReadString(3765693))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3827264))

            ' The sub-node is held in tnCategory here so that two leaves can be added beneath it.
            ' The second sub-node added after them gets no children.
            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3834970))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3834997))
            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3827068))

            ' In this category the first sub-node stays empty, and only the second sub-node
            ' receives a leaf.
            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3834891)).Nodes.Add(StringTable.ReadString(3835018))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3811581))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(848018))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3833242))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835063))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835092))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835119))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835150))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3833966))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835169))
            tnCategory.Nodes.Add(StringTable.ReadString(849618))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))
            tnCategory.Nodes.Add(StringTable.ReadString(3835192))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835239))
            tnCategory.Nodes.Add(StringTable.ReadString(3835282))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(849692))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3835319))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(849954))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835336))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))
            tnCategory.Nodes.Add(StringTable.ReadString(3835365))
            tnCategory.Nodes.Add(StringTable.ReadString(3835406))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3811600))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategory.Nodes.Add(StringTable.ReadString(847639))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835437))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835470))

            tnCategoryItem = tnCategories.Nodes.Add(StringTable.ReadString(3834891)).Nodes.Add(StringTable.ReadString(3835507))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3826970))

            ' This category's first sub-node is added without leaves. Only the second sub-node,
            ' kept in tnCategory, gets entries.
            tnCategories.Nodes.Add(StringTable.ReadString(3828378))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835546))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(1974379))
            tnCategory.Nodes.Add(StringTable.ReadString(3835567))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835608))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3811560))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3832441))
            tnCategory.Nodes.Add(StringTable.ReadString(3835633))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835672))


            tnCategories = Me.tvCopyPaste.Nodes.Add(StringTable.ReadString(3835693))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3828378))
            tnCategory.Nodes.Add(StringTable.ReadString(847323))
            tnCategory.Nodes.Add(StringTable.ReadString(3835728))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835761))
            tnCategory.Nodes.Add(StringTable.ReadString(3835780))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3830853))

            tnCategory = tnCategories.Nodes.Add(StringTable.ReadString(3834891))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835803))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835830))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835877))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835894))
            tnCategoryItem = tnCategory.Nodes.Add(StringTable.ReadString(3835917))


            ' Runs after all nodes exist, so every level is shown expanded when the tree first
            ' appears.
            tvCopyPaste.ExpandAll()

            ' Reached only if every Add above succeeded. An exception jumps past this and leaves
            ' the flag at its previous value.
            _copyPasteInitialized = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Every lookup here passes the same second argument and empty third argument. Boolean settings
    ''' count as true only when the returned text equals one shared string, so any other text,
    ''' including an empty result, unchecks the box.
    ''' </summary>
    Private Sub LoadSettings()
        Try

            Dim vResult As String

            ' The comparison result drives both the check box and the _closeDisconnectedEnabled
            ' field, keeping the two in step.
            If LookupHandlers.LookupValue2(StringTable.ReadString(3835938), StringTable.ReadString(92019), "", "", False, False) = StringTable.ReadString(39355) Then
                chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = True
                _closeDisconnectedEnabled = True
            Else
                chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = False
                _closeDisconnectedEnabled = False
            End If

            ' The stored value is appended to a fixed prefix before CDate, so only the combined
            ' text has to parse as a date. If it does not parse, CDate throws, the catch ends the
            ' method, and the later settings and _isEnabled are never set.
            dtTGPRemote_BusHrsEnd.Value = CDate(StringTable.ReadString(106423) & LookupHandlers.LookupValue2(StringTable.ReadString(106516), StringTable.ReadString(92019), "", "", False, False))
            dtTGPRemote_BusHrsStart.Value = CDate(StringTable.ReadString(106423) & LookupHandlers.LookupValue2(StringTable.ReadString(106446), StringTable.ReadString(92019), "", "", False, False))
            ' CDec throws on empty or non-numeric text. Assigning a value outside the
            ' NumericUpDown's Minimum and Maximum throws ArgumentOutOfRangeException. Either case
            ' stops the rest of the load.
            nudTGPRemote_IddleMinutesBusinessHours.Value = CDec(LookupHandlers.LookupValue2(StringTable.ReadString(106549), StringTable.ReadString(92019), "", "", False, False))
            nudTGPRemote_IddleMinutesAftersHours.Value = CDec(LookupHandlers.LookupValue2(StringTable.ReadString(106602), StringTable.ReadString(92019), "", "", False, False))

            chkTGPRemote_ActiveInBusinessHours.Checked = (LookupHandlers.LookupValue2(StringTable.ReadString(106649), StringTable.ReadString(92019), "", "", False, False) = StringTable.ReadString(39355))
            chkTGPRemote_ActiveAfterHours.Checked = (LookupHandlers.LookupValue2(StringTable.ReadString(106690), StringTable.ReadString(92019), "", "", False, False) = StringTable.ReadString(39355))

            chkTGPRemote_CloseRemoteDisconnectedSessions.Checked = (LookupHandlers.LookupValue2(StringTable.ReadString(106721), StringTable.ReadString(92019), "", "", False, False) = StringTable.ReadString(39355))


            ' Unlike the other lookups, this one passes a fourth argument. The result is read as a
            ' positional flag string with one character per weekday, starting at index 0 for
            ' Monday.
            vResult = LookupHandlers.LookupValue2(StringTable.ReadString(95006), StringTable.ReadString(92019), "", StringTable.ReadString(3752719), False, False)
            ' Requires at least nine characters before any Substring call, so a short or empty
            ' result leaves every day box untouched. Boxes are only ever set to True here, never
            ' cleared. Index 9 is read only when a tenth character exists.
            If Len(vResult) >= 9 Then

                'Monday
                If vResult.Substring(0, 1) = StringTable.ReadString(95048) Then MondayCheck.Checked = True
                'Tuesday
                If vResult.Substring(1, 1) = StringTable.ReadString(5582) Then RemoteControlTuesdayCheckBox.Checked = True
                'Wednesday
                If vResult.Substring(2, 1) = StringTable.ReadString(95051) Then RemoteControlWednesdayCheckBox.Checked = True
                'Thursday
                If vResult.Substring(3, 1) = StringTable.ReadString(5582) Then RemoteControlThursdayCheckBox.Checked = True
                'Friday
                If vResult.Substring(4, 1) = StringTable.ReadString(95054) Then FridayCheck.Checked = True

                'Saturday
                If vResult.Substring(5, 1) = StringTable.ReadString(95057) Then RemoteControlSaturdayCheckBox.Checked = True

                'Sunday
                If vResult.Substring(6, 1) = StringTable.ReadString(95057) Then RemoteControlSundayCheckBox.Checked = True


                If vResult.Substring(8, 1) = StringTable.ReadString(3656141) Then RemoteControlSundayCheckBox.Checked = True

                If Len(vResult) >= 10 AndAlso vResult.Substring(9, 1) = StringTable.ReadString(95054) Then RemoteControlSundayCheckBox.Checked = True
            End If

            ' Becomes True only when every lookup and conversion above finished without an
            ' exception.
            _isEnabled = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One SqlCommand object serves two queries on DictionaryAddIn.AuxConnection. ExecuteReader
    ''' needs that connection already open, and this method neither opens nor closes it.
    ''' </summary>
    Private Sub LoadUserProfile()
        Dim m_Command As SqlCommand = New SqlCommand
        Dim m_SqlDataReader As SqlDataReader = Nothing
        Try

            m_Command.CommandType = CommandType.Text
            Dim l_Command As String

            ' The query text is built from string-table pieces, with DictionaryAddIn.ClientName
            ' inserted twice.
            l_Command = StringTable.ReadString(3835985) & DictionaryAddIn.ClientName & StringTable.ReadString(3836050) & DictionaryAddIn.ClientName & StringTable.ReadString(89885)

            m_Command.CommandText = l_Command
            m_Command.CommandTimeout = 60
            m_Command.Connection = DictionaryAddIn.AuxConnection

            m_SqlDataReader = m_Command.ExecuteReader()

            ' Only the first row is used, and with no row both password boxes keep their current
            ' text. CStr on a DBNull column throws and jumps to the catch, while ToString on
            ' DBNull yields an empty string.
            If m_SqlDataReader.Read() Then
                txtPasswordLastChange.Text = CStr(m_SqlDataReader(StringTable.ReadString(3836202)))

                ' The expiry column's text gets a fixed suffix string appended for display.
                txtPasswordExpiresIn.Text = m_SqlDataReader(StringTable.ReadString(89995)).ToString & StringTable.ReadString(3836241)
            End If

            ' The reader is closed before the next ExecuteReader because, without MARS, a
            ' SqlConnection allows only one open reader at a time.
            m_SqlDataReader.Close()
            m_Command.Dispose()

            m_Command.CommandType = CommandType.Text
            l_Command = StringTable.ReadString(3836252)

            m_Command.CommandText = l_Command
            m_Command.CommandTimeout = 60
            m_Command.Connection = DictionaryAddIn.AuxConnection

            m_SqlDataReader = m_Command.ExecuteReader()

            ' Cleared first so that reloading the profile does not duplicate departments. Each
            ' row's column value is added as its raw object.
            cmb_UP_Department.Items.Clear()

            While m_SqlDataReader.Read()
                cmb_UP_Department.Items.Add(m_SqlDataReader(StringTable.ReadString(3803999)))
            End While

            m_SqlDataReader.Close()
            m_Command.Dispose()

            ' The identity fields come from ClientName and the application globals rather than
            ' from the queries above.
            txtUserID.Text = DictionaryAddIn.ClientName
            txtName.Text = Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.Trim()

            txtSessionID.Text = Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSessionId.Value.ToString()

            ' Login date and login time are converted separately and joined with no separator
            ' between them.
            txtSince.Text = CStr(Microsoft.Dexterity.Applications.Dynamics.Globals.LoginDate.Value) + CStr(Microsoft.Dexterity.Applications.Dynamics.Globals.LoginTime.Value)

            ' These lookups pass ClientName as the third argument, so values are per user, unlike
            ' the empty third argument in LoadSettings. Setting cmb_UP_Department.Text can show a
            ' value that is absent from the list loaded above.
            txt_UP_JobTitle.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3837046), StringTable.ReadString(3837083), DictionaryAddIn.ClientName, "", False, False)

            txt_UP_ManagerEmail.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3837046), StringTable.ReadString(3837100), DictionaryAddIn.ClientName, "", False, False)
            txt_UP_UserEmail.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3837046), StringTable.ReadString(3837125), DictionaryAddIn.ClientName, "", False, False)
            cmb_UP_Department.Text = LookupHandlers.LookupValue2(StringTable.ReadString(3837046), StringTable.ReadString(3803999), DictionaryAddIn.ClientName, "", False, False)

        Catch ex As Exception
            ' Closes the reader only if the failure left it open. The exception is then discarded,
            ' and the form shows whatever was filled before the error.
            If m_SqlDataReader IsNot Nothing AndAlso Not m_SqlDataReader.IsClosed Then m_SqlDataReader.Close()

        End Try
    End Sub

#End Region

End Class
End Namespace
