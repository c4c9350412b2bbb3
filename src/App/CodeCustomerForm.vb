' A Windows Forms window for maintaining CODE/DESCRIPTION rows in a database table whose name
' arrives in _tableName. Code lookup and focus events load a row through FillInFields, Save
' upserts it through SaveRecord, and Delete removes it after confirmation. All queries run on
' DictionaryAddIn.Connection. The text boxes, _selectedCode and _isDirty form shared state:
' text-change handlers mark the form dirty and keep _selectedCode in step, and load, save and
' clear reset the flag. The closing handler uses that flag to offer a save.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class CodeCustomerForm
    ''' <summary>
    ''' Key used by every query; txtCode_TextChanged overwrites it on each keystroke, so it mirrors
    ''' the code box untrimmed.
    ''' </summary>
    Public _selectedCode As String = ""
    Public _savedText As String = ""
    ''' <summary>
    ''' True once any edit box changes; FormClosing reads it to decide whether to prompt before
    ''' closing.
    ''' </summary>
    Public _isDirty As Boolean = False
    ''' <summary>
    ''' Concatenated straight into every SQL statement, so it must hold a table name with CODE and
    ''' DESCRIPTION columns before any load, save or delete runs.
    ''' </summary>
    Public _tableName As String = "" 'we need to extract this from the table name in some maintance form which we must have been called from

    'Data for grid
    Private bindingsource1 As BindingSource = New BindingSource()
    Private dataadapter1 As SqlDataAdapter = New SqlDataAdapter()
    Private cmdText As SqlCommand = New SqlCommand
    ''' <summary>
    ''' Shared across all instances; set only when OpenCustomerLookup starts a lookup, so
    ''' CustomerLookupSelect_Click ignores selections started elsewhere.
    ''' </summary>
    Private Shared bLookUpCustomer As Boolean = False

    ''' <summary>
    ''' The lookup form is seeded with the current code and customer; its values are copied back
    ''' whatever button closed it, then the row for that code is loaded.
    ''' </summary>
    Private Sub btnCodeLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCodeLookup.Click
        Dim dResult As DialogResult
        Dim frmLookup As ItemFindForm = New ItemFindForm

        frmLookup._lookupTableName = _tableName
        frmLookup._selectedCode = txtCode.Text.Trim         'use existing code if there is one 
        frmLookup._selectedDescription = txtCustomer.Text.Trim

        dResult = frmLookup.ShowDialog

        txtCode.Text = frmLookup._selectedCode.Trim
        txtCustomer.Text = frmLookup._selectedDescription.Trim          'need to be Customer Number
        _selectedCode = txtCode.Text

        frmLookup.Close()
        frmLookup.Dispose()

        ' Setting txtCode.Text already refreshed _selectedCode through TextChanged, so the load
        ' uses the code just chosen.
        FillInFields()
    End Sub

    Private Sub CodeCustomerForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        lblSQLTableList.Text = "Table List: " & _tableName

    End Sub

    ''' <summary>
    ''' Yes saves, cancels the close and hides the form instead; No lets the close go ahead without
    ''' saving; Cancel keeps the form open.
    ''' </summary>
    Private Sub CodeCustomerForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _isDirty = True And RTrim(txtCode.Text) <> "" Then        'we have not validated or saved, but we have something entered
            Dim dResult As Integer = MessageBox.Show("You have not validated this data.  Validate data.", "Validation Message", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            If dResult = DialogResult.Cancel Then
                e.Cancel = True
            ElseIf dResult = DialogResult.Yes Then
                SaveRecord()
                ' The form is only hidden, not closed, after the save attempt, so the instance
                ' stays alive.
                e.Cancel = True
                Me.Hide()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The customer box and its label and button are hidden here, so customer entry is not
    ''' reachable from this form as loaded.
    ''' </summary>
    Private Sub CodeCustomerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtCustomer.Visible = False
            lblCustomer.Visible = False
            btnCustomer.Visible = False

            lblCompanyDate.Text = DictionaryAddIn.ClientName & " - " & Dynamics.Globals.CompanyName.Value.ToString.Trim & " - " & Dynamics.Globals.UserDate.Value.Date.ToShortDateString.Trim()
            lblSQLTableList.Text = "Table List: " & _tableName

            ' Any failure here, including reading the Dynamics globals above, is only shown in a
            ' message box and the form stays open.
            DictionaryAddIn.EnsureConnected(False)
        Catch ex As Exception
            Dim dResult As System.Windows.Forms.DialogResult = MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the row whose CODE matches _selectedCode with its right side trimmed (" A " searches
    ''' for " A"), and reports when no row matches.
    ''' </summary>
    Private Sub FillInFields()
        Dim sqlQuery As String
        Dim cmd As New SqlCommand
        '1=1 is a just a no-op place holder
        Try
            sqlQuery = "SELECT CODE, DESCRIPTION FROM " & _tableName & " WHERE 1=1 AND CODE=@CODE;"
            ' The column list above is overwritten; with SELECT * the fields are read by position,
            ' so CODE must be the table's first column and DESCRIPTION its second.
            sqlQuery = "SELECT * FROM " & _tableName & " WHERE 1=1 AND CODE=@CODE;"
            cmd.Parameters.AddWithValue("@CODE", RTrim(_selectedCode))
            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 60

            Dim dr As SqlDataReader = cmd.ExecuteReader()
            ' The result of Read is not checked; HasRows alone decides between the found and
            ' not-found branches.
            dr.Read()
            If dr.HasRows = True Then
                'we have data in the table so load into the fields
                txtCode.Text = dr(0).ToString.Trim
                txtDescription.Text = dr(1).ToString.Trim
                tsLabel.Text = ""
                btnDelete.Enabled = True
                ' Setting the text boxes above fires their TextChanged handlers, which mark the
                ' form dirty, so this reset has to come after them.
                _isDirty = False
            Else
                'data not in table
                If _selectedCode.Trim <> "" Then
                    Dim dResult As DialogResult = MessageBox.Show("Record does not exist, please choose option 1 to add or view an existing record", "Cannot find record", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                tsLabel.Text = "Record not found"
                ' A missing row counts as unsaved, so closing with a code typed prompts for a
                ' save.
                _isDirty = True
            End If

            'clean up
            dr.Close()
            cmd = Nothing

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error: " & ex.Message, "Error", 0, 0, "", Nothing, "OK")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes _selectedCode and txtDescription, trimmed on both sides, then clears the form once
    ''' the write succeeds.
    ''' </summary>
    Private Sub SaveRecord()
        Dim sqlQuery As String
        Dim cmd As New SqlCommand

        Try
            ' A single batch: insert the row if the code is new, then always update the
            ' description. For a new code "A1" both statements run; for an existing one only the
            ' UPDATE changes data.
            sqlQuery = "IF NOT EXISTS (SELECT * FROM " & _tableName & " WHERE 1=1 AND CODE=@CODE) INSERT " & _tableName & " (CODE, DESCRIPTION) VALUES (@CODE, @DESCRIPTION);"
            sqlQuery = sqlQuery & "UPDATE " & _tableName & " SET DESCRIPTION = @DESCRIPTION WHERE CODE=@CODE;"
            cmd.Parameters.AddWithValue("@CODE", _selectedCode.Trim)
            cmd.Parameters.AddWithValue("@DESCRIPTION", txtDescription.Text.Trim)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 60

            cmd.ExecuteNonQuery()
            _isDirty = False
            tsLabel.Text = "Data saved"

            btnDelete.Enabled = False
            ' ClearFields also resets _isDirty and the Delete button, so the form is left empty
            ' and clean.
            ClearFields()
        Catch ex As Exception
            MessageBox.Show("Error saving record: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tsLabel.Text = ""
        Finally
            cmd = Nothing
            ' The fields are emptied only after a successful save, so typed values stay after an
            ' error.
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when the data passes, otherwise the failures joined by ", ". A blank
    ''' code with unknown customer C1 gives "No code specified, Invalid Customer No: C1".
    ''' </summary>
    Private Function ValidateData() As String
        'just check the key is not blank
        Dim sqlQuery As String
        Dim cmd As New SqlCommand
        Dim retValue As String = ""
        Try
            If _selectedCode.Trim = "" Then
                retValue = "No code specified"
            End If

            If txtCustomer.Text.Trim <> "" Then
                sqlQuery = "SELECT * FROM RM00101 WHERE CUSTNMBR=@CUSTNMBR;"
                cmd.Parameters.AddWithValue("@CUSTNMBR", txtCustomer.Text.Trim)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlQuery
                cmd.CommandTimeout = 60

                Dim dr As SqlDataReader = cmd.ExecuteReader()
                If dr.HasRows = False Then
                    ' The separator is added only when the code check has already failed.
                    If retValue <> "" Then retValue = retValue & ", "
                    retValue = retValue & "Invalid Customer No: " & txtCustomer.Text.Trim
                End If
            End If
        Catch ex As Exception
            Dim dResult As System.Windows.Forms.DialogResult = MessageBox.Show("Error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tsLabel.Text = ""
        Finally
            cmd = Nothing
        End Try
        ' After an exception the caller receives whatever messages were built before it.
        ValidateData = retValue

    End Function

    ''' <summary>
    ''' Deletes only after the user answers Yes; No and Cancel both do nothing.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim sqlQuery As String
        Dim cmd As New SqlCommand

        If MessageBox.Show("Are you sure you want to permanently delete this record?", "Confirm delete", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            sqlQuery = "DELETE from " & _tableName & " WHERE CODE=@CODE;"
            ' Right-trimmed like FillInFields, so the key matches the one the row was loaded with.
            cmd.Parameters.AddWithValue("@CODE", RTrim(_selectedCode))

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlQuery
            cmd.CommandTimeout = 60

            Dim RecsAffected As Integer = cmd.ExecuteNonQuery

            ' The count of deleted rows separates a real delete from a code that has no row.
            If RecsAffected > 0 Then
                MessageBox.Show("Record deleted: " & RTrim(_selectedCode), "Cannot find record", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Dim dResult As DialogResult = MessageBox.Show("Record not found: " & RTrim(_selectedCode), "Cannot find record", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ClearFields()
            btnDelete.Enabled = False
            cmd = Nothing
        End If

    End Sub

    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        _selectedCode = txtCode.Text
        FillInFields()
    End Sub

    ''' <summary>
    ''' The dirty flag is reset last because clearing the text boxes fires their TextChanged
    ''' handlers.
    ''' </summary>
    Private Sub ClearFields()
        txtCode.Text = ""
        txtDescription.Text = ""
        txtCustomer.Text = ""
        _isDirty = False
        btnDelete.Enabled = False
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearFields()
    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
        _isDirty = True
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The Save button refuses blank or whitespace-only codes before calling SaveRecord.
        If _selectedCode.Trim = "" Then
            MessageBox.Show("No code specified", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        SaveRecord()
        Exit Sub

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        DeleteRecord()
    End Sub

    ''' <summary>
    ''' Copies the customer number chosen in the lookup window into the text box, then drops the
    ''' flag so a later selection is not applied again.
    ''' </summary>
    Private Sub CustomerLookupSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bLookUpCustomer Then
            Try
                Dim strCustNo As String = DictionaryAddIn.CustomerLookupForm.CustomerLookup.CustomerLookupScroll.CustomerNumber.Value
                ' Writes through the window instance held by DictionaryAddIn rather than through
                ' Me.
                DictionaryAddIn.CodeCustomerWindow.txtCustomer.Text = strCustNo
                _isDirty = True
                bLookUpCustomer = False
            Catch ex As Exception
                Dim dResult As DialogResult = MessageBox.Show("Customer Lookup Failed: " & ex.Message, "Customer Lookup Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Raises the shared flag before opening the lookup window, then seeds it with the current
    ''' customer number.
    ''' </summary>
    Public Sub OpenCustomerLookup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomer.Click
        Try
            Dim strCustNo As String = txtCustomer.Text
            bLookUpCustomer = True

            DictionaryAddIn.CustomerLookupForm.Open()
            DictionaryAddIn.CustomerLookupForm.Procedures.Initialize.Invoke(1, 0, txtCustomer.Text.Trim, "", "", "", "", "")
        Catch ex As Exception
            Dim dResult As DialogResult = MessageBox.Show("Customer Lookup Failed: " & ex.Message, "Customer Lookup Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke updates the key, so _selectedCode always equals the raw code text, leading
    ''' and trailing spaces included.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        _selectedCode = txtCode.Text      'instead of updating on lost focus 
        _isDirty = True
    End Sub

    Private Sub txtCustomer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomer.TextChanged
        _isDirty = True
    End Sub

    Private Sub btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrid.Click
    End Sub

End Class
End Namespace
