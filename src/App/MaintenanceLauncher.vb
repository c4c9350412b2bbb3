' Five event handlers each open a shared ID generator window for one kind of record: customer,
' employee, vendor, prospect or item. Every handler runs the same three guards in order against
' shared state on DictionaryAddIn (the error flag, the processing flag, then ExecuteDayClose), and
' shows a message and stops at the first that fails. Past the guards, it reuses or rebuilds the
' generator instance held on DictionaryAddIn and sets its EntityType. When the matching Dexterity
' maintenance window is open, it also passes the ID currently shown there as PendingSearch before
' calling Show.
Namespace App
Friend Class MaintenanceLauncher
    ''' <summary>
    ''' The (sender, e) signature matches EventHandler, so the handler can be attached directly to
    ''' any event of that shape; neither argument is read.
    ''' </summary>
    Public Shared Sub OpenCustomerMaintenance(ByVal sender As Object, ByVal e As EventArgs)
        ' An add-in already in an error state gets no new window; the warning uses the same title
        ' and default Color as the other two guards.
        If Global.App.DictionaryAddIn.HasErrors Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If


        ' Checked after the error flag, so an add-in that is both in error and processing reports
        ' only the error message.
        If Global.App.DictionaryAddIn.IsProcessing Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        ' ExecuteDayClose is only reached when both earlier guards pass, so it never runs while
        ' the add-in is in error or busy. It sits outside the Try, so an exception it throws is
        ' not caught here and goes to the caller.
        If Global.App.DictionaryAddIn.ExecuteDayClose("") = False Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127367), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If


        ' Only the generator setup and Show are covered; any failure in here becomes a red message
        ' with the exception text appended to a fixed prefix.
        Try
            ' The instance lives in a shared field on DictionaryAddIn, so repeated clicks reach
            ' the same window instead of stacking new ones.
            If Global.App.DictionaryAddIn.CustomerIdGenerator Is Nothing Then
                Global.App.DictionaryAddIn.CustomerIdGenerator = New Global.App.IdGeneratorForm
            End If
            ' The Nothing check runs first, so IsDisposed is never read on a null reference. A
            ' disposed instance cannot be shown again and is replaced by a fresh one.
            If Global.App.DictionaryAddIn.CustomerIdGenerator.IsDisposed Then
                Global.App.DictionaryAddIn.CustomerIdGenerator = Nothing
                Global.App.DictionaryAddIn.CustomerIdGenerator = New Global.App.IdGeneratorForm
            End If
            ' EntityType is set on every open, reused or new, so the generator always knows which
            ' record kind it serves.
            Global.App.DictionaryAddIn.CustomerIdGenerator.EntityType = StringTable.ReadString(127581)

            ' When the customer window is closed, PendingSearch is not assigned here and keeps
            ' whatever value the instance already holds.
            If Microsoft.Dexterity.Applications.Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.IsOpen = True Then
                Global.App.DictionaryAddIn.CustomerIdGenerator.PendingSearch = Microsoft.Dexterity.Applications.Dynamics.Forms.RmCustomerMaintenance.RmCustomerMaintenance.CustomerNumber.Value.ToString.Trim()
            End If

            ' Shown only after EntityType and any PendingSearch are set, so the window sees them
            ' when it opens.
            Global.App.DictionaryAddIn.CustomerIdGenerator.Show()
        Catch ex As Exception
            ' The title and red colour here differ from the guard messages, which tells a runtime
            ' failure apart from a refused open.
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127598) & ex.Message, StringTable.ReadString(127633), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Same guard order and setup as the customer handler, working on EmployeeIdGenerator and the
    ''' employee maintenance window.
    ''' </summary>
    Public Shared Sub OpenEmployeeMaintenance(ByVal sender As Object, ByVal e As EventArgs)
        If Global.App.DictionaryAddIn.HasErrors Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.IsProcessing Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.ExecuteDayClose("") = False Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127367), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try
            ' Nothing check before IsDisposed, as in the other handlers, so the second test is
            ' always made on a real instance.
            If Global.App.DictionaryAddIn.EmployeeIdGenerator Is Nothing Then
                Global.App.DictionaryAddIn.EmployeeIdGenerator = New Global.App.IdGeneratorForm
            End If
            If Global.App.DictionaryAddIn.EmployeeIdGenerator.IsDisposed Then
                Global.App.DictionaryAddIn.EmployeeIdGenerator = New Global.App.IdGeneratorForm
            End If
            Global.App.DictionaryAddIn.EmployeeIdGenerator.EntityType = StringTable.ReadString(127648)

            ' The employee ID is read from the open window and trimmed, so padded field values
            ' arrive without surrounding spaces.
            If Microsoft.Dexterity.Applications.Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.IsOpen = True Then
                Global.App.DictionaryAddIn.EmployeeIdGenerator.PendingSearch = Microsoft.Dexterity.Applications.Dynamics.Forms.UprEmployeeMnt.UprEmployeeMnt.EmployeeId.Value.ToString.Trim()
            End If
            Global.App.DictionaryAddIn.EmployeeIdGenerator.Show()
        Catch ex As Exception
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127598) & ex.Message, StringTable.ReadString(127633), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Same guards as the other handlers; the only difference in setup is that PendingSearch is
    ''' cleared before the window check.
    ''' </summary>
    Public Shared Sub OpenVendorMaintenance(ByVal sender As Object, ByVal e As EventArgs)
        If Global.App.DictionaryAddIn.HasErrors Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.IsProcessing Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.ExecuteDayClose("") = False Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127367), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try
            If Global.App.DictionaryAddIn.VendorIdGenerator Is Nothing Then
                Global.App.DictionaryAddIn.VendorIdGenerator = New Global.App.IdGeneratorForm
            End If
            If Global.App.DictionaryAddIn.VendorIdGenerator.IsDisposed Then
                Global.App.DictionaryAddIn.VendorIdGenerator = New Global.App.IdGeneratorForm
            End If
            Global.App.DictionaryAddIn.VendorIdGenerator.EntityType = StringTable.ReadString(127665)

            ' Clearing first means a reused vendor generator never carries an ID from an earlier
            ' open. If the vendor window is closed, the search stays empty.
            Global.App.DictionaryAddIn.VendorIdGenerator.PendingSearch = ""
            ' For example, if the open window shows a vendor ID padded with trailing spaces,
            ' PendingSearch gets the ID with the spaces removed.
            If Microsoft.Dexterity.Applications.Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.IsOpen = True Then
                Global.App.DictionaryAddIn.VendorIdGenerator.PendingSearch = Microsoft.Dexterity.Applications.Dynamics.Forms.PmVendorMaintenance.PmVendorMaintenance.VendorId.Value.ToString.Trim()
            End If

            Global.App.DictionaryAddIn.VendorIdGenerator.Show()
        Catch ex As Exception
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127598) & ex.Message, StringTable.ReadString(127633), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Same flow for prospects, using ProspectIdGenerator and the prospect maintenance window.
    ''' </summary>
    Public Shared Sub OpenProspectMaintenance(ByVal sender As Object, ByVal e As EventArgs)
        If Global.App.DictionaryAddIn.HasErrors Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.IsProcessing Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.ExecuteDayClose("") = False Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127367), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try
            If Global.App.DictionaryAddIn.ProspectIdGenerator Is Nothing Then
                Global.App.DictionaryAddIn.ProspectIdGenerator = New Global.App.IdGeneratorForm
            End If
            If Global.App.DictionaryAddIn.ProspectIdGenerator.IsDisposed Then
                Global.App.DictionaryAddIn.ProspectIdGenerator = New Global.App.IdGeneratorForm
            End If
            Global.App.DictionaryAddIn.ProspectIdGenerator.EntityType = StringTable.ReadString(127678)

            ' PendingSearch is only assigned when the prospect window is open; otherwise the
            ' existing value on the instance is left as it is.
            If Microsoft.Dexterity.Applications.Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.IsOpen = True Then
                Global.App.DictionaryAddIn.ProspectIdGenerator.PendingSearch = Microsoft.Dexterity.Applications.Dynamics.Forms.SopProspectMaintenance.SopProspectMaintenance.ProspectId.Value.ToString.Trim()
            End If

            Global.App.DictionaryAddIn.ProspectIdGenerator.Show()
        Catch ex As Exception
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127598) & ex.Message, StringTable.ReadString(127633), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Same flow for items, using ItemIdGenerator and the item maintenance window.
    ''' </summary>
    Public Shared Sub OpenItemMaintenance(ByVal sender As Object, ByVal e As EventArgs)
        If Global.App.DictionaryAddIn.HasErrors Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.IsProcessing Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Global.App.DictionaryAddIn.ExecuteDayClose("") = False Then
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127367), StringTable.ReadString(126998), 0, 0, "", New System.Drawing.Color, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try

            ' Created lazily on first use and then kept in the shared field until it is found
            ' disposed.
            If Global.App.DictionaryAddIn.ItemIdGenerator Is Nothing Then
                Global.App.DictionaryAddIn.ItemIdGenerator = New Global.App.IdGeneratorForm
            End If
            If Global.App.DictionaryAddIn.ItemIdGenerator.IsDisposed Then
                Global.App.DictionaryAddIn.ItemIdGenerator = New Global.App.IdGeneratorForm
            End If
            Global.App.DictionaryAddIn.ItemIdGenerator.EntityType = StringTable.ReadString(127695)

            ' The item number shown in the open window becomes the search text, trimmed of
            ' surrounding spaces.
            If Microsoft.Dexterity.Applications.Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.IsOpen = True Then
                Global.App.DictionaryAddIn.ItemIdGenerator.PendingSearch = Microsoft.Dexterity.Applications.Dynamics.Forms.IvItemMaintenance.IvItemMaintenance.ItemNumber.Value.ToString.Trim()
            End If

            Global.App.DictionaryAddIn.ItemIdGenerator.Show()
        Catch ex As Exception
            ' The same prefix, title and red colour as the other four handlers, so a failure reads
            ' the same whichever record kind was requested.
            Global.App.DictionaryAddIn.ShowMessage(StringTable.ReadString(127598) & ex.Message, StringTable.ReadString(127633), 0, 0, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub

End Class
End Namespace
