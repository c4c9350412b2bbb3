' Sets which menu entries the current user may use, then lets the user drag the form around the
' screen. On load, a set of boolean flags is set either all at once for power or sa users, or one
' flag per role item name returned by a security query. It then builds comma-terminated lists of
' SOP and POP document types for the entries that are enabled. Every query shares CO_sCmd and
' CO_sReader, so each reader is closed before the next ExecuteReader. The drag handlers on the
' form and its two pictures share CO_MouseDownLoc, which MouseDown records and MouseMove reads.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmMenuCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler only ever assigns True to the permission flags, so a flag that no branch sets
    ''' keeps whatever value it held before the load.
    ''' </summary>
    Private Sub CO_frmMenuCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim cSQLString As String
        Dim ex As Exception

        ' The connection is opened outside the Try, so a failure here reaches the caller instead
        ' of the Catch below.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(0&)
        ' The command is bound once to the shared connection. Every later query in this method
        ' reuses it and changes only CommandText.
        CO_sCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        CO_sCmd.CommandType = CommandType.Text

        Try
            ' Either global grants every flag listed below without querying roles. VB's Or
            ' evaluates both sides.
            If Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = True Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value = True Then '//super user rights
                CO_iRM_Customer_Maintenance = True
                CO_iPM_Transaction_Entry = True
                CO_iRM_Sales_Entry = True
                CO_iSOP_Entry = True
                CO_iIV_Item_Maintenance = True
                CO_iIV_Transaction_Entry = True
                CO_iIV_Item_Transaction_Inquiry = True
                CO_iIV_Transfer_Entry = True
                CO_iPM_Vendor_Maintenance = True
                CO_iPOP_PO_Entry = True
                CO_iPOP_Receivings_Entry = True
                CO_iPOP_Invoice_Entry = True
                CO_iGL_Account_Maintenance = True
                CO_iGL_Unit_Account_Maintenance = True
                CO_iGL_Transaction_Entry = True
                CO_iGL_Journal_Entry_Inquiry = True
            Else
                ' Joins user roles to role items, resources, licenses and company security in the
                ' system database named by CO_TGPSystemDatabase, which is concatenated into the
                ' text. User and company go in as parameters. Rows are kept only where both
                ' DEX_ROW_TS columns equal the fixed 1900 timestamp and the resource register is
                ' 'Dynamics'.
                cSQLString = "SELECT ITEM_NAME FROM SY_User_Roles INNER JOIN SY_Roles_Items_MSTR ON " + _
                    "SY_User_Roles.ROLE_ID = SY_Roles_Items_MSTR.ROLE_ID INNER JOIN " + _
                    CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + ".dbo.SEC_Resources ON " + _
                    "SY_Roles_Items_MSTR.ITEM_CODE = SEC_Resources.RSRCID INNER JOIN " + _
                    CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + ".dbo.SEC_Licenses ON SEC_Resources.PRODID = SEC_Licenses.PRODID " + _
                    "INNER JOIN " + _
                    CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + ".dbo.SECURITY_COMPANY_MSTR ON SEC_Licenses.LICNSKey = SECURITY_COMPANY_MSTR.licnsnum AND SY_User_Roles.CMPNYNAM = SECURITY_COMPANY_MSTR.cmpname " + _
                    "WHERE (SY_User_Roles.USERID = @UserId) AND (SY_User_Roles.DEX_ROW_TS = CONVERT(DATETIME, '1900-01-01 00:00:00', 120)) AND " + _
                    "(SY_User_Roles.CMPANYID = @CompanyId) AND (SY_Roles_Items_MSTR.DEX_ROW_TS = CONVERT(DATETIME, '1900-01-01 00:00:00', 120)) AND " + _
                    "(SEC_Resources.REGISTER = 'Dynamics')"

                CO_sCmd.CommandText = cSQLString
                ' Clearing first keeps parameters from any earlier use of the shared command from
                ' clashing with the two names added here.
                CO_sCmd.Parameters.Clear()
                ' The user id is converted to text and trimmed before binding. The company id is
                ' bound as its raw value.
                CO_sCmd.Parameters.AddWithValue("@UserId", Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim)
                CO_sCmd.Parameters.AddWithValue("@CompanyId", Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyId.Value)
                CO_sReader = CO_sCmd.ExecuteReader

                Do While CO_sReader.Read
                    ' Each ITEM_NAME is matched exactly against these literals as written. A name
                    ' with no Case is ignored, and a repeated name just sets the same flag again.
                    ' For example, a row "CO_RM_Sales_Entry" sets CO_iRM_Sales_Entry.
                    Select Case CO_sReader.Item(0)
                        Case "CO_RM_Customer_Maintenance"
                            CO_iRM_Customer_Maintenance = True
                        Case "CO_iPM_Transaction_Entry"
                            CO_iPM_Transaction_Entry = True
                        Case "CO_RM_Sales_Entry"
                            CO_iRM_Sales_Entry = True
                        Case "CO_iSOP_Entry"
                            CO_iSOP_Entry = True
                        Case "CO_IV_Item_Maintenance"
                            CO_iIV_Item_Maintenance = True
                        Case "CO_iIV_Item_Inquiry"
                            CO_iIV_Item_Inquiry = True
                        Case "CO_IV_Transaction_Entry"
                            CO_iIV_Transaction_Entry = True
                        Case "CO_iIV_Item_Transaction_Inquiry"
                            CO_iIV_Item_Transaction_Inquiry = True
                        Case "CO_iIV_Transfer_Entry"
                            CO_iIV_Transfer_Entry = True
                        Case "CO_PM_Vendor_Maintenance"
                            CO_iPM_Vendor_Maintenance = True
                        Case "CO_iPOP_PO_Entry"
                            CO_iPOP_PO_Entry = True
                        Case "CO_iPOP_Receivings_Entry"
                            CO_iPOP_Receivings_Entry = True
                        Case "CO_iPOP_Invoice_Entry"
                            CO_iPOP_Invoice_Entry = True
                        Case "CO_GL_Account_Maintenance"
                            CO_iGL_Account_Maintenance = True
                        Case "CO_iGL_Unit_Account_Maintenance"
                            CO_iGL_Unit_Account_Maintenance = True
                        Case "CO_iGL_Transaction_Entry"
                            CO_iGL_Transaction_Entry = True
                        Case "CO_iGL_Journal_Entry_Inquiry"
                            CO_iGL_Journal_Entry_Inquiry = True
                    End Select
                Loop
                ' The reader must be closed before the next ExecuteReader on this command.
                ' Clearing the parameters lets the later queries run with none.
                CO_sReader.Close()
                CO_sCmd.Parameters.Clear()
            End If

            ' Both lists restart empty so that a repeated load does not append to the earlier
            ' values.
            CO_SOPDocs = ""
            CO_POPDocs = ""

            If CO_iSOP_Entry = True Then
                ' Each distinct SOPTYPE is right-trimmed and followed by a comma, so types 2 and 3
                ' give "2,3,". With no rows, the list stays "".
                CO_sCmd.CommandText = "SELECT DISTINCT SOPTYPE FROM SOP30200"

                CO_sReader = CO_sCmd.ExecuteReader

                Do While CO_sReader.Read
                    CO_SOPDocs = CO_SOPDocs + RTrim(CO_sReader(0)) + ","
                Loop
                CO_sReader.Close()
            End If

            ' Either flag causes IV_SETUP to be read. Each flag then adds only its own column.
            If CO_iPOP_PO_Entry Or CO_iPOP_Receivings_Entry Then
                CO_sCmd.CommandText = "SELECT POPTYPE,RCPTTYPE FROM IV_SETUP"

                CO_sReader = CO_sCmd.ExecuteReader

                ' Only the first row is used, and an empty table leaves CO_POPDocs as "". With
                ' both flags set, POPTYPE P and RCPTTYPE R give "P,R,".
                If CO_sReader.Read = True Then
                    If CO_iPOP_PO_Entry = True Then
                        CO_POPDocs = CO_POPDocs + RTrim(CO_sReader(0)) + ","
                    End If
                    If CO_iPOP_Receivings_Entry = True Then
                        CO_POPDocs = CO_POPDocs + RTrim(CO_sReader(1)) + ","
                    End If
                End If

                CO_sReader.Close()
            End If
        Catch ex
            ' Any exception inside the Try is absorbed here. The reader is closed if still open so
            ' the shared command can run again. Flags and lists keep whatever was set before the
            ' failure.
            If CO_sReader IsNot Nothing AndAlso Not CO_sReader.IsClosed Then CO_sReader.Close()
        End Try
    End Sub

    Private Sub CO_frmMenuCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Losing focus always restores the SearchLG resource as the form's background image.
        Me.BackgroundImage = My.Resources.SearchLG
    End Sub

#Region "CO_MenuMove"
    ''' <summary>
    ''' Stores the press point in the coordinates of the control that received the event. The
    ''' matching MouseMove reads it.
    ''' </summary>
    Private Sub CO_frmMenuCode_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        CO_MouseDownLoc.X = e.X
        CO_MouseDownLoc.Y = e.Y
    End Sub

    Private Sub CO_frmMenuCode_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then
            ' Shifts the form by the cursor's offset from the press point. Because the form moves
            ' with the cursor, the press point stays under it. For example, pressed at (10,5) and
            ' moved to (14,7), the form shifts 4 right and 2 down.
            Me.Left = Me.Left + (e.X - CO_MouseDownLoc.X)
            Me.Top = Me.Top + (e.Y - CO_MouseDownLoc.Y)
        End If
    End Sub

    ''' <summary>
    ''' Pressing on the search picture records its own local point, so dragging that picture moves
    ''' the whole form.
    ''' </summary>
    Private Sub CO_picSearchBtn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_picSearchBtn.MouseDown
        CO_MouseDownLoc.X = e.X
        CO_MouseDownLoc.Y = e.Y
    End Sub

    ''' <summary>
    ''' Same offset arithmetic as the form handler, measured in the picture's coordinates.
    ''' </summary>
    Private Sub CO_picSearchBtn_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_picSearchBtn.MouseMove
        If e.Button = MouseButtons.Left Then
            Me.Left = Me.Left + (e.X - CO_MouseDownLoc.X)
            Me.Top = Me.Top + (e.Y - CO_MouseDownLoc.Y)
        End If
    End Sub

    ''' <summary>
    ''' Has no body, so a click does nothing beyond what the drag handlers do.
    ''' </summary>
    Private Sub CO_picSearchBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picSearchBtn.Click
    End Sub

    ''' <summary>
    ''' Handles CO_picTitaniumGP, whatever the method name says, giving that picture the same drag
    ''' behaviour.
    ''' </summary>
    Private Sub CO_picVelveTia_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_picTitaniumGP.MouseDown
        CO_MouseDownLoc.X = e.X
        CO_MouseDownLoc.Y = e.Y
    End Sub

    ''' <summary>
    ''' Moves the form only while the left button is held, using the point stored by the handler
    ''' above.
    ''' </summary>
    Private Sub CO_picVelveTia_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_picTitaniumGP.MouseMove
        If e.Button = MouseButtons.Left Then
            Me.Left = Me.Left + (e.X - CO_MouseDownLoc.X)
            Me.Top = Me.Top + (e.Y - CO_MouseDownLoc.Y)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The toggle logic lives in CO_KeepOnTop_Changed. This click only delegates to it.
    ''' </summary>
    Private Sub CO_picKeepOnTop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_picKeepOnTop.Click
        CO_KeepOnTop_Changed()
    End Sub

End Class
End Namespace
