' Receives values picked in lookup windows and writes them back into the add-in's own forms that
' opened those lookups. Each Return handler checks a pending flag on DictionaryAddIn. When the
' flag is set, it reads the selected value from the lookup's scroll row and splits a stored target
' string into a form key, a container name and a text box name. It then resolves the form through
' FormEventHandlers.ResolveForm and fills that text box. The flag and target must therefore be set
' before the lookup returns, and each handler resets them so that a later return from the same
' lookup is ignored. The class handlers instead write to a fixed generator form's tClass box, and
' the two Capture handlers only store the value in LookupResult.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' Reads the selected customer number before either branch, so the same value can feed both the
    ''' pending target field and the remember-results grid. Both branches run on one return when
    ''' both flags are set.
    ''' </summary>
    Public Shared Sub ReturnCustomerNumber(ByVal sender As Object, ByVal e As EventArgs)
        Dim lookupValue As String = DictionaryAddIn.CustomerLookup.CustomerLookup.CustomerLookupScroll.CustomerNumber.Value

        If DictionaryAddIn.CustomerPending Then
            Try
                Dim parts(3) As String
                ' The target has the shape form|container|textbox. For example,
                ' "frmOrder|pnlMain|txtCustomer" gives parts(0)="frmOrder", parts(1)="pnlMain" and
                ' parts(2)="txtCustomer". With fewer than three pieces, the indexing below throws
                ' and the catch reports it.
                parts = DictionaryAddIn.CustomerTarget.Split("|"c)
                ' Clearing the target before the form is resolved means it is consumed even when
                ' the write below fails. The pending flag, by contrast, is reset only after a
                ' successful write.
                DictionaryAddIn.CustomerTarget = ""
                Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
                ' Walks a fixed control path: a container named by a string-table entry, then the
                ' named child, then that child's first control, then the named text box. A missing
                ' name gives Nothing and a NullReferenceException, and a control that is not a
                ' TextBox fails the cast; both end in the catch.
                CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
                ' Marks the form dirty so the returned value is treated as an edit that still
                ' needs saving.
                targetForm.HasUnsavedChanges = True
                DictionaryAddIn.CustomerPending = False
            Catch ex As Exception
                ' The error text is a shared string-table prefix followed by the exception
                ' message, with a caption specific to this lookup.
                Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862384), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If

        If DictionaryAddIn.PrimaryKeyPending Then
            Dim rememberForm As RememberResultsForm

            ' Reuses an already open remember-results window instead of opening a second one. A
            ' new window is shown before it is filled.
            If Not Application.OpenForms.OfType(Of RememberResultsForm).Any Then
                rememberForm = New RememberResultsForm
                rememberForm.Show()
            Else
                rememberForm = Application.OpenForms.OfType(Of RememberResultsForm).First
            End If

            ' Writes into the third cell of the first row, so the grid must already hold a row
            ' with at least three cells once the window is open.
            rememberForm.dgvPrimaryKeyFields.Rows(0).Cells(2).Value = lookupValue
            rememberForm.Activate()
            ' Reloads after the write so the grid reflects the new key value. This branch has no
            ' Try, so an exception propagates and leaves PrimaryKeyPending set.
            rememberForm.LoadRememberGrid()
            DictionaryAddIn.PrimaryKeyPending = False
        End If
    End Sub

    Public Shared Sub CaptureIvDocumentNumber(ByVal sender As Object, ByVal e As EventArgs)
        ' Stores the trimmed document number for other code to read. Unlike the Return handlers,
        ' it checks no flag and overwrites LookupResult on every call.
        DictionaryAddIn.LookupResult = SmartList.Forms.IvDocumentLookup.IvDocumentLookup.IvDocumentScroll.IvDocumentNumber.Value.ToString.Trim
    End Sub

    ''' <summary>
    ''' Follows the ReturnCustomerNumber flow, but one Try covers both branches. A failure while
    ''' filling the target therefore also skips the remember-results update.
    ''' </summary>
    Public Shared Sub ReturnItemNumber(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The item number is read before any flag is checked, so a failure here stops both
            ' branches and shows the error.
            Dim lookupValue As String = CType(SmartList.Forms.IvItemNumberLookup.IvItemNumberLookup.IvItemNumberScroll.ItemNumber, String)

            If DictionaryAddIn.ItemPending Then
                Dim parts(2) As String
                parts = DictionaryAddIn.ItemTarget.Split("|"c)
                DictionaryAddIn.ItemTarget = ""
                Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
                CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
                targetForm.HasUnsavedChanges = True
                DictionaryAddIn.ItemPending = False
            End If

            If DictionaryAddIn.PrimaryKeyPending Then
                Dim rememberForm As RememberResultsForm

                If Not Application.OpenForms.OfType(Of RememberResultsForm).Any Then
                    rememberForm = New RememberResultsForm
                    rememberForm.Show()
                Else
                    rememberForm = Application.OpenForms.OfType(Of RememberResultsForm).First
                End If

                rememberForm.dgvPrimaryKeyFields.Rows(0).Cells(2).Value = lookupValue
                rememberForm.Activate()
                rememberForm.LoadRememberGrid()
                DictionaryAddIn.PrimaryKeyPending = False
            End If
        Catch ex As Exception
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862415), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the vendor id only when a vendor target is pending, so a return with no pending
    ''' request touches no form.
    ''' </summary>
    Public Shared Sub ReturnVendorId(ByVal sender As Object, ByVal e As EventArgs)

        Try
            If DictionaryAddIn.VendorPending Then
                Dim lookupValue As String = CType(SmartList.Forms.VendorLookup.VendorLookup.VendorLookupScroll.VendorId, String)
                Dim parts(2) As String
                parts = DictionaryAddIn.VendorTarget.Split("|"c)
                DictionaryAddIn.VendorTarget = ""
                Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
                CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
                targetForm.HasUnsavedChanges = True
                DictionaryAddIn.VendorPending = False
            End If
        Catch ex As Exception
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862438), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same target-filling flow as ReturnVendorId, driven by PoPending and PoTarget. ClearPoPending
    ''' can reset the flag before this runs.
    ''' </summary>
    Public Shared Sub ReturnPoNumber(ByVal sender As Object, ByVal e As EventArgs)

        Try

            If DictionaryAddIn.PoPending Then
                Dim lookupValue As String = CType(DictionaryAddIn.PopDocumentLookup.PopDocumentLookup.DocumentScroll.PoNumber, String)
                Dim parts(2) As String
                parts = DictionaryAddIn.PoTarget.Split("|"c)
                DictionaryAddIn.PoTarget = ""
                Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
                CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
                targetForm.HasUnsavedChanges = True
                DictionaryAddIn.PoPending = False
            End If
        Catch ex As Exception
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862465), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Same target-filling flow, driven by SopPending and SopTarget, with its own error caption.
    ''' </summary>
    Public Shared Sub ReturnSopNumber(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If DictionaryAddIn.SopPending Then
                Dim lookupValue As String = CType(DictionaryAddIn.SopDocumentLookup.SopDocumentLookup.DocumentScroll.SopNumber, String)
                Dim parts(2) As String
                parts = DictionaryAddIn.SopTarget.Split("|"c)
                DictionaryAddIn.SopTarget = ""
                Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
                CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
                targetForm.HasUnsavedChanges = True
                DictionaryAddIn.SopPending = False
            End If
        Catch ex As Exception
            Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862498), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Has no Try, so a split, lookup or cast failure propagates to whatever raised the event, and
    ''' ProspectPending stays set.
    ''' </summary>
    Public Shared Sub ReturnProspectId(ByVal sender As Object, ByVal e As EventArgs)

        If DictionaryAddIn.ProspectPending Then

            Dim lookupValue As String = CType(SmartList.Forms.SopProspectLookup.SopProspectLookup.SopProspectLookupScroll.ProspectId, String)
            Dim parts(2) As String
            parts = DictionaryAddIn.ProspectTarget.Split("|"c)
            DictionaryAddIn.ProspectTarget = ""
            Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
            CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
            targetForm.HasUnsavedChanges = True
            DictionaryAddIn.ProspectPending = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the voucher number as read, without trimming, on every call whether or not a request
    ''' is pending.
    ''' </summary>
    Public Shared Sub CaptureVoucherNumber(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupResult = DictionaryAddIn.VoucherLookup.VoucherLookup.VoucherLookupScroll.VoucherNumberWork.Value
    End Sub

    ''' <summary>
    ''' Same unguarded flow as ReturnProspectId, reading the asset id from the fixed-asset lookup.
    ''' Errors reach the event's caller and leave AssetPending set.
    ''' </summary>
    Public Shared Sub ReturnAssetId(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.AssetPending Then

            Dim lookupValue As String = CType(FixedAssets.Forms.FaGeneralLookup.FaGeneralLookup.FaGeneralLookupScroll.AssetId, String)
            Dim parts(2) As String
            parts = DictionaryAddIn.AssetTarget.Split("|"c)
            DictionaryAddIn.AssetTarget = ""
            Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
            CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
            targetForm.HasUnsavedChanges = True
            DictionaryAddIn.AssetPending = False
        End If

    End Sub

    ''' <summary>
    ''' Same unguarded flow, reading the location code. Errors leave LocationPending set and
    ''' LocationTarget already cleared.
    ''' </summary>
    Public Shared Sub ReturnLocationCode(ByVal sender As Object, ByVal e As EventArgs)

        If DictionaryAddIn.LocationPending Then

            Dim lookupValue As String = CType(SmartList.Forms.IvLocationLookup.IvLocationLookup.LocationLookupScroll.LocationCode, String)
            Dim parts(2) As String
            parts = DictionaryAddIn.LocationTarget.Split("|"c)
            DictionaryAddIn.LocationTarget = ""
            Dim targetForm As daltaDex.frmElastic = FormEventHandlers.ResolveForm(parts(0))
            CType(targetForm.Controls(StringTable.ReadString(783426)).Controls(parts(1)).Controls(0).Controls(parts(2)), TextBox).Text = lookupValue
            targetForm.HasUnsavedChanges = True
            DictionaryAddIn.LocationPending = False
        End If
    End Sub

    Public Shared Sub ApplyClassId(ByVal sender As Object, ByVal e As EventArgs)
        ' Class lookups write straight to a known form's tClass box rather than through a split
        ' target, and they do not set HasUnsavedChanges.
        If DictionaryAddIn.ClassPending Then
            Try
                ' ClassPending is reset only when the write to the generator's tClass box
                ' succeeds. A failure keeps the flag set and shows the error instead.
                Dim lookupValue As String = DictionaryAddIn.CustomerClassLookup.ClassLookup.ClassLookupScroll.ClassId.Value
                DictionaryAddIn.CustomerIdGenerator.tClass.Text = lookupValue
                DictionaryAddIn.ClassPending = False
            Catch ex As Exception
                MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862533), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Follows the ApplyClassId pattern for employee classes, writing to the employee id
    ''' generator's tClass box. It also leaves HasUnsavedChanges untouched.
    ''' </summary>
    Public Shared Sub ApplyEmployeeClass(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.EmployeeClassPending Then
            Try
                Dim lookupValue As String = DictionaryAddIn.EmployeeClassLookup.EmployeeClassLookup.EmployeeClassLookupScroll.EmployeeClass.Value
                DictionaryAddIn.EmployeeIdGenerator.tClass.Text = lookupValue
                DictionaryAddIn.EmployeeClassPending = False
            Catch ex As Exception
                MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862576), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Same pattern for vendor classes: the pending flag guards the write, and it is reset after
    ''' the vendor id generator's tClass box is filled.
    ''' </summary>
    Public Shared Sub ApplyVendorClass(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.VendorClassPending Then
            Try
                Dim lookupValue As String = DictionaryAddIn.VendorClassLookup.VendorClassLookup.VendorClassLookupScroll.VendorClassId.Value
                DictionaryAddIn.VendorIdGenerator.tClass.Text = lookupValue
                DictionaryAddIn.VendorClassPending = False
            Catch ex As Exception
                MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862619), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for item classes, writing to the item id generator's tClass box.
    ''' </summary>
    Public Shared Sub ApplyItemClass(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.ItemClassPending Then
            Try
                Dim lookupValue As String = DictionaryAddIn.IvItemClassLookup.IvItemClassLookup.ItemClassScroll.ItemClassCode.Value
                DictionaryAddIn.ItemIdGenerator.tClass.Text = lookupValue
                DictionaryAddIn.ItemClassPending = False
            Catch ex As Exception
                Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862658), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets only PoPending, so a later ReturnPoNumber does nothing. PoTarget keeps whatever value
    ''' it held.
    ''' </summary>
    Public Shared Sub ClearPoPending(ByVal sender As Object, ByVal e As EventArgs)
        If DictionaryAddIn.PoPending Then
            Try
                DictionaryAddIn.PoPending = False
            Catch ex As Exception
                Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862351) & ex.Message, StringTable.ReadString(862658), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Friend Shared Sub ShowNotice(ByVal sender As Object, ByVal e As EventArgs)
        ' Shows a string-table message with default buttons and no caption; the returned result is
        ' not used.
        Dim result As System.Windows.Forms.DialogResult = MessageBox.Show(StringTable.ReadString(862693))
    End Sub

End Class
End Namespace
