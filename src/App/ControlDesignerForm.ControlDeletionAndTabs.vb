' Supports a form designer in which advPanel controls on panelDesigner stand for screen elements
' and a property grid (propGrid) edits whichever element or tab is selected. Deleting an element
' removes its panels, clears the selection held in _elementName, optionally rearranges the
' remaining panels and refreshes the name list. GetNextControlTop gives the vertical slot for a
' new panel. The ShowProperties methods and UpdateTabWidthDisplay each build a settings object
' from the selected panel, tab or tab width and place it in propGrid. DrawTabPage owner-draws tab
' headers in each page's own back color.
Imports daltaDex

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes every advPanel whose advName matches _elementName, so duplicates with the same name
    ''' all go. It then resets the selection and the grid, because both would otherwise point at a
    ''' control that no longer exists.
    ''' </summary>
    Private Sub DeleteControl(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' With no element name selected there is nothing to match, so the method leaves before
            ' touching the designer.
            If _elementName = "" Then
                Return
            End If

            ' Iterates over an ArrayList snapshot of the controls, so removing a panel inside the
            ' loop does not disturb the enumeration of panelDesigner.Controls. The advName access
            ' on an Object is late-bound.
            For Each c As Object In New System.Collections.ArrayList(panelDesigner.Controls)
                If c.GetType() Is GetType(advPanel) Then
                    If c.advName = _elementName Then
                        panelDesigner.Controls.Remove(c)
                        ' Records that at least one control was removed, for other code in the
                        ' class that reads this flag.
                        _controlsRemoved = True
                    End If
                End If
            Next
            _elementName = ""
            ' Panels are only rearranged when auto-positioning is on. Otherwise the gap left by
            ' the deleted panel stays where it was.
            If chkAutoPosition.Checked = True Then
                ArrangePanels()
            End If
            RefreshControlNames("")
            propGrid.SelectedObject = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the lowest bottom edge (Top + Height) among the advPanels and adds a 5-pixel gap. For
    ''' example, panels at Top 10/Height 30 and Top 50/Height 20 have bottoms at 40 and 70, so the
    ''' result is 75. With no panels the result is 5.
    ''' </summary>
    Private Function GetNextControlTop() As Integer

        Dim TopMost As Integer = 0
        Try
            For Each c As Object In panelDesigner.Controls
                If c.GetType() Is GetType(advPanel) Then
                    Dim ct As advPanel = c

                    If TopMost <= ct.Top + ct.Height Then
                        TopMost = ct.Top + ct.Height
                    End If
                End If
            Next
            ' The gap is added once after the loop, so a new panel starts 5 pixels below the
            ' lowest existing one.
            TopMost = TopMost + 5
        Catch ex As Exception
        End Try
        Return TopMost
    End Function

    ''' <summary>
    ''' Classifies the width of the first tab page into one of three layout cases: up to 220 gives
    ''' "_220", 221 to 330 gives "_330", and anything wider gives "FullScreen". It applies that
    ''' width and shows the settings in the grid. A width of 300, for example, fails the first test
    ''' and passes the second, giving "_330".
    ''' </summary>
    Private Sub UpdateTabWidthDisplay(ByVal TabID As String)
        Try
            Dim app As New ElasticWindowSettings
            ' Only the first tab page is measured. If the control has no pages, this index throws
            ' and nothing else in the method runs.
            Dim tmpWidth As Integer = tabControlDemo.TabPages(0).Width
            If tmpWidth <= 220 Then
                app.CaseFormatting = "_220"
            ElseIf tmpWidth <= 330 Then
                app.CaseFormatting = "_330"
            Else
                app.CaseFormatting = "FullScreen"
            End If
            ApplyWindowSize(tmpWidth)
            propGrid.SelectedObject = app
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the settings for a tab page and shows them in the grid. Its record count comes from
    ''' QueryWindowCount on the derived table name, and LoadWindowState is called with the same
    ''' name.
    ''' </summary>
    Private Sub ShowPropertiesTab(ByVal aControl As TabPage)
        Try
            Dim app As New daltaDex.AppSettings_ElasticWindow
            app.ControlName = daltaDex.objGlobals.sWindowType.TabSettings
            app.TabName = aControl.Text
            app.Backcolor = aControl.BackColor
            ' Strips any existing clsWindow prefix from the edited window name and then prepends
            ' it. The prefix therefore appears exactly once, followed by the window name, clsTab
            ' and the tab's caption.
            app.TableName = daltaDex.cGlobals.clsWindow + _editedWindowName.Replace(daltaDex.cGlobals.clsWindow, "") + daltaDex.cGlobals.clsTab + aControl.Text
            app.Description = aControl.AccessibleDescription
            app.ToolTip = aControl.ToolTipText
            app.Records = QueryWindowCount(app.TableName)
            LoadWindowState(app.TableName)
            propGrid.SelectedObject = app

            ' The tab name can only be edited when the instruction caption is not "Elastic". The
            ' read-only flag is set after the object has been placed in the grid.
            If _instructionCaption = "Elastic" Then
                app.SetReadOnlyProperty("TabName", True)
            Else
                app.SetReadOnlyProperty("TabName", False)
            End If
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Cannot display properties " + ex.Message, DesignerTypes.FeatureDesinger, 0, 0, "", Color.Red, InformationTypes.ScreenElements)
        End Try
    End Sub

    ''' <summary>
    ''' Paints each tab header in response to tabControlDemo's DrawItem event. It fills the header,
    ''' inset 4 pixels on each side, with the page's BackColor and draws the caption in the form's
    ''' font.
    ''' </summary>
    Private Sub DrawTabPage(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles tabControlDemo.DrawItem
        Dim textRect As Rectangle = e.Bounds
        Dim fillRect As Rectangle = e.Bounds
        Try
            Dim tc As TabControl = sender
            fillRect.Inflate(-4, 0)
            Using fillBrush As New SolidBrush(tc.TabPages(e.Index).BackColor)
                e.Graphics.FillRectangle(fillBrush, fillRect)
            End Using
            ' A tab with a non-blank ImageKey gets a 20-pixel horizontal inset so the text clears
            ' the image; otherwise the inset is 4. Both cases trim 6 pixels from the top and
            ' bottom. For a 100-by-24 header with an image, the text box becomes 60 by 12.
            If tc.TabPages(e.Index).ImageKey.Trim() <> "" Then
                textRect.Inflate(-20, -6)
            Else
                textRect.Inflate(-4, -6)
            End If
            e.Graphics.DrawString(tc.TabPages(e.Index).Text, Me.Font, SystemBrushes.ControlText, textRect)
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3939854) + ex.Message, DesignerTypes.FeatureDesinger, 0, 0, "", Color.Red, InformationTypes.ScreenElements)
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3939905), DesignerTypes.FeatureDesinger, "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns an advPanel into the settings object for its ControlType and shows it in the grid.
    ''' Each type copies a different subset of the panel's properties; for example, the checkbox
    ''' settings carry no Required or DefaultValue. If aControl is not an advPanel, the assignment
    ''' to ct throws and the error is only written to the session log.
    ''' </summary>
    Private Sub ShowPropertiesBox(ByVal aControl As Object)

        Try
            ' If ControlType matches none of the branches below, this plain Object is what the
            ' grid ends up showing.
            Dim app As New Object
            Dim ct As advPanel

            ct = aControl

            ' Each branch is a separate If, not an ElseIf, so the last branch whose test passes
            ' decides the object that is shown.
            If ct.ControlType = AppSetting_ControlTypes.Textbox Then
                app = New daltaDex.AppSettings_Textbox With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .DefaultValue = ct.DefaultValue,
                    .SQLScript = ct.SQLScript,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .Description = ct.Description,
                    .ToolTip = ct.ToolTip,
                    .MiddlePoint = ct.MiddlePoint,
                    .Casing = ct.Casing,
                    .MaxLength = ct.MaxLength}
            End If
            If ct.ControlType = AppSetting_ControlTypes.NumericBox Then
                app = New daltaDex.AppSettings_NumericBox With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .DefaultValue = ct.DefaultValue,
                    .SQLScript = ct.SQLScript,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .MiddlePoint = ct.MiddlePoint,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.Checkbox Then
                app = New daltaDex.AppSettings_CheckBox With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .MiddlePoint = ct.MiddlePoint,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.PictureBox Then
                app = New daltaDex.AppSettings_PictureBox With {
                    .Format = ct.Format,
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .ShowScanner = ct.Scanner,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.Combobox Then
                Dim appCombo As New daltaDex.AppSettings_ComboBox
                appCombo.ControlName = ct.advName
                appCombo.DataType = ct.DataType
                appCombo.DisplayOnly = ct.DisplayOnly
                appCombo.Required = ct.Required
                appCombo.DefaultValue = ct.DefaultValue
                appCombo.FieldName = ct.FieldName
                appCombo.Extend = ct.Extend
                appCombo.Location = ct.Location
                appCombo.MiddlePoint = ct.MiddlePoint
                appCombo.Size = ct.Size
                appCombo.ToolTip = ct.ToolTip
                appCombo.SQLScript = ct.SQLScript

                Dim oldValue As String = ""
                ' Looks up the child control keyed "ComboBox". If no such child exists, cb is
                ' Nothing, the loop throws and the grid is not updated.
                Dim cb As ComboBox = ct.Controls("ComboBox")
                For Each ComboBoxValue As Object In cb.Items
                    oldValue = oldValue + ComboBoxValue + vbNewLine
                Next
                ' The grid's list of values comes from the panel's ComboValues property, not from
                ' the items just read from the child combo box.
                appCombo.ComboValues = ct.ComboValues
                app = appCombo
            End If
            If ct.ControlType = AppSetting_ControlTypes.Comments Then
                app = New daltaDex.AppSettings_CommentsBox With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .FieldName = ct.FieldName,
                    .Format = ct.Format,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.Label Then
                app = New daltaDex.AppSettings_Label With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.DateBox Then
                app = New daltaDex.AppSettings_DateBox With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .DefaultValue = ct.DefaultValue,
                    .SQLScript = ct.SQLScript,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .MiddlePoint = ct.MiddlePoint,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.FilesBox Then
                app = New daltaDex.AppSettings_Files With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.Grid Then
                app = New daltaDex.AppSettings_Grid With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .SQLScript = ct.SQLScript,
                    .DisplayOnly = ct.DisplayOnly,
                    .MaxLength = ct.MaxLength,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.Lookup Then
                app = New daltaDex.AppSettings_Lookup With {
                    .ControlName = ct.advName,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Required = ct.Required,
                    .FieldName = ct.FieldName,
                    .GPLink = ct.GPLink,
                    .Location = ct.Location,
                    .MiddlePoint = ct.MiddlePoint,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            If ct.ControlType = AppSetting_ControlTypes.TreeView Then
                app = New daltaDex.AppSettings_TreeView With {
                    .ControlName = ct.advName,
                    .SQLScript = ct.SQLScript,
                    .DataType = ct.DataType,
                    .DisplayOnly = ct.DisplayOnly,
                    .Casing = ct.Casing,
                    .MaxLength = ct.MaxLength,
                    .FieldName = ct.FieldName,
                    .Location = ct.Location,
                    .Size = ct.Size,
                    .ToolTip = ct.ToolTip}
            End If
            ' After the grid is set, the designer is repainted and ShowControlName is called with
            ' the panel, so the visible selection matches the object being edited.
            propGrid.SelectedObject = app
            panelDesigner.Refresh()
            ShowControlName(ct)
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog("Cannot display properties ", DesignerTypes.FeatureDesinger, "", ex.Message)
        End Try
    End Sub

End Class
End Namespace
