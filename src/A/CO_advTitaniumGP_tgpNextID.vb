' Event handlers that each open a next-ID form for one record kind: customer, employee, vendor,
' prospect or item. Every handler runs the same three gate checks from CO_advTitaniumGP_TitaniumGP
' and stops at the first one that fails, after showing a message. If all three pass, it reuses or
' recreates a form instance kept in that module's shared field for its kind. It then tags the form
' with an entity string and, when the matching Dynamics maintenance window is open, copies the
' trimmed ID shown there into CO_ProcessName before calling Show. The sender and EventArgs
' parameters are never read, so the handlers behave the same whatever raises them.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System

Namespace A
''' <summary>
''' Holds only shared subs and no fields; the form instances live in shared fields of
''' CO_advTitaniumGP_TitaniumGP, so they persist between calls.
''' </summary>
Public Class CO_advTitaniumGP_tgpNextID

    '------ Customer ------
    Public Shared Sub CO_NextCustID(ByVal sender As Object, ByVal e As EventArgs)

        ' fgColor is never assigned, so the three gate messages pass the default Color value,
        ' while the error message in the Catch block passes red explicitly.
        Dim fgColor As Color
        ' The gates run in a fixed order: disabled, then free version, then SQL objects. The first
        ' one that holds shows its message and returns, so a disabled install never reaches the
        ' registration or SQL checks.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "This version of TitaniumGP is disabled." & vbCrLf & "Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "Registration not found, TitaniumGP" & vbCrLf & "30-day demonstration is requested to continue.  Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        ' When the check reports false, the handler returns before any form is created or touched,
        ' leaving the shared field as it was.
        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "SQL stored procedures are not created yet." & vbCrLf & "Please contact your system administrator to create necessary SQL stored procedures.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        ' The gate checks sit outside this Try, so an exception from them is not caught here. Only
        ' form creation, the reads from the Dynamics window and Show are covered.
        Try
            ' Nothing must be tested before IsDisposed, because reading IsDisposed through a
            ' Nothing reference would throw.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextCustID Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextCustID = New CO_advTitaniumGP_frmNextID
            End If
            ' A form that has been disposed is still referenced by the shared field, so it is
            ' replaced with a fresh instance before use.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextCustID = Nothing
                CO_advTitaniumGP_TitaniumGP.CO_fNextCustID = New CO_advTitaniumGP_frmNextID
            End If
            ' The same form class serves all five handlers; the instances differ only in this
            ' entity string and in the shared field that holds each one.
            CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.CO_Entity = "CUSTOMER"
            ' The customer number is copied only while Customer Maintenance is open. Otherwise
            ' CO_ProcessName keeps whatever value this instance already held, which is the form's
            ' own initial value for a new instance.
            If Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.IsOpen Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.CO_ProcessName = Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.Value.ToString.Trim
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextCustID.Show()

        Catch eAcct As Exception
            ' Any exception in the Try block ends up here. The entity-specific second line of the
            ' message shows which handler failed.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + eAcct.Message & vbCrLf & "Next Customer ID, TitaniumGP" & vbCrLf & "Please contact your system administrator to check the setup.", "TitaniumGP", 0, 0, "", System.Drawing.Color.Red)

        End Try

    End Sub
    '------ Employee ------
    Public Shared Sub CO_NextEmplID(ByVal sender As Object, ByVal e As EventArgs)

        Dim fgColor As Color
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "This version of TitaniumGP is disabled." & vbCrLf & "Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "Registration not found, TitaniumGP" & vbCrLf & "30-day demonstration is requested to continue.  Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "SQL stored procedures are not created yet." & vbCrLf & "Please contact your system administrator to create necessary SQL stored procedures.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        Try
            ' The employee form is kept in its own shared field, so opening it does not affect the
            ' customer, vendor, prospect or item instances.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID = New CO_advTitaniumGP_frmNextID
            End If
            ' Unlike the customer path, the disposed reference is overwritten directly without
            ' first being set to Nothing; the field ends up holding the new instance either way.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID = New CO_advTitaniumGP_frmNextID
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID.CO_Entity = "EMPLOYEE"
            ' The trimmed employee ID is taken from Employee Maintenance only while that window is
            ' open.
            If Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.IsOpen Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID.CO_ProcessName = Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.Value.ToString.Trim
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextEmplID.Show()

        Catch eAcct As Exception
            ' Same error path as the customer handler, labelled for Employee.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + eAcct.Message & vbCrLf & "Next Employee ID, TitaniumGP" & vbCrLf & "Please contact your system administrator to check the setup.", "TitaniumGP", 0, 0, "", System.Drawing.Color.Red)

        End Try

    End Sub

    '------ Vendor ------
    Public Shared Sub CO_NextVendorID(ByVal sender As Object, ByVal e As EventArgs)

        Dim fgColor As Color
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "This version of TitaniumGP is disabled." & vbCrLf & "Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "Registration not found, TitaniumGP" & vbCrLf & "30-day demonstration is requested to continue.  Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "SQL stored procedures are not created yet." & vbCrLf & "Please contact your system administrator to create necessary SQL stored procedures.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        Try
            ' Same create-or-reuse pattern, applied to the vendor field.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextVendID Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextVendID = New CO_advTitaniumGP_frmNextID
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextVendID = New CO_advTitaniumGP_frmNextID
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.CO_Entity = "VENDOR"
            ' Only the vendor handler clears CO_ProcessName before the open-window check. So when
            ' Vendor Maintenance is closed, the form gets an empty value rather than one left over
            ' from an earlier call.
            CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.CO_ProcessName = ""
            If Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.IsOpen Then
                ' Value.ToString.Trim removes the padding around the vendor ID before the form
                ' receives it.
                CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.CO_ProcessName = Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.Value.ToString.Trim
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextVendID.Show()

        Catch eAcct As Exception
            ' Same error path as the other handlers, labelled for Vendor.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + eAcct.Message & vbCrLf & "Next Vendor ID, TitaniumGP" & vbCrLf & "Please contact your system administrator to check the setup.", "TitaniumGP", 0, 0, "", System.Drawing.Color.Red)

        End Try

    End Sub
    '------ Sales Prospect ------
    Public Shared Sub CO_NextProspectID(ByVal sender As Object, ByVal e As EventArgs)

        Dim fgColor As Color
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "This version of TitaniumGP is disabled." & vbCrLf & "Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "Registration not found, TitaniumGP" & vbCrLf & "30-day demonstration is requested to continue.  Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "SQL stored procedures are not created yet." & vbCrLf & "Please contact your system administrator to create necessary SQL stored procedures.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        Try
            ' Same create-or-reuse pattern, applied to the prospect field.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID = New CO_advTitaniumGP_frmNextID
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID = New CO_advTitaniumGP_frmNextID
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID.CO_Entity = "PROSPECT"
            ' The prospect ID is read from Sales Prospect Maintenance only when it is open; the
            ' previous CO_ProcessName is not cleared first.
            If Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.IsOpen Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID.CO_ProcessName = Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.Value.ToString.Trim
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextProspectID.Show()

        Catch eAcct As Exception
            ' Same error path, labelled for Prospect.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + eAcct.Message & vbCrLf & "Next Prospect ID, TitaniumGP" & vbCrLf & "Please contact your system administrator to check the setup.", "TitaniumGP", 0, 0, "", System.Drawing.Color.Red)

        End Try

    End Sub
    '------ Item ------
    Public Shared Sub CO_NextItemID(ByVal sender As Object, ByVal e As EventArgs)

        Dim fgColor As Color
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "This version of TitaniumGP is disabled." & vbCrLf & "Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "Registration not found, TitaniumGP" & vbCrLf & "30-day demonstration is requested to continue.  Please call Example Software Group toll free within the US, Canada and Puerto Rico: 1-800-555-0100.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP" & vbCrLf & "SQL stored procedures are not created yet." & vbCrLf & "Please contact your system administrator to create necessary SQL stored procedures.", "* TitaniumGP *", 0, 0, "", fgColor)

            Exit Sub
        End If

        Try
            ' Same create-or-reuse pattern, applied to the item field.
            If CO_advTitaniumGP_TitaniumGP.CO_fNextItemID Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextItemID = New CO_advTitaniumGP_frmNextID
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_fNextItemID.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextItemID = New CO_advTitaniumGP_frmNextID
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextItemID.CO_Entity = "ITEM"
            ' The item number is read from Item Maintenance only when it is open; the previous
            ' CO_ProcessName is not cleared first.
            If Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.IsOpen Then
                CO_advTitaniumGP_TitaniumGP.CO_fNextItemID.CO_ProcessName = Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.Value.ToString.Trim
            End If
            CO_advTitaniumGP_TitaniumGP.CO_fNextItemID.Show()

        Catch eAcct As Exception
            ' Same error path, labelled for Item.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + eAcct.Message & vbCrLf & "Next Item ID, TitaniumGP" & vbCrLf & "Please contact your system administrator to check the setup.", "TitaniumGP", 0, 0, "", System.Drawing.Color.Red)

        End Try

    End Sub
End Class
End Namespace
