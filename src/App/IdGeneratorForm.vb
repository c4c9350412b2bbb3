' Generates a suggested new ID for the entity kind held in EntityType and helps place it in the
' matching Dynamics maintenance window. On load the form fills its captions, shows the last ID
' from that entity's sequence table and restores saved generation settings from TitaniumConfig.
' Generate, or Enter in the name box, runs spTitanium#Soundex to build the next ID, lists existing
' records whose name matches, and flags the first one as a duplicate. Insert writes the ID into
' the open maintenance window and closes the form. Every database call uses DictionaryAddIn's
' shared connection after EnsureConnected, and settings are saved under the record type "DEF-"
' plus EntityType.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Class IdGeneratorForm
    ''' <summary>
    ''' Must be set before the form loads, because it picks every query, the lookup action, the
    ''' target maintenance window and the settings record type.
    ''' </summary>
    Public EntityType As String
    Public PendingSearch As String = ""

    ''' <summary>
    ''' Runs in three stages: caption substitution, the last-ID read, then the settings restore. One
    ''' Try covers all three, so an exception in any stage skips whatever follows it.
    ''' </summary>
    Private Sub SoundexSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oCmd As New SqlClient.SqlCommand
        Dim sLastIdSQL As String


        Try
            ' Each caption's "XXX" placeholder is replaced by the entity name. For example, with
            ' EntityType "Vendor", a caption of "Last XXX ID" becomes "Last Vendor ID".
            Me.Text = Replace(Me.Text, "XXX", EntityType)
            lblLastID.Text = Replace(lblLastID.Text, "XXX", EntityType)
            lblNextID.Text = Replace(lblNextID.Text, "XXX", EntityType)
            chkOnName.Text = Replace(chkOnName.Text, "XXX", EntityType)
            chkByClass.Text = Replace(chkByClass.Text, "XXX", EntityType)
            chkAgainst.Text = Replace(chkAgainst.Text, "XXX", EntityType)

            Select Case EntityType
                Case "Customer"
                    sLastIdSQL = "SELECT CUSTNMID AS 'LastID' FROM SY00801 " & _
                        "WHERE DOCID = 'PM_CUSTNMBR'"
                Case "Employee"
                    sLastIdSQL = "SELECT EMPLYIDN AS 'LastID' FROM SY02401 " & _
                        "WHERE DOCID = 'EMPLYIDN'"
                Case "Vendor"
                    sLastIdSQL = "SELECT VENDID AS 'LastID' FROM SY02101 " & _
                        "WHERE DOCID = 'VEND'"
                Case "Item"
                    sLastIdSQL = "SELECT ITEMNMBR AS 'LastID' FROM SY00802 " & _
                        "WHERE DOCID = 'IV_ITEMNMBR_SEQ'"
                Case "Salesperson"
                    sLastIdSQL = "SELECT SLPRSNID AS 'LastID' FROM SY02801 " & _
                        "WHERE DOCID = 'SALESPERSON'"
                Case "Prospect"
                    sLastIdSQL = "SELECT PRSPCTID AS 'LastID' FROM SY02701 " & _
                        "WHERE DOCID = 'SOP_PROSPECT'"
                Case Else
                    ' An unrecognised entity leaves here after the captions are set. No last ID is
                    ' shown and no saved settings are loaded.
                    Exit Sub
            End Select

            '' Get our max ID already used
            DictionaryAddIn.EnsureConnected(False)
            oCmd.Connection = DictionaryAddIn.Connection
            oCmd.CommandType = CommandType.Text
            oCmd.CommandText = sLastIdSQL
            oCmd.CommandTimeout = 60
            Dim oRdr As SqlDataReader = oCmd.ExecuteReader
            ' Only the first row is used. HasRows is true whenever the query returned anything,
            ' and the Read above has already positioned the reader on that row.
            Dim bnRead As Boolean = oRdr.Read
            If oRdr.HasRows Then
                tLastID.Text = oRdr.Item("LastID").ToString
            End If
            oRdr.Close()
            ' The same command object is reused. Its parameter collection is still empty at this
            ' point, so @RecordType is the only parameter sent.
            oCmd.CommandText = "SELECT Parameter , StringParameter as 'Value' " + _
                "FROM TitaniumConfig " + _
                "WHERE recordtype IN ('SoundexParams', @RecordType)"
            oCmd.Parameters.AddWithValue("@RecordType", "DEF-" & EntityType)
            oCmd.CommandTimeout = 60
            oRdr = oCmd.ExecuteReader
            Do While oRdr.Read
                Select Case oRdr.Item("Parameter")
                    Case "cbCharsChk"
                        ' Only the stored text "1" ticks the box; any other value clears it. This
                        ' matches the "1"/"0" values that SaveSoundex writes.
                        chkOnName.Checked = If(oRdr.Item("Value") = "1", True, False)
                    Case "NameChars"
                        ' Val takes the leading number, so non-numeric text gives 0. If the result
                        ' falls outside the control's Minimum/Maximum, setting Value throws, and
                        ' the Catch then skips the remaining settings.
                        nCharCount.Value = Val(oRdr.Item("Value").ToString)
                    Case "NumDigits"
                        nDigitCount.Value = Val(oRdr.Item("Value").ToString)
                    Case "ExcludeBefore"
                        tExcludeBefore.Text = oRdr.Item("Value").ToString
                    Case "ExcludeAfter"
                        tExcludeAfter.Text = oRdr.Item("Value").ToString
                    Case "byClassChk"
                        chkByClass.Checked = If(oRdr.Item("Value") = "1", True, False)
                    Case "ClassID"
                        tClass.Text = oRdr.Item("Value").ToString
                End Select
            Loop
            oRdr.Close()

            ' When name-based generation is on, focus starts in the name box so the user can type
            ' straight away.
            If chkOnName.Checked = True Then
                tName.Select()
            End If

        Catch ex As Exception
            Dim bnShown As Boolean = DictionaryAddIn.ShowMessage("There was an error: " & ex.Message, "DEF-", 0, 0, "", Nothing, "Error")
        End Try

    End Sub


    ''' <summary>
    ''' Closes without saving. Settings are written only after a generation or an insert.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' close window
        Me.Close()

    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInsert.Click
        Call PopReferenceForm()
    End Sub


    ''' <summary>
    ''' Sets the open window's ID field and then calls RunValidate, so that window reacts as if the
    ''' ID had been typed. If the window is closed, nothing is written, but the form still closes
    ''' and saves.
    ''' </summary>
    Private Sub PopReferenceForm()
        Try
            Select Case EntityType
                Case "Customer"
                    If Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.IsOpen Then
                        Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.Value = tNextID.Text
                        Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.RunValidate()
                    End If
                Case "Employee"
                    If Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.IsOpen Then
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.Value = tNextID.Text
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.RunValidate()
                    End If
                Case "Vendor"
                    If Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.IsOpen Then
                        Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.Value = tNextID.Text
                        Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.RunValidate()
                    End If
                Case "Item"
                    If Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.IsOpen Then
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.Value = tNextID.Text
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.RunValidate()
                    End If
                Case "Prospect"
                    If Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.IsOpen Then
                        Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.Value = tNextID.Text
                        Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.RunValidate()
                    End If
                Case Else
                    ' Salesperson and unrecognised entities end up here. The form stays open and
                    ' no settings are saved.
                    Exit Sub
            End Select
            ' Settings are saved from the current control values; the controls are still readable
            ' after Close returns.
            Me.Close()
            SaveSoundex(False)
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("There was an error: " & ex.Message, "Soundex Search", 0, 0, "", Nothing, "Error")
        End Try
    End Sub


    ''' <summary>
    ''' The three steps run in sequence. Each one catches its own errors, so a failure in one still
    ''' lets the next one run.
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        Call EthelSoundex()
        Call GetMatches()
        Call CheckDupes()
    End Sub

    Private Sub EthelSoundex()
        ''Create it
        Dim oCmd As New SqlClient.SqlCommand
        Dim sNewSoundex As SqlParameter
        Try
            DictionaryAddIn.EnsureConnected(False)
            oCmd.Connection = DictionaryAddIn.Connection
            oCmd.CommandType = CommandType.Text
            ' The procedure's named arguments are bound to same-named command parameters.
            ' @sSoundexID is the output that carries the generated ID back.
            oCmd.CommandText = "exec spTitanium#Soundex @sSoundexID=@sSoundexID output , @sListType=@sListType, @sName=@sName, " + _
                "@cbCharsChk=@cbCharsChk,@numNameChars=@numNameChars,@numDigits=@numDigits,@sExcludeBefore=@sExcludeBefore, @sExcludeAfter=@sExcludeAfter," + _
                "@cbLeadingZeros=@cbLeadingZeros, @cbByClassChk=@cbByClassChk,@sClassID=@sClassID, @cbAgainstChk=@cbAgainstChk"
            Dim sListType As SqlParameter = oCmd.Parameters.AddWithValue("@sListType", EntityType)
            Dim cbCharsChk As SqlParameter = oCmd.Parameters.AddWithValue("@cbCharsChk", chkOnName.Checked)
            Dim numNameChars As SqlParameter = oCmd.Parameters.AddWithValue("@numNameChars", nCharCount.Value)
            oCmd.Parameters.AddWithValue("@numDigits", nDigitCount.Value)
            ' Tabs are removed and each ".." pair is deleted. For example, "Acme..Co" becomes
            ' "AcmeCo", and a run of three dots leaves a single dot.
            Dim sName As SqlParameter = oCmd.Parameters.AddWithValue("@sName", tName.Text.ToString.Replace(vbTab, "").Replace("..", "").Replace("..", ""))
            Dim sExcludeBefore As SqlParameter = oCmd.Parameters.AddWithValue("@sExcludeBefore", tExcludeBefore.Text)
            Dim sExcludeAfter As SqlParameter = oCmd.Parameters.AddWithValue("@sExcludeAfter", tExcludeAfter.Text)
            Dim cbLeadingZeros As SqlParameter = oCmd.Parameters.AddWithValue("@cbLeadingZeros", chkLeadingZeros.Checked)
            Dim cbByClassChk As SqlParameter = oCmd.Parameters.AddWithValue("@cbByClassChk", chkByClass.Checked)
            oCmd.Parameters.AddWithValue("@sClassID", tClass.Text)
            Dim cbAgainstChk As SqlParameter = oCmd.Parameters.AddWithValue("@cbAgainstChk", chkAgainst.Checked)

            ' do the output param stuff
            sNewSoundex = oCmd.Parameters.Add("@sSoundexID", SqlDbType.Char, 30, "")
            sNewSoundex.Direction = ParameterDirection.Output
            oCmd.CommandTimeout = 60
            oCmd.ExecuteNonQuery()
            ' Get the returned populated output parameter
            tNextID.Text = sNewSoundex.Value.ToString
            If tNextID.Text.Trim <> "" Then
                btnInsert.Select()
            Else
                tName.Select()
            End If
            ' Settings are saved after every generation attempt that reaches this point, so the
            ' next load restores them.
            Call SaveSoundex(False)
        Catch ex As Exception
            Dim bnShown As Boolean = DictionaryAddIn.ShowMessage("There was an error: " + ex.Message, "Soundex Search", 0, 16, "", Nothing, "Error")
        End Try

    End Sub


    Private Sub GetMatches()
        Dim oCmd As New SqlClient.SqlCommand
        Try
            DictionaryAddIn.EnsureConnected(False)
            oCmd.Connection = DictionaryAddIn.Connection
            oCmd.CommandType = CommandType.Text
            ' Default query, kept for any entity that none of the If blocks below reassigns, such
            ' as Salesperson or Prospect.
            oCmd.CommandText = "SELECT PRPYNMID AS 'ID', PRPYNAME AS 'Name', 'Vendor' AS 'Type' FROM PRO0001 where left(PRPYNAME,30) = left(@sName,30)"
            If EntityType = "Customer" Then
                oCmd.CommandText = "select PRCUSTNMBR as 'ID', PRCSTNAM as 'Name' from PRO1003 where left(PRCSTNAM,30) = left(@sName,30)"
            End If
            If EntityType = "Employee" Then
                ' Employee names are built as "Last, First" from SNDE_2 and SNDE_1. Only SNDE_2 is
                ' compared with the typed name.
                oCmd.CommandText = "select EmployeeID as 'ID', (ltrim(rtrim(SNDE_2))+', '+ltrim(rtrim(SNDE_1))) as 'Name' from SNDE_ where left(SNDE_2,30) = left(@sName,30)"
            End If
            If EntityType = "Vendor" Then
                oCmd.CommandText = "SELECT PRPYNMID AS 'ID', PRPYNAME AS 'Name', 'Vendor' AS 'Type' FROM PRO0001 where left(PRPYNAME,30) = left(@sName,30)"
            End If
            If EntityType = "Item" Then
                oCmd.CommandText = "select PRITMNMBR as 'ID', PRITNAME as 'Name' from PRO1002 where left(PRITNAME,30) = left(@sName,30)"
            End If
            ' Unlike the generator's input, the name here is only trimmed. Only the first 30
            ' characters are compared, so two names that differ after character 30 still match.
            oCmd.Parameters.AddWithValue("@sName", tName.Text.Trim())
            oCmd.CommandTimeout = 60
            Dim oRdr As SqlDataReader = oCmd.ExecuteReader
            ' The list is cleared only after the query succeeds. If the query fails, the previous
            ' results stay on screen.
            lstSoundex.Items.Clear()
            Do While oRdr.Read
                ' Items.Add returns the new row, and the name becomes its second column next to
                ' the ID.
                lstSoundex.Items.Add(oRdr.Item("ID")).SubItems.Add(oRdr.Item("Name"))
            Loop
            oRdr.Close()
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("There was an error: " + ex.Message, "Soundex Search", 0, 16, "", Nothing, "Error")
        End Try
    End Sub

    Private Sub CheckDupes()
        Dim oCmd As New SqlClient.SqlCommand
        Try
            DictionaryAddIn.EnsureConnected(False)
            oCmd.Connection = DictionaryAddIn.Connection
            oCmd.CommandType = CommandType.Text
            ' Uses the same name-match queries as GetMatches, except that the Vendor query has no
            ' Type column.
            If EntityType = "Customer" Then
                oCmd.CommandText = "select PRCUSTNMBR as 'ID', PRCSTNAM as 'Name' from PRO1003 where left(PRCSTNAM,30) = left(@sName,30)"
            End If
            If EntityType = "Employee" Then
                oCmd.CommandText = "select EmployeeID as 'ID', (ltrim(rtrim(SNDE_2))+', '+ltrim(rtrim(SNDE_1))) as 'Name' from SNDE_ where left(SNDE_2,30) = left(@sName,30)"
            End If
            If EntityType = "Vendor" Then
                oCmd.CommandText = "SELECT PRPYNMID AS 'ID', PRPYNAME AS 'Name' FROM PRO0001 where left(PRPYNAME,30) = left(@sName,30)"
            End If
            If EntityType = "Item" Then
                oCmd.CommandText = "select PRITMNMBR as 'ID', PRITNAME as 'Name' from PRO1002 where left(PRITNAME,30) = left(@sName,30)"
            End If
            ' When no branch sets the query (Salesperson, Prospect), the command text stays empty.
            ' The method then leaves without touching the label.
            If String.IsNullOrEmpty(oCmd.CommandText) Then
                Exit Sub
            End If
            oCmd.Parameters.AddWithValue("@sName", tName.Text.Trim())

            oCmd.CommandTimeout = 60
            Dim oRdr As SqlDataReader = oCmd.ExecuteReader
            ' The label is reset before reading, so a search with no matching rows shows "None" in
            ' green.
            lblMatch.Text = "None"
            lblMatch.ForeColor = Color.Green
            ' Only the first matching record is reported, even when several match.
            If oRdr.Read Then
                lblMatch.Text = "Duplicate with " + oRdr.Item("ID").ToString + vbTab + oRdr.Item("Name")
                lblMatch.ForeColor = Color.OrangeRed
            End If
            oRdr.Close()
        Catch ex As Exception
            Dim bnShown As Boolean = DictionaryAddIn.ShowMessage("There was an error: " + ex.Message, "Soundex Search", 0, 16, "", Nothing, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' bnSilent only suppresses the error message. Every call shown passes False.
    ''' </summary>
    Private Sub SaveSoundex(Optional ByVal bnSilent As Boolean = False)
        Dim sSQL As String
        ' The key names here must match the keys that the Load handler reads. Otherwise a saved
        ' value is never restored.
        Dim sParmArray() As String = New String() {"cbCharsChk", _
            "NameChars", _
            "NumDigits", _
            "ExcludeBefore", _
            "ExcludeAfter", _
            "byClassChk", _
            "ClassID"}
        Dim oCmd As New SqlClient.SqlCommand
        Try
            DictionaryAddIn.EnsureConnected(False)
            oCmd.Connection = DictionaryAddIn.Connection
            oCmd.CommandType = CommandType.Text
            For iPtr As Integer = 0 To sParmArray.Length - 1
                ' Upserts one key per loop pass. An existing row for this record type is updated;
                ' otherwise a new row is inserted with company 0 and Setting 'Soundex'.
                sSQL = "IF EXISTS (select * from TitaniumConfig " + _
                    "WHERE parameter=@Parameter and Recordtype = @Recordtype) "
                sSQL &= "Update TitaniumConfig " + _
                    "set stringParameter = @Specific " + _
                    "where recordtype = @Recordtype and parameter = @Parameter "
                sSQL &= "ELSE "
                sSQL &= "insert into TitaniumConfig " + _
                    "(company, Setting, Parameter, stringParameter, RecordType) " + _
                    "values (0, 'Soundex', @Parameter, @Specific, @Recordtype)"
                oCmd.CommandText = sSQL
                ' Only the "DEF-" entity record is written here; the shared 'SoundexParams' rows
                ' that Load also reads are never updated.
                Dim pRecordType As SqlParameter = oCmd.Parameters.AddWithValue("@Recordtype", "DEF-" & EntityType)
                Dim pParameterName As SqlParameter = oCmd.Parameters.AddWithValue("@Parameter", sParmArray(iPtr))

                Select Case sParmArray(iPtr)
                    Case "cbCharsChk"
                        ' Check boxes are stored as "1" or "0", the form that Load expects.
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", If(chkOnName.Checked, "1", "0"))
                    Case "NameChars"
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", nCharCount.Value.ToString)
                    Case "NumDigits"
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", nDigitCount.Value.ToString)
                    Case "ExcludeBefore"
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", tExcludeBefore.Text.ToString)

                    Case "ExcludeAfter"
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", tExcludeAfter.Text.ToString)

                    Case "byClassChk"
                        oCmd.Parameters.AddWithValue("@Specific", If(chkByClass.Checked, "1", "0"))

                    Case "ClassID"
                        Dim pSpecificName As SqlParameter = oCmd.Parameters.AddWithValue("@Specific", tClass.Text.ToString)

                End Select

                ' Unlike the other queries, which use a fixed 60 seconds, this one takes its
                ' timeout from DictionaryAddIn.
                oCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                oCmd.ExecuteNonQuery()
                ' Parameters are added again on every pass. Without this Clear, the second pass
                ' would send @Recordtype twice and the command would fail.
                oCmd.Parameters.Clear()
            Next
        Catch ex As Exception
            ' An error ends the loop, so keys saved before the failure stay written and later ones
            ' are not.
            If Not bnSilent Then
                Dim bnShown As Boolean = DictionaryAddIn.ShowMessage("There was an error: " + ex.Message, "Save Soundex Settings", 0, 0, "", Nothing, "Error")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on EntityType. Salesperson, Prospect and any other value do nothing.
    ''' </summary>
    Private Sub btnLookup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLookup.Click
        Try
            If EntityType = "Customer" Then
                LookupHandlers.OpenCustomerClassLookup(sender, e)
            End If
            If EntityType = "Employee" Then
                LookupHandlers.OpenLinkedForm(sender, e)
            End If
            If EntityType = "Vendor" Then
                LookupHandlers.OpenAuxiliaryForm(sender, e)
            End If
            If EntityType = "Item" Then
                LookupHandlers.OpenReportForm(sender, e)
            End If
        Catch ex As Exception
            Dim bnShown As Boolean = DictionaryAddIn.ShowMessage("There was an error: " + ex.Message, "Class Lookup", 0, 0, "", Nothing, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Enter runs the same sequence as the Generate button. Focus then moves to Insert even when no
    ''' ID was produced, overriding the focus choice made inside EthelSoundex.
    ''' </summary>
    Private Sub tName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tName.KeyUp
        If e.KeyCode = Keys.Enter Then
            Call EthelSoundex()
            Call GetMatches()
            Call CheckDupes()
            btnInsert.Select()
        End If
    End Sub

End Class
End Namespace
