' Scans every window and child window of the current Dexterity form through reflection and reports
' each control that exposes a name, a type and a displayable value. Each such control becomes a
' row in a DataTable bound to CO_dgvFormData, and some of them also add a padded line to validator
' text shown in CO_rtfTGPValidate. The scan shares state across its loops: reused per-control
' buffers, a window description cut from each title, a first-window marker that limits the text
' when all windows are not included, and an error flag that silences the first failure.
Namespace A
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Does nothing unless CO_currForm is set, and writes nothing to the grid or text box if the
    ''' outer Try fails before its last steps.
    ''' </summary>
    Private Sub CO_CreateWindowTGPValidate()
        ' Collects one row per reported control and becomes the grid's DataSource at the end.
        Dim dt As New DataTable
        Dim strValidator As String = ""
        Dim strValidatorCriteria As String = ""
        Dim strValidatorCondition As String = ""
        Dim strWindowDescr As String = ""
        Dim bCriteria As Boolean = True
        ' Shared across windows: it holds the cut-down title of the window being handled and is
        ' overwritten for each row.
        Dim Descr As String = ""
        ' Stays empty until the first top-level window and its child windows are done, so that
        ' window's controls always reach the validator text.
        Dim strFirstWindow As String = ""
        Dim ControlName As String = ""
        Dim ControlField As String = ""
        Dim ControlValue As String = ""
        ' Never reset, so the first exception caught in a per-control loop is only recorded, and
        ' every later one is shown as a message.
        Dim bError As Boolean = False
        Dim strValidatorHeader As String = ""

        dt.Columns.Add("Window", GetType(String))
        dt.Columns.Add("Control Name", GetType(String))
        dt.Columns.Add("Control Type", GetType(String))
        dt.Columns.Add("Control Value", GetType(String))

        If Not CO_currForm Is Nothing Then
            Try
                Dim win1 As Object
                Dim control As Object
                Dim prp1 As Object
                Dim prop As Object
                Dim row As DataRow
                Dim childWin As Object
                Dim childControl As Object
                Dim childPrp As Object
                Dim childProp As Object
                Dim childRow As DataRow

                ' bCriteria is always True here, so this block runs exactly once per call.
                If bCriteria = True Then
                    If strValidatorHeader = "" Then
                        ' Descr is still empty at this point, so the header reads as "Validator
                        ' Criteria: " followed by the form name and ")".
                        strValidatorHeader = vbCrLf & vbCrLf & "Validator Criteria: " & Descr.Replace(vbCrLf, "") & CO_currForm.Name.ToString & ")"
                    End If
                    ' String.Concat joins these parts with no separators, and both Descr entries
                    ' add nothing, so the form name comes straight after "Form : ".
                    Dim strInfo As String() = {"CO - TitaniumGP Running : ", Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.ToString, "Validate - Receivables Transaction Entry Defined Validator CO - TitaniumGP Date : ", Today.ToShortDateString, "Window : ", Descr, "Form : ", Descr.Replace(vbCrLf, ""), CO_currForm.Name.ToString, "Field Order"}
                    strValidator = String.Concat(strInfo)
                    bCriteria = False
                End If

                If CO_currForm Is Nothing Then Exit Try
                For Each win1 In CO_currForm.Windows
                    For Each control In win1.Controls
                        ' Clearing the buffers keeps a value from the previous control from
                        ' producing a row for this one.
                        ControlName = "" : ControlField = "" : ControlValue = ""
                        Try
                            ' All three values are picked out by property name, so the order in
                            ' which reflection lists the properties does not change the result.
                            For Each prp1 In control.GetType.GetProperties
                                If prp1.GetType.ToString.ToLower.Contains("controlvalue") Then Descr = Descr
                                prop = prp1.Name
                                If prop = "Name" Then
                                    ControlName = prp1.GetValue(control, Nothing).ToString

                                ElseIf prop = "ControlType" Then
                                    ' Stores the control's runtime type name, not the ControlType
                                    ' property's value; the Select Case below matches against it.
                                    ControlField = control.GetType.ToString

                                ElseIf prop = "ControlValue" Then
                                    ControlValue = ""
                                    Try
                                        ' Field and TextControl controls never get a value, so the
                                        ' empty-value test below always leaves them out of the
                                        ' table.
                                        If (control.GetType.ToString = "Microsoft.Dexterity.Bridge.Field") = False _
                                        And (control.GetType.ToString = "Microsoft.Dexterity.Bridge.TextControl") = False Then
                                            ' A Nothing value makes ToString throw, which is
                                            ' swallowed here, so that control keeps an empty value
                                            ' and adds no row.
                                            ControlValue = prp1.GetValue(control, Nothing).ToString & vbCrLf
                                        End If
                                    Catch _error As Exception
                                    End Try
                                End If
                            Next
                        Catch _error As Exception
                            If (bError = True) Then
                                CO_advTitaniumGP_TitaniumGP.CO_advMessage("(TRY Error |  Informative) - " & _error.Message, "Validate - Receivables Transaction Entry inner loop ", , , , , CO_advTitaniumGP_TitaniumGP.ERR)
                            End If
                            bError = True
                        End Try

                        ' A row needs a name, a type and a non-empty value; a value that was read
                        ' is never empty because it ends in vbCrLf.
                        If Not (ControlName = "" OrElse String.IsNullOrEmpty(ControlField) OrElse String.IsNullOrEmpty(ControlValue)) Then
                            row = dt.NewRow
                            Descr = CStr(win1.Title)
                            ' InStr is 1-based, so Substring from its result starts just after the
                            ' first "(". For a title like "Sales (SOP) (1)", InStr gives 7 and
                            ' leaves "SOP) (1)".
                            Descr = Descr.Substring(InStr(Descr, "("))
                            ' Cuts at the next "(": for "SOP) (1)" InStr gives 6, which keeps
                            ' "SOP) ". A title with no second "(" gives a length of -1, and the
                            ' exception ends the whole scan in the outer Catch.
                            Descr = Descr.Substring(0, InStr(Descr, "(") - 1)

                            row.Item("Window") = Descr
                            row.Item("Control Name") = ControlName
                            ' Drops everything up to the first dot, so
                            ' "Microsoft.Dexterity.Bridge.Checkbox" is shown as
                            ' "Dexterity.Bridge.Checkbox".
                            row.Item("Control Type") = ControlField.Substring(InStr(ControlField, ".")).Replace(")", "")
                            row.Item("Control Value") = ControlValue

                            If CO_chkIncludeAllWindows.Checked = True Then
                                strValidatorCriteria = Descr.Replace("(", "") & "(" & ControlName
                            Else
                                strValidatorCriteria = ControlName
                            End If
                            strValidatorCondition = ControlField.Replace(")", "")
                            strWindowDescr = ""

                            'this is the Select case to allow you for specificity the elements you want to output for
                            Select Case strValidatorCondition
                                Case "Microsoft.Dexterity.Bridge.List", "Microsoft.Dexterity.Bridge.RecurringList", "Microsoft.Dexterity.Bridge.DropdownList"
                                    strWindowDescr = "(List)"
                                Case "Microsoft.Dexterity.Bridge.Checkbox"
                                    strWindowDescr = "(Checkbox)"
                                Case "Microsoft.Dexterity.Bridge.Table"
                                    strWindowDescr = "(Table Control)"
                            End Select
                            dt.Rows.Add(row)

                            ' When the checkbox is clear, only the first top-level window adds
                            ' lines, because strFirstWindow is set once that window is done.
                            If CO_chkIncludeAllWindows.Checked = True Or strFirstWindow = "" Then
                                strValidatorCriteria = strValidatorCriteria.Replace(", )", "").Replace(")", "").Replace("(Field", "").Replace("(TextControl", "").Replace("(Window", "").Replace(vbCrLf, "")
                                ' Criteria of up to 90 characters are padded or cut to exactly 90,
                                ' so "Name" becomes "Name" followed by 86 spaces; longer ones keep
                                ' their full text and get 56 more spaces.
                                If strValidatorCriteria.Trim.Length > 90 Then
                                    strValidatorCriteria &= Space(56)
                                Else
                                    strValidatorCriteria = Strings.Left(strValidatorCriteria & Space(91), 90)
                                End If
                                If (strWindowDescr.Trim = "") = False Then
                                    ' Each added entry is the padded criteria on one line and the
                                    ' type description on the next, ending in a bare carriage
                                    ' return.
                                    strValidator = String.Concat(New String() {strValidator, vbCrLf, strValidatorCriteria, vbCrLf, strWindowDescr.Trim, Chr(13)})
                                End If
                            End If
                        End If
                    Next

                    ' this is the codeblock that gives you all the control and values from child windows like List windows
                    If (win1.Windows Is Nothing) = False Then
                        ' Child windows are scanned with the same per-control logic as their
                        ' parent, using separate loop variables.
                        For Each childWin In win1.Windows
                            For Each childControl In childWin.Controls
                                ControlName = "" : ControlField = "" : ControlValue = ""
                                Try
                                    For Each childPrp In childControl.GetType.GetProperties
                                        childProp = childPrp.Name
                                        If childProp = "Name" Then
                                            ControlName = childPrp.GetValue(childControl, Nothing).ToString

                                        ElseIf childProp = "ControlType" Then
                                            ControlField = childControl.GetType.ToString

                                        ElseIf childProp = "ControlValue" Then
                                            ControlValue = ""
                                            Try
                                                If (childControl.GetType.ToString = "Microsoft.Dexterity.Bridge.Field") = False _
                                                And (childControl.GetType.ToString = "Microsoft.Dexterity.Bridge.TextControl") = False Then
                                                    ControlValue = childPrp.GetValue(childControl, Nothing).ToString & vbCrLf
                                                End If
                                            Catch _error As Exception
                                            End Try
                                        End If
                                    Next
                                Catch _error As Exception
                                    If (bError = True) Then
                                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("(TRY Error |  Informative) - " & _error.Message, "Validate - Receivables Transaction Entry inner loop ", , , , , CO_advTitaniumGP_TitaniumGP.ERR)
                                    End If
                                    bError = True
                                End Try

                                ' Errors from building a child row, including a title without two
                                ' "(" characters, are caught here and only set bError, so the scan
                                ' goes on.
                                Try
                                    If Not (ControlName = "" OrElse String.IsNullOrEmpty(ControlField) OrElse String.IsNullOrEmpty(ControlValue)) Then
                                        childRow = dt.NewRow
                                        Descr = CStr(childWin.Title)
                                        Descr = Descr.Substring(InStr(Descr, "("))
                                        Descr = Descr.Substring(0, InStr(Descr, "(") - 1)

                                        childRow.Item("Window") = Descr
                                        childRow.Item("Control Name") = ControlName
                                        childRow.Item("Control Type") = ControlField.Substring(InStr(ControlField, ".")).Replace(")", "")
                                        childRow.Item("Control Value") = ControlValue

                                        'control criteria after each field label is set by includeallwindows checkbox value
                                        If CO_chkIncludeAllWindows.Checked = True Then
                                            strValidatorCriteria = Descr.Replace("(", "") & "(" & ControlName
                                        Else
                                            strValidatorCriteria = ControlName
                                        End If
                                        strValidatorCondition = ControlField.Replace(")", "")
                                        strWindowDescr = ""

                                        Select Case strValidatorCondition
                                            Case "Microsoft.Dexterity.Bridge.List", "Microsoft.Dexterity.Bridge.RecurringList", "Microsoft.Dexterity.Bridge.DropdownList"
                                                strWindowDescr = "(List)"
                                            Case "Microsoft.Dexterity.Bridge.Checkbox"
                                                strWindowDescr = "(Checkbox)"
                                            Case "Microsoft.Dexterity.Bridge.Table"
                                                strWindowDescr = "(Table Control)"
                                        End Select
                                        dt.Rows.Add(childRow)

                                        If CO_chkIncludeAllWindows.Checked = True Then
                                            strValidatorCriteria = strValidatorCriteria.Replace(", )", "").Replace(")", "").Replace("(Field", "").Replace("(TextControl", "").Replace("(Window", "").Replace(vbCrLf, "")
                                            If strValidatorCriteria.Trim.Length > 90 Then
                                                strValidatorCriteria &= Space(56)
                                            Else
                                                strValidatorCriteria = Strings.Left(strValidatorCriteria & Space(91), 90)
                                            End If
                                            If (strWindowDescr.Trim = "") = False Then
                                                strValidator = String.Concat(New String() {strValidator, vbCrLf, strValidatorCriteria, vbCrLf, strWindowDescr.Trim, Chr(13)})
                                            End If
                                        End If
                                    End If
                                Catch _error As Exception
                                    ' Unlike the property-reading Catch blocks, this one never
                                    ' shows a message.
                                    bError = True
                                End Try
                            Next
                        Next
                    End If

                    ' Set only after the child windows of the first top-level window are
                    ' processed, so those children share its first-window status in the table but
                    ' not in the text.
                    If strFirstWindow = "" Then strFirstWindow = CStr(win1.Title)
                Next

                ' Appends an instruction line, the header built at the start and an end marker
                ' after all the control lines.
                strValidator = strValidator & vbNewLine & "add this code to 'On_OK' in validator else window does not show on validator" & vbNewLine & vbNewLine & strValidatorHeader & vbNewLine & "'--- end of validator ---"

                CO_rtfTGPValidate.Text = strValidator
                ' Binding happens only after every window is scanned, so the grid never shows a
                ' partial table unless an error leaves it unbound.
                CO_dgvFormData.DataSource = dt
                CO_dgvFormData.Anchor = AnchorStyles.None
                CO_dgvFormData.AllowUserToResizeColumns = True
                CO_dgvFormData.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
                CO_dgvFormData.EnableHeadersVisualStyles = True
                CO_dgvFormData.AllowUserToAddRows = False
                CO_dgvFormData.AllowUserToDeleteRows = False
                CO_dgvFormData.AllowUserToOrderColumns = False
                CO_dgvFormData.ReadOnly = True
                ' A copy from the grid always includes the column headers.
                CO_dgvFormData.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                CO_dgvFormData.AutoResizeColumns()
                CO_dgvFormData.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.ColumnHeader

            Catch _error As Exception
                ' Any exception that escapes the inner handlers ends up here, and is reported in
                ' red as mission critical, before the text box and grid are filled.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("(TRY Error |  Mission Critical) - " & _error.Message, "Validate - Receivables Transaction Entry ", , , , Color.Red, CO_advTitaniumGP_TitaniumGP.ERR)
            End Try
        End If
    End Sub

End Class
End Namespace
