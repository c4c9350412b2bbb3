' Dialog that proposes the next ID for a customer, employee, vendor, item, prospect or other
' record and can write it into the matching open Dynamics maintenance window. The caller sets
' CO_Entity before the form loads; that value rewrites the captions, chooses the SQL each method
' runs and keys the CO_NextIDConfig rows. Load fills in the last ID and the saved options.
' Generate, from the button or F7 in the name box, calls the generator procedure, lists up to five
' similar names and checks for an exact name match. Insert pushes the result into the Dynamics
' window and closes the form, and both generate and insert write the options back to
' CO_NextIDConfig through the shared connection on CO_advTitaniumGP_TitaniumGP.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Namespace A
Public Class CO_advTitaniumGP_frmNextID
    ''' <summary>
    ''' Entity key such as "CUSTOMER" or "VENDOR", to be assigned before Load runs; any value
    ''' outside the six handled cases makes Load return before touching the database.
    ''' </summary>
    Public CO_Entity As String
    Public CO_ProcessName As String = ""

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_tnNextID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Dim CO_SqlCommand As New SqlClient.SqlCommand
   
            ' Captions are designed with the literal word CUSTOMER, so for "VENDOR" a label
            ' reading "Last CUSTOMER ID" becomes "Last VENDOR ID".
            Me.Text = Replace(Me.Text, "CUSTOMER", CO_Entity)
            CO_lblLastID.Text = Replace(CO_lblLastID.Text, "CUSTOMER", CO_Entity)
            CO_lblNextID.Text = Replace(CO_lblNextID.Text, "CUSTOMER", CO_Entity)
            CO_chkOnName.Text = Replace(CO_chkOnName.Text, "CUSTOMER", CO_Entity)
            CO_chkByClass.Text = Replace(CO_chkByClass.Text, "CUSTOMER", CO_Entity)
            CO_chkAgainst.Text = Replace(CO_chkAgainst.Text, "CUSTOMER", CO_Entity)

            Dim CO_sProcedure As String
            ' The last-ID query is chosen per entity; an unrecognised entity leaves the form with
            ' its designer defaults and no database call.
            Select Case CO_Entity
                Case "CUSTOMER"
                    CO_sProcedure = "CO_spNextIDConfigCustomerGet"
                Case "EMPLOYEE"
                    CO_sProcedure = "CO_spNextIDConfigEmployeeGet"
                Case "VENDOR"
                    CO_sProcedure = "CO_spNextIDConfigVendorGet"
                Case "ITEM"
                    CO_sProcedure = "CO_spNextIDConfigItemGet"
                Case "OTHER"
                    CO_sProcedure = "CO_spNextIDConfigOtherGet"
                Case "PROSPECT"
                    CO_sProcedure = "CO_spNextIDConfigProspectGet"
                Case Else
                    Exit Sub
            End Select

            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

            CO_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

            ' With CommandType.Text, a bare procedure name sent as the first statement of a batch
            ' is executed by SQL Server as that procedure, so no parameters are passed to it.
            CO_SqlCommand.CommandType = CommandType.Text
            CO_SqlCommand.CommandText = CO_sProcedure


            'Last ID
            CO_SqlCommand.CommandTimeout = 0
            Dim reader As SqlDataReader = CO_SqlCommand.ExecuteReader()
            ' Only the first row is read; if the procedure returns no rows the last-ID box keeps
            ' its designer text.
            reader.Read()
            If reader.HasRows Then
                CO_tLastID.Text = reader("LastID").ToString
            End If
            ' The reader must be closed before the same command and shared connection run the next
            ' query, since a connection without multiple active result sets allows one open reader
            ' at a time.
            reader.Close()

            'Configuration ID
            CO_SqlCommand.CommandText = "SELECT * FROM CO_NextIDConfig WHERE Entity = @Entity"
            CO_SqlCommand.Parameters.AddWithValue("@Entity", CO_Entity)
            CO_SqlCommand.CommandTimeout = 0
            reader = CO_SqlCommand.ExecuteReader()
            While reader.Read()
                ' Rows with any other NextIDField value are ignored, and options with no row keep
                ' their control defaults.
                Select Case reader("NextIDField")
                    Case "NameBased"
                        ' Booleans are stored as the strings "True" and "False", the same text
                        ' CO_UpdateNextIDConfig writes; any other text clears the box.
                        CO_chkOnName.Checked = If(reader("FieldValue") = "True", True, False)
                    Case "NumberOfChars"
                        ' Val parses the leading number of the text, so "4" gives 4 and
                        ' non-numeric text gives 0.
                        CO_nCharCount.Value = Val(reader("FieldValue").ToString)
                    Case "NumberOfDigits"
                        CO_nDigitCount.Value = Val(reader("FieldValue").ToString)
                    Case "ExcludeBefore"
                        CO_tExcludeBefore.Text = reader("FieldValue").ToString
                    Case "ExcludeAfter"
                        CO_tExcludeAfter.Text = reader("FieldValue").ToString
                    Case "ClassBased"
                        CO_chkByClass.Checked = If(reader("FieldValue") = "True", True, False)
                    Case "Class"
                        CO_tClass.Text = reader("FieldValue").ToString
                End Select
            End While
            reader.Close()
            ' When name-based IDs are on, focus goes to the name box so the user can type the name
            ' and press F7.
            If CO_chkOnName.Checked Then
                CO_tName.Select()
            End If

        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "CO_", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click
        Me.Close()
    End Sub


    Private Sub CO_btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnInsert.Click
        CO_InsertNextID()
    End Sub

    ''' <summary>
    ''' Writes the generated ID into the ID field of the open maintenance window for the entity and
    ''' runs that field's validation, as if the user had typed it there.
    ''' </summary>
    Private Sub CO_InsertNextID()
        Try
            Select Case CO_Entity
                Case "CUSTOMER"
                    ' If the window is not open nothing is written, yet the form still closes and
                    ' saves its options below.
                    If Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.IsOpen Then
                        Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.Value = CO_tNextID.Text
                        Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.RunValidate()
                    End If
                Case "EMPLOYEE"
                    If Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.IsOpen Then
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.Value = CO_tNextID.Text
                        Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.RunValidate()
                    End If
                Case "VENDOR"
                    If Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.IsOpen Then
                        Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.Value = CO_tNextID.Text
                        Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.RunValidate()
                    End If
                Case "ITEM"
                    If Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.IsOpen Then
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.Value = CO_tNextID.Text
                        Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.RunValidate()
                    End If
                Case "PROSPECT"
                    If Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.IsOpen Then
                        Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.Value = CO_tNextID.Text
                        Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.RunValidate()
                    End If
                ' "OTHER" has no target window, so for it the form stays open and nothing is
                ' saved.
                Case Else
                    Exit Sub
            End Select
            Me.Close()
            ' Passing True makes any failure to save the options visible to the user.
            CO_UpdateNextIDConfig(True)
        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Next ID", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    ''' <summary>
    ''' Calls CO_spGenerateNextID with every option on the form and shows the returned ID; the
    ''' procedure receives all the options whatever their check-box state.
    ''' </summary>
    Private Sub CO_GenerateID()

        Try
            Dim CO_SqlCommand As New SqlClient.SqlCommand
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            CO_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_SqlCommand.CommandType = CommandType.StoredProcedure
            CO_SqlCommand.CommandText = "CO_spGenerateNextID"
            CO_SqlCommand.Parameters.AddWithValue("@sEntity", CO_Entity)
            Dim CO_Param1 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@bUseName", CO_chkOnName.Checked)
            Dim CO_Param2 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@nCharacters", CO_nCharCount.Value)
            CO_SqlCommand.Parameters.AddWithValue("@nDigits", CO_nDigitCount.Value)
            ' The characters @, & and % are stripped from the name first, so "A&B @Co" is sent as
            ' "AB Co".
            Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@sName", CO_tName.Text.ToString.Replace("@", "").Replace("&", "").Replace("%", ""))
            Dim CO_Param4 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@xExclude1", CO_tExcludeBefore.Text)
            Dim CO_Param5 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@xExclude3", CO_tExcludeAfter.Text)
            Dim CO_Param8 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@bUseLeadZeros", CO_chkLeadingZeros.Checked)
            Dim CO_Param6 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@bUseClass", CO_chkByClass.Checked)
            Dim CO_Param7 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@sClass", CO_tClass.Text)
            Dim CO_Param9 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@bAgainst", CO_chkAgainst.Checked)
            ' The ID comes back as a decimal output parameter of precision 20, not as a result
            ' set.
            Dim nextIdParameter As SqlParameter = CO_SqlCommand.Parameters.Add("@nNextID", SqlDbType.Decimal, 20, "")
            nextIdParameter.Direction = ParameterDirection.Output
            CO_SqlCommand.CommandTimeout = 0
            Dim nRows As Integer = CO_SqlCommand.ExecuteNonQuery()
            ' A null output converts to an empty string, which sends focus back to the name box
            ' instead of the Insert button.
            CO_tNextID.Text = nextIdParameter.Value.ToString
            If Not CO_tNextID.Text.Trim = "" Then
                CO_btnInsert.Select()
            Else
                CO_tName.Select()
            End If
            ' Options are saved on every generate, so the next Load for this entity restores them.
            CO_UpdateNextIDConfig(True)
        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Next ID", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the list with up to five existing records whose name contains the typed text, to show
    ''' near duplicates.
    ''' </summary>
    Private Sub CO_GetSoundex()

        Try
            Dim CO_SqlCommand As New SqlClient.SqlCommand
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            CO_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_SqlCommand.CommandType = CommandType.Text
            CO_SqlCommand.Parameters.AddWithValue("@Name", CO_tName.Text.Trim)
            ' The vendor query is the default, so entities without their own line below, such as
            ' PROSPECT and OTHER, search vendor names.
            CO_SqlCommand.CommandText = "SELECT TOP 5 VENDORID AS [ID], VENDNAME AS [Name] FROM PM00200 WHERE VENDNAME LIKE '%' + @Name + '%'"

            ' The name is passed as a parameter and wrapped in % on the server; an empty name
            ' matches every record with a non-null name.
            If CO_Entity = "CUSTOMER" Then CO_SqlCommand.CommandText = "SELECT TOP 5 CUSTNMBR AS [ID], CUSTNAME AS [Name] FROM RM00101 WHERE CUSTNAME LIKE '%' + @Name + '%'"
            If CO_Entity = "EMPLOYEE" Then CO_SqlCommand.CommandText = "SELECT TOP 5 EMPLOYID AS [ID], EMPLNAME AS [Name] FROM UPR00100 WHERE EMPLNAME LIKE '%' + @Name + '%'"
            If CO_Entity = "VENDOR" Then CO_SqlCommand.CommandText = "SELECT TOP 5 VENDORID AS [ID], VENDNAME AS [Name] FROM PM00200 WHERE VENDNAME LIKE '%' + @Name + '%'"
            If CO_Entity = "ITEM" Then CO_SqlCommand.CommandText = "SELECT TOP 5 ITEMNMBR AS [ID], ITEMDESC AS [Name] FROM IV00101 WHERE ITEMDESC LIKE '%' + @Name + '%'"

            CO_SqlCommand.CommandTimeout = 0
            Dim CO_SqlDataReader As SqlDataReader = CO_SqlCommand.ExecuteReader()
            ' The list is cleared only after the query succeeds, so on an error the earlier
            ' results remain.
            CO_lstSoundex.Items.Clear()
            While CO_SqlDataReader.Read()
                Dim CO_ListViewItem As ListViewItem = CO_lstSoundex.Items.Add(CO_SqlDataReader("ID"))
                CO_ListViewItem.SubItems.Add(CO_SqlDataReader("Name"))
            End While
            CO_SqlDataReader.Close()
        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Next ID", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    ''' <summary>
    ''' Reports whether a record with exactly the typed name already exists, showing the first hit's
    ''' ID.
    ''' </summary>
    Private Sub CO_GetMatch()
        Try
            Dim CO_SqlCommand As New SqlClient.SqlCommand
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            CO_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_SqlCommand.CommandType = CommandType.Text
            CO_SqlCommand.Parameters.AddWithValue("@Name", CO_tName.Text.Trim)
            If CO_Entity = "CUSTOMER" Then CO_SqlCommand.CommandText = "SELECT CUSTNMBR AS [ID], CUSTNAME AS [Name] FROM RM00101 WHERE CUSTNAME = @Name"
            If CO_Entity = "EMPLOYEE" Then CO_SqlCommand.CommandText = "SELECT EMPLOYID AS [ID], EMPLNAME AS [Name] FROM UPR00100 WHERE EMPLNAME = @Name"
            If CO_Entity = "VENDOR" Then CO_SqlCommand.CommandText = "SELECT VENDORID AS [ID], VENDNAME AS [Name] FROM PM00200 WHERE VENDNAME = @Name"
            If CO_Entity = "ITEM" Then CO_SqlCommand.CommandText = "SELECT ITEMNMBR AS [ID], ITEMDESC AS [Name] FROM IV00101 WHERE ITEMDESC = @Name"
            ' A new SqlCommand starts with an empty CommandText, so for entities without an
            ' exact-match query the method returns and the match label keeps its previous text.
            If CO_SqlCommand.CommandText = "" Then Exit Sub
            CO_SqlCommand.CommandTimeout = 0
            Dim CO_SqlDataReader As SqlDataReader = CO_SqlCommand.ExecuteReader()
            ' The label is set to the green no-match state first and overwritten only when a row
            ' is found.
            CO_lblMatch.Text = "No match found."
            CO_lblMatch.ForeColor = Color.Green
            If CO_SqlDataReader.Read Then
                ' The text reads "Name already exists on ID" followed by the ID, "@" and the
                ' stored name.
                CO_lblMatch.Text = "Name already exists on ID " & CO_SqlDataReader("ID").ToString & "@" + CO_SqlDataReader("Name")
                CO_lblMatch.ForeColor = Color.OrangeRed
            End If
            CO_SqlDataReader.Close()

        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Next ID", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    ''' <summary>
    ''' The match checks run after generation and use only the typed name, so they work even if no
    ''' ID was produced.
    ''' </summary>
    Private Sub CO_btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnGenerate.Click
        CO_GenerateID()
        CO_GetSoundex()
        CO_GetMatch()
    End Sub

    ''' <summary>
    ''' Saves the seven options back to CO_NextIDConfig for the current entity, one UPDATE per
    ''' option.
    ''' </summary>
    Private Sub CO_UpdateNextIDConfig(Optional ByVal CO_Writeback As Boolean = False)
        Dim CO_SqlCommand As New SqlClient.SqlCommand
        ' Dim with upper bound 6 gives seven slots, indexes 0 to 6, one per option that Load
        ' reads.
        Dim CO_Fields(6) As String
        CO_Fields(0) = "NameBased"
        CO_Fields(1) = "NumberOfChars"
        CO_Fields(2) = "NumberOfDigits"
        CO_Fields(3) = "ExcludeBefore"
        CO_Fields(4) = "ExcludeAfter"
        CO_Fields(5) = "ClassBased"
        CO_Fields(6) = "Class"
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            CO_SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_SqlCommand.CommandType = CommandType.Text
            For CO_i As Integer = 0 To CO_Fields.Length - 1
                Dim CO_sSQL As String
                CO_sSQL = ""
                CO_sSQL = CO_sSQL & " UPDATE CO_NextIDConfig" & ControlChars.CrLf
                CO_sSQL = CO_sSQL & " SET FieldValue = @FieldValue" & ControlChars.CrLf
                ' Only existing rows are updated; if a row for this entity and field is missing,
                ' zero rows are affected and nothing is added.
                CO_sSQL = CO_sSQL & " WHERE Entity = @Entity AND NextIDField = @NextIDField" & ControlChars.CrLf
                CO_SqlCommand.CommandText = CO_sSQL
                ' Parameters are added afresh on each pass and cleared after execution, otherwise
                ' @Entity would be added twice on the second pass.
                CO_SqlCommand.Parameters.AddWithValue("@Entity", CO_Entity)

                Dim CO_Param2 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@NextIDField", CO_Fields(CO_i))
                Select Case CO_Fields(CO_i)
                    Case "NameBased"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", If(CO_chkOnName.Checked, "True", "False"))
                    Case "NumberOfChars"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", CO_nCharCount.Value.ToString)
                    Case "NumberOfDigits"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", CO_nDigitCount.Value.ToString)
                    Case "ExcludeBefore"
                        CO_SqlCommand.Parameters.AddWithValue("@FieldValue", CO_tExcludeBefore.Text.ToString)
                    Case "ExcludeAfter"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", CO_tExcludeAfter.Text.ToString)
                    Case "ClassBased"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", If(CO_chkByClass.Checked, "True", "False"))
                    Case "Class"
                        Dim CO_Param3 As SqlParameter = CO_SqlCommand.Parameters.AddWithValue("@FieldValue", CO_tClass.Text.ToString)
                End Select
                ' Unlike the other queries here, which wait with no limit, this uses the shared
                ' timeout setting.
                CO_SqlCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                ' The updates run with no transaction, so an error part way leaves the earlier
                ' options saved and the rest unchanged.
                Dim nRows As Integer = CO_SqlCommand.ExecuteNonQuery()
                CO_SqlCommand.Parameters.Clear()
            Next
        Catch CO_Exception As Exception
            ' With the default False errors are swallowed silently; both callers on this form pass
            ' True.
            If CO_Writeback Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Could not update next ID configuration? ", 0, 0, "", Nothing, "OK")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens the class lookup matching the entity; PROSPECT and OTHER have no lookup, so the button
    ''' does nothing for them.
    ''' </summary>
    Private Sub CO_btnLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnLookup.Click
        Try
            If CO_Entity = "CUSTOMER" Then CO_advTitaniumGP_tgpFunctions.CO_CustomerClassLookup_Click(sender, e)
            If CO_Entity = "EMPLOYEE" Then CO_advTitaniumGP_tgpFunctions.CO_EmployeeClassLookup_Click(sender, e)
            If CO_Entity = "VENDOR" Then CO_advTitaniumGP_tgpFunctions.CO_VendorClassLookup_Click(sender, e)
            If CO_Entity = "ITEM" Then CO_advTitaniumGP_tgpFunctions.CO_ItemClassLookup_Click(sender, e)
        Catch CO_Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in process!" & ControlChars.CrLf & CO_Exception.Message, "Class lookup", 0, 0, "", Nothing, "OK")
        End Try
    End Sub

    Private Sub CO_tName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_tName.KeyUp
        ' F7 in the name box does the same as the Generate button and then moves focus to Insert,
        ' overriding the focus CO_GenerateID set, so a second key press can insert.
        If e.KeyCode = Keys.F7 Then
            CO_GenerateID()
            CO_GetSoundex()
            CO_GetMatch()
            CO_btnInsert.Select()
        End If
    End Sub

End Class
End Namespace
