' Shared event handlers for controls on daltaDex.frmElastic forms. Some reset a window's IsChanged
' flag by matching a screen name against DictionaryAddIn values, and others react to key presses,
' combo selections, text changes, tree drawing and picture browsing. The key and combo handlers
' act only while DictionaryAddIn.IsReloading is True. They reach the form four Parent levels above
' the control, record the change through MarkChangedByName and set the form's HasUnsavedChanges.
' Most handlers catch and discard their exceptions.
Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Clears IsChanged on the general or book maintenance window whose screen name matches;
        ''' any other name changes nothing.
        ''' </summary>
        Public Shared Sub ClearChangedFlagPair(ByVal screenName As String)
            Try
                Select Case screenName
                    Case DictionaryAddIn.Choice43
                        DictionaryAddIn.GeneralMaintenanceWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipB
                        DictionaryAddIn.BookMaintenanceWindow.IsChanged = False
                End Select
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Only the customer notes window is handled here; any other name falls through with no
        ''' effect.
        ''' </summary>
        Public Shared Sub ClearChangedFlag(ByVal screenName As String)
            Try
                Select Case screenName
                    Case DictionaryAddIn.Choice48
                        DictionaryAddIn.CustomerNotesWindow.IsChanged = False
                End Select
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Maps each tabbed screen name to its window and clears that window's flag; the first
        ''' matching Case wins, so at most one flag is reset per call.
        ''' </summary>
        Public Shared Sub ClearChangedFlagsForTabs(ByVal screenName As String)
            Try
                Select Case screenName
                    Case DictionaryAddIn.ScreenTitleSkipAm
                        DictionaryAddIn.SalesOrderWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAn
                        DictionaryAddIn.SalesQuoteWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAo
                        DictionaryAddIn.PurchaseRequisitionWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAk
                        DictionaryAddIn.PurchaseOrderWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAj
                        DictionaryAddIn.BlanketPurchaseOrderWindow.IsChanged = False
                    Case DictionaryAddIn.ScreenTitleSkipAl
                        DictionaryAddIn.ReceivingsWindow.IsChanged = False
                End Select
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Same pattern for the receivables and creditors panels.
        ''' </summary>
        Public Shared Sub ClearChangedFlagsForPanels(ByVal screenName As String)
            Try
                Select Case screenName
                    Case DictionaryAddIn.Choice46
                        DictionaryAddIn.ReceivablesGeneralWindow.IsChanged = False
                    Case DictionaryAddIn.Choice47
                        DictionaryAddIn.CreditorsGeneralWindow.IsChanged = False
                End Select
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' The start trace is written for every key, but the Try, and so the end trace, is reached
        ''' only for Enter.
        ''' </summary>
        Public Shared Sub HandleEnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim traceStart As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(818024), StringTable.ReadString(9819), StringTable.ReadString(109851))
            If e.KeyCode = Keys.Enter Then
                Try
                    ' The rest runs only while IsReloading is True.
                    If False = DictionaryAddIn.IsReloading Then Exit Sub

                    ' The sender is late-bound: its fourth ancestor is the form and its third is
                    ' the TabControl. A missing intermediate parent throws and lands in the Catch.
                    If sender.Parent.Parent.Parent.Parent IsNot Nothing Then
                        Dim textBox As daltaDex.advTextBox = sender

                        Dim clickedCBTab As TabControl
                        Dim form As daltaDex.frmElastic = sender.Parent.Parent.Parent.Parent
                        Dim toolTipText As String = sender.ToolTip
                        DictionaryAddIn.MarkChangedByName(toolTipText)
                        ' Saves under the form's six keys before the selected tab is refilled from
                        ' those keys.
                        SaveFormData(form, form.Key1, form.Key2, form.Key3, form.Key4, form.Key5, form.Key6)
                        clickedCBTab = sender.Parent.Parent.Parent
                        form.HasUnsavedChanges = True
                        ' IsReloading is cleared during the refill, so any of these guarded
                        ' handlers fired by it exit early. The Finally restores the old value even
                        ' if the refill throws.
                        Dim wasReloading As Boolean = DictionaryAddIn.IsReloading
                        DictionaryAddIn.IsReloading = False
                        Try
                            PopulateControlsFromKeys(form, clickedCBTab.SelectedTab.Name.ToString)
                        Finally
                            DictionaryAddIn.IsReloading = wasReloading
                        End Try
                    End If
                Catch ex As Exception
                    ' Errors are shown only when ShowErrorMessages is set; otherwise they are
                    ' swallowed.
                    If DictionaryAddIn.ShowErrorMessages Then
                        MessageBox.Show(ex.Message)
                    End If
                Finally
                    Dim traceEnd As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(818071), StringTable.ReadString(9819), StringTable.ReadString(109851))
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Only writes start and end traces around a cast of the sender; a failed cast is caught,
        ''' so the end trace still runs.
        ''' </summary>
        Public Shared Sub HandleTextBoxKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
            Dim traceStart As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(818122), StringTable.ReadString(9819), StringTable.ReadString(109851))
            Try
                Dim advT As daltaDex.advTextBox = sender
            Catch ex As Exception

            Finally
                Dim traceEnd As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(818173), StringTable.ReadString(9819), StringTable.ReadString(109851))
            End Try
        End Sub
        Public Shared Sub UpdateLabelFromComboSelection(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If False = DictionaryAddIn.IsReloading Then
                    Exit Sub
                End If
                If sender.Parent.Parent.Parent.Parent Is Nothing Then Exit Sub
                Dim lbl As Label
                Dim form As daltaDex.frmElastic = sender.Parent.Parent.Parent.Parent
                DictionaryAddIn.MarkChangedByName(sender.ToolTip)
                ' The label sits beside the combo in the same parent. Its name is a fixed prefix
                ' plus the combo's name with a fixed fragment removed, and a lookup that finds no
                ' such control leaves the label untouched.
                lbl = sender.Parent.Controls(StringTable.ReadString(792108) & Replace(sender.Name, StringTable.ReadString(108849), ""))
                If Not IsNothing(lbl) Then
                    ' A selection that is not Nothing must be an advMultiColumnComboBoxItem, or
                    ' the CType throws into the Catch. No selection blanks the label.
                    If Not IsNothing(CType(CType(sender, daltaDex.advMultiColumnComboBox).SelectedItem, daltaDex.advMultiColumnComboBoxItem)) Then
                        lbl.Text = CType(CType(sender, daltaDex.advMultiColumnComboBox).SelectedItem, daltaDex.advMultiColumnComboBoxItem).Col2
                    Else
                        lbl.Text = ""
                    End If
                End If

                Dim parent_form_tabctrl As TabControl
                parent_form_tabctrl = sender.Parent.Parent.Parent
                ' Set only after the label update succeeds, since an exception above skips it.
                form.HasUnsavedChanges = True
            Catch ex As Exception
                If DictionaryAddIn.ShowErrorMessages Then
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Unlike the key and combo handlers, this does not check IsReloading or set
        ''' HasUnsavedChanges. It only records the change by the sender's tooltip text.
        ''' </summary>
        Public Shared Sub ApplyTextValue(ByVal sender As Object, ByVal e As System.EventArgs)

            Try
                DictionaryAddIn.MarkChangedByName(sender.ToolTip)
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Lets the TreeView draw the node itself even when owner drawing is enabled.
        ''' </summary>
        Public Shared Sub DrawTreeNodeDefault(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs)
            Try
                e.DrawDefault = True
            Catch ex As Exception

            End Try
        End Sub
        Public Shared Sub BrowsePictureFile(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim selectImage As New OpenFileDialog
            Dim PictureBox As PictureBox
            Dim target_Keys(2) As String

            Try
                ' The Tag holds three parts: a form key, a container name and the picture box
                ' name, which are used to walk down from the form to the PictureBox.
                target_Keys = sender.Tag.Split(StringTable.ReadString(18986))
                Dim ParentForm As daltaDex.frmElastic = ResolveForm(target_Keys(0))
                ' TopMost is switched off while the dialog is open and restored in the inner
                ' Finally whatever the dialog returns.
                Dim wasTopMost As Boolean = ParentForm.TopMost
                ParentForm.TopMost = False
                PictureBox = ParentForm.Controls(StringTable.ReadString(783426)).Controls(target_Keys(1)).Controls(0).Controls(target_Keys(2))
                selectImage.InitialDirectory = StringTable.ReadString(818245)
                selectImage.Filter = StringTable.ReadString(818252)

                ' OpenFileDialog filter indexes start at 1, so this preselects the second filter
                ' pair.
                selectImage.FilterIndex = 2
                selectImage.RestoreDirectory = True

                Dim result As DialogResult
                Try
                    result = selectImage.ShowDialog()
                Finally
                    ParentForm.TopMost = wasTopMost
                End Try
                If result = DialogResult.OK Then

                    Try
                        ' A failure in setting the image or in HandlePictureChanged is shown with
                        ' a prefixed message instead of leaving the handler.
                        PictureBox.ImageLocation = selectImage.FileName
                        HandlePictureChanged(sender, e)
                    Catch ee As Exception
                        MessageBox.Show(StringTable.ReadString(818406) & ee.Message)
                        Exit Try
                    End Try

                End If
            Catch ex As Exception
                ' Any earlier failure, such as a bad Tag or a missing control, ends the handler
                ' silently; the Finally still disposes the dialog.
                Exit Sub
            Finally
                selectImage.Dispose()
            End Try
        End Sub
        ''' <summary>
        ''' Deliberately empty handler for events that need a target but no action.
        ''' </summary>
        Public Shared Sub HandleNoOp(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub
    End Class
End Namespace
