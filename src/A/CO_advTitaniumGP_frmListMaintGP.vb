' Maintains code/description rows in a SQL table whose name is supplied at run time in CO_lmtable,
' through a Windows form hosted inside Dynamics GP. Typing or picking a code loads the matching
' row through CO_DisplayListRecord; Save upserts it; Delete removes it after confirmation. The
' TextChanged handlers keep CO_tgpCode in step with the code box and raise the CO_IsChanged flag,
' which the closing handler checks before offering to save. All SQL runs on the shared connection
' CO_advTitaniumGP_TitaniumGP.CO_sConn, which is opened when the form loads.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop


Namespace A
Partial Public Class CO_advTitaniumGP_frmListMaintGP

    ''' <summary>
    ''' Key of the current row, copied from the code box on each text change and on leaving the box;
    ''' every SELECT, upsert and DELETE filters on it.
    ''' </summary>
    Public CO_tgpCode As String = ""
    Public CO_tgpCustomerNo As String = ""
    ''' <summary>
    ''' Dirty flag, raised by any text change and lowered after a load, save or clear; the closing
    ''' handler reads it to decide whether to prompt.
    ''' </summary>
    Public CO_IsChanged As Boolean = False
    ''' <summary>
    ''' Table name that is concatenated into every SQL statement here, so it must be set before the
    ''' form loads or a code is looked up.
    ''' </summary>
    Public CO_lmtable As String = ""

    Private CO_sBinding As New BindingSource
    Private CO_sAdapter As New SqlDataAdapter
    Private CO_sCom As New SqlCommand
    ''' <summary>
    ''' Shared across all instances, so only the first selection in the GP customer lookup is copied
    ''' back after each open.
    ''' </summary>
    Private Shared CO_ReturnToCustomerLookup As Boolean = True

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    ''' <summary>
    ''' Passes the current code and customer to the lookup dialog and reads both back whatever the
    ''' dialog result, then reloads the row for the returned code.
    ''' </summary>
    Private Sub CO_btnCodeLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCodeLookup.Click
        Dim CO_thisForm As CO_advTitaniumGP_frmListLookup

        CO_thisForm = New CO_advTitaniumGP_frmListLookup
        CO_thisForm.CO_lmTable = CO_lmtable
        CO_thisForm.CO_SelectedValue1 = CO_txtCode.Text.Trim
        CO_thisForm.CO_SelectedValue2 = CO_txtCustomer.Text.Trim
        Dim result As DialogResult = CO_thisForm.ShowDialog()
        CO_txtCode.Text = CO_thisForm.CO_SelectedValue1.Trim
        CO_txtCustomer.Text = CO_thisForm.CO_SelectedValue2.Trim
        CO_tgpCode = CO_txtCode.Text

        CO_thisForm.Close()
        Call CO_DisplayListRecord()


    End Sub

    ''' <summary>
    ''' Refreshes the table caption on every activation, because CO_lmtable is public and can change
    ''' while the form stays open.
    ''' </summary>
    Private Sub CO_frmListMaintGP_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        CO_lblSQLTableList.Text = "Current Table List Entry =  " & CO_lmtable

    End Sub

    ''' <summary>
    ''' With pending edits and a non-blank code, Cancel keeps the form open and No lets it close
    ''' without saving.
    ''' </summary>
    Private Sub CO_frmListMaintGP_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ret As Integer
        If CO_IsChanged = True And (RTrim(CO_txtCode.Text) <> "") = True Then
            ret = MessageBox.Show("Update changes to record ?", _
                                  "Titanium GP List Maint", _
                                   MessageBoxButtons.YesNoCancel, _
                                   MessageBoxIcon.Warning, _
                                   MessageBoxDefaultButton.Button3)

            If ret = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub

            ElseIf ret = DialogResult.Yes Then
                ' User clicked Yes button 
                Call CO_UpdateListRecord()
                ' After saving, the close is cancelled and the form is only hidden, so the
                ' instance survives for reuse.
                e.Cancel = True
                Me.Hide()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Customer controls start hidden, and the shared connection is opened here; any exception is
    ''' only reported, so the form still appears.
    ''' </summary>
    Private Sub CO_frmListMaintGP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            CO_txtCustomer.Visible = False
            CO_lblCustomer.Visible = False
            CO_btnCustomer.Visible = False
            CO_lblCompanyDate.Text = Dynamics.Globals.UserId.Value.ToString.Trim + "   " + Dynamics.Globals.CompanyName.Value.ToString.Trim + "   " + Dynamics.Globals.UserDate.Value.Date.ToShortDateString.Trim

            CO_lblSQLTableList.Text = "Current Table List Entry =  " & CO_lmtable

            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)


        Catch ex As Exception
            Dim result As DialogResult = MessageBox.Show("Form Load: " + ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Only the first returned row is used, and its first two columns are read by position as code
    ''' and description, so the table's column order matters.
    ''' </summary>
    Private Sub CO_DisplayListRecord()
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader
        Dim SQLstatement As String
        Dim sqlError As Exception
        Dim result As Boolean
        Dim inforeason As DialogResult
        Dim msgColor As Color

        Try
            SQLstatement = "Select * from " + CO_lmtable + " where Code = @Code"

            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLstatement
            cmd.CommandTimeout = 30
            cmd.Parameters.AddWithValue("@Code", RTrim(CO_tgpCode))

            dr = cmd.ExecuteReader()
            result = dr.Read()

            If dr.HasRows Then
                ' Filling the text boxes fires their TextChanged handlers, which raise
                ' CO_IsChanged, so the flag is lowered only after the boxes are filled.
                CO_txtCode.Text = dr(0).ToString.Trim
                CO_txtDescription.Text = dr(1).ToString.Trim
                CO_tsLabel.Text = ""
                CO_btnDelete.Enabled = True
                CO_IsChanged = False

            Else
                ' A blank code means nothing was asked for, so the message appears only when a
                ' non-blank code has no row.
                If CO_tgpCode.Trim <> "" Then

                    inforeason = MessageBox.Show("Titanium GP List record no longer exists on database" + Chr(13) + "Record was deleted by the another user.", _
                                                     "Titanium GP List", _
                                                      MessageBoxButtons.OK, _
                                                      MessageBoxIcon.Information)
                End If

                ' A code with no row is treated as a new entry, and the next Save inserts it.
                CO_tsLabel.Text = "New List Entry"
                CO_IsChanged = False

            End If

            dr.Close()
            cmd = Nothing

        Catch sqlError
            result = CO_advTitaniumGP_TitaniumGP.CO_advMessage("List Window SQL Display Error = " + sqlError.Message, "Display List Record", 0, 0, "", msgColor, "SQL_ERROR")

        End Try

    End Sub

    ''' <summary>
    ''' One batch either inserts or updates, keyed on Code: with code ABC absent, the row (ABC,
    ''' description) is inserted, and if ABC exists only its DESCRIPT is replaced.
    ''' </summary>
    Private Sub CO_UpdateListRecord()
        Dim cmd As New SqlCommand
        Dim sqlError As Exception
        Dim SQLstatement As String = ""
        Dim rowCount As Integer

        Try

            SQLstatement = "if Not exists(select * from " + CO_lmtable + " where Code = @Code) insert into " + CO_lmtable + "  (Code, DESCRIPT) values (@Code, @Descript)"
            SQLstatement += " else Update " + CO_lmtable + " Set DESCRIPT= @Descript  where Code = @Code"

            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLstatement
            cmd.CommandTimeout = 30
            cmd.Parameters.AddWithValue("@Code", CO_tgpCode.Trim)
            cmd.Parameters.AddWithValue("@Descript", CO_txtDescription.Text.Trim)

            rowCount = cmd.ExecuteNonQuery()
            CO_IsChanged = False
            CO_tsLabel.Text = "Record Updated"
            CO_btnDelete.Enabled = True
            ' Clearing after a successful save leaves the window ready for the next code.
            Call CO_ClearListWindow()

        Catch sqlError
            Dim result As DialogResult = MessageBox.Show("List Window SQL Update Error: " + sqlError.Message, "Update List Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CO_tsLabel.Text = ""

        Finally
            cmd = Nothing
            ' The window is emptied and Delete disabled only after a successful save, so typed
            ' values stay after an error.

        End Try

    End Sub

    ''' <summary>
    ''' Collects messages in one string, separated by CrLf; an empty result means the code is
    ''' non-blank and any customer number entered exists in RM00101.
    ''' </summary>
    Private Function CO_ValidateListRecord() As String
        Dim cmd As New SqlCommand
        Dim sValidateError As String = ""
        Dim dr As SqlDataReader
        Dim sSQLStatement As String
        Dim sqlError As Exception

        Try
            If CO_tgpCode.Trim = "" Then
                sValidateError = "Validation Error:  Code is required"
            End If

            If CO_txtCustomer.Text.Trim <> "" Then
                sSQLStatement = "Select CUSTNMBR from RM00101 where CUSTNMBR = @CustNmbr"
                cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sSQLStatement
                cmd.CommandTimeout = 30
                cmd.Parameters.AddWithValue("@CustNmbr", CO_txtCustomer.Text.Trim)
                dr = cmd.ExecuteReader()
                If dr.HasRows() = False Then
                    If sValidateError <> "" Then
                        sValidateError += vbCrLf
                    End If
                    sValidateError += "Validation Error:  Customer number '" + CO_txtCustomer.Text.Trim
                End If
            End If

        Catch sqlError

            MessageBox.Show("List Window SQL Validate Error = " + sqlError.Message, "Validate List Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CO_tsLabel.Text = ""

        Finally
            cmd = Nothing
        End Try

        Return sValidateError

    End Function

    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter does not delete.
    ''' </summary>
    Private Sub CO_DeleteListRecord()
        Dim cmd As New SqlCommand
        Dim result As DialogResult
        Dim delcount As Integer
        Dim SQLstatement As String

        result = MessageBox.Show("Do you really want to " + vbCrLf + "DELETE THE CURRENT RECORD ?", "Delete List Record", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If result = Windows.Forms.DialogResult.Yes Then
            SQLstatement = "Delete from " + CO_lmtable + " where Code = @Code"
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQLstatement
            cmd.CommandTimeout = 30
            cmd.Parameters.AddWithValue("@Code", RTrim(CO_tgpCode))

            delcount = cmd.ExecuteNonQuery()
            ' The affected-row count tells the user whether the row was already gone, for example
            ' after another user removed it.
            If delcount > 0 Then
                result = MessageBox.Show("LIST Record was deleted = " + RTrim(CO_tgpCode), "Titanium GP List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                result = MessageBox.Show("No LIST Records were deleted " + RTrim(CO_tgpCode), "Titanium GP List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Call CO_ClearListWindow()
            CO_btnDelete.Enabled = False
            cmd = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Leaving the code box loads that code's row, or marks the entry as new when no row exists.
    ''' </summary>
    Private Sub CO_txtCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_txtCode.Leave
        CO_tgpCode = CO_txtCode.Text

        Call CO_DisplayListRecord()

    End Sub

    ''' <summary>
    ''' Emptying the code box also empties CO_tgpCode through its TextChanged handler, and every
    ''' cleared box raises CO_IsChanged, so the flag is reset after all three.
    ''' </summary>
    Private Sub CO_ClearListWindow()

        CO_txtCode.Text = ""
        CO_txtDescription.Text = ""
        CO_txtCustomer.Text = ""
        CO_IsChanged = False

        CO_btnDelete.Enabled = False

    End Sub

    Private Sub CO_btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnClear.Click

        Call CO_ClearListWindow()

    End Sub

    Private Sub CO_txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_txtDescription.TextChanged

        CO_IsChanged = True


    End Sub

    ''' <summary>
    ''' Only the code is checked before the upsert; a blank code would otherwise be saved as a key.
    ''' </summary>
    Private Sub CO_btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSave.Click
        If CO_tgpCode.Trim = "" Then
            MessageBox.Show("Validation Error:  Code is required", "Update List Record", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Call CO_UpdateListRecord()

    End Sub

    Private Sub CO_btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnDelete.Click
        Call CO_DeleteListRecord()
    End Sub
    ''' <summary>
    ''' Copies the customer chosen in the GP lookup window into the customer box of the form held in
    ''' CO_fShowList, then lowers the shared flag so later selections are ignored until the lookup
    ''' is opened again.
    ''' </summary>
    Private Sub CO_btnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim customerNumber As String
        Dim ex1 As Exception
        Dim result As DialogResult

        If CO_ReturnToCustomerLookup = True Then
            Try
                customerNumber = CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.CustomerLookup.CustomerLookupScroll.CustomerNumber.Value
                CO_advTitaniumGP_TitaniumGP.CO_fShowList.CO_txtCustomer.Text = customerNumber
                CO_IsChanged = True

                CO_ReturnToCustomerLookup = False


            Catch ex1

                result = MessageBox.Show("CustomerLookup Error:  " + ex1.Message, "Customer Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Raises the shared flag, opens the GP customer lookup and starts it from the typed customer
    ''' number; the chosen customer comes back through CO_btnCustomer_Click.
    ''' </summary>
    Public Sub CO_CustomerLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCustomer.Click
        Dim customerNumber As String
        Dim ex1 As Exception
        Dim result As DialogResult

        Try
            customerNumber = CO_txtCustomer.Text

            CO_ReturnToCustomerLookup = True
            CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.Open()
            CO_advTitaniumGP_TitaniumGP.CO_CustomerLookupForm.Procedures.Initialize.Invoke(CShort(40), CShort(40), CO_txtCustomer.Text.Trim(), " ", "", "", "", "")


        Catch ex1

            result = MessageBox.Show("CustomerLookup Error:  " + ex1.Message, "Customer Lookup", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Keeps CO_tgpCode equal to the box on every keystroke, so Save and Delete act on the typed
    ''' code even before the box loses focus.
    ''' </summary>
    Private Sub CO_txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_txtCode.TextChanged
        CO_tgpCode = CO_txtCode.Text
        CO_IsChanged = True

    End Sub

    Private Sub CO_txtCustomer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_txtCustomer.TextChanged
        CO_IsChanged = True


    End Sub

    Private Sub CO_btnGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnGrid.Click


    End Sub

End Class


End Namespace
