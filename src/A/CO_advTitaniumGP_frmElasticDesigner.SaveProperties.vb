' Copies the settings object currently shown in the property grid back onto one designer element,
' then repaints the designer surface. The target is either a field panel (daltaDex.advPanel) or
' the tab page that stands for the whole window. For a panel, its ControlType or Tag picks which
' daltaDex.AppSettings_* type is read from CO_propGrid.SelectedObject. Values are copied onto the
' panel, its child "label" and "textcontrol" controls are laid out, and the possibly adjusted
' settings object goes back into the grid. For the tab page, name, tooltip and width come from the
' settings object and the window-size combo box.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports Microsoft.Dexterity.Bridge
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.IO
Imports System.ComponentModel

Namespace [A]
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits Form

    ''' <summary>
    ''' CO_propGrid.SelectedObject must already hold the settings type that matches the target's
    ''' kind. Each branch assigns it to a typed variable, so a mismatch throws an
    ''' InvalidCastException. The Catch block at the end logs that exception, and any changes made
    ''' before it stay on the panel.
    ''' </summary>
    Private Sub SaveProperties(ByVal advName As String)

        Dim oPanel As Object
        Dim iCount As Integer
        Dim oSmallprop As Object
        Dim oPanelControl As TabPage

        Try

            iCount = Int((CO_tabControlDemo.TabPages(0).Width * 0.5))

            ' A Nothing name returns before any control is changed. "Report" resolves to the first
            ' tab page, which the elastic-window block below handles. Every other name is looked
            ' up as a field panel through CO_GetNewPanelControl.
            If advName Is Nothing Then
                Exit Sub
            ElseIf advName = "Report" Then
                oPanel = CO_tabControlDemo.TabPages(0)
            Else
                oPanel = CO_GetNewPanelControl(advName)
            End If

            ' If no kind-specific branch below matches the panel, this empty object is what ends
            ' up in the property grid.
            oSmallprop = New Object

            'Textbox Property Control
            If oPanel.GetType Is GetType(daltaDex.advPanel) Then
                If Not oPanel Is Nothing Then
                    ' Textboxes are recognised by ControlType, while every other kind is
                    ' recognised by Tag. The checks are separate If blocks rather than ElseIf, so
                    ' each one is tested in turn.
                    If oPanel.ControlType = "Textbox" Then
                        ' The fresh instance is replaced at once by the grid's selected object.
                        ' That object is the source for every value copied below.
                        Dim textboxProp As New daltaDex.AppSettings_Textbox
                        textboxProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)
                            .DataType = textboxProp.DataType
                            .DisplayOnly = textboxProp.DisplayOnly
                            .DefaultValue = textboxProp.DefaultValue
                            .SQLScript = textboxProp.SQLScript
                            .FieldName = textboxProp.FieldName
                            .Location = textboxProp.Location
                            .Size = textboxProp.Size
                            .MiddlePoint = textboxProp.MiddlePoint
                            .ToolTip = textboxProp.ToolTip

                            .RegEx = textboxProp.RegEx
                            .Casing = textboxProp.Casing
                            .MaxLength = textboxProp.MaxLength

                            ' The fallback applies only when FieldName is Nothing. An empty
                            ' FieldName leaves the label blank.
                            If textboxProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = textboxProp.FieldName
                            End If

                            ' Nothing is turned into "" on the settings object itself. The panel's
                            ' DefaultValue was copied earlier and keeps Nothing, but the grid
                            ' later shows "". With no default, the sample text "123456789" fills
                            ' the preview box.
                            If textboxProp.DefaultValue Is Nothing Then textboxProp.DefaultValue = ""
                            If textboxProp.DefaultValue = "" Then
                                .Controls("textcontrol").Text = "123456789"
                            Else
                                .Controls("textcontrol").Text = textboxProp.DefaultValue
                            End If

                            ' Width must be set before the child layout below, because the
                            ' textcontrol width is computed from it.
                            .Width = textboxProp.Size.Width
                            .Height = textboxProp.Size.Height
                            .Left = textboxProp.Location.X
                            .Top = textboxProp.Location.Y

                            ' The label takes the first 100 + MiddlePoint pixels, and the input
                            ' starts right after it, ending 20 pixels short of the panel's right
                            ' edge. For example, MiddlePoint 50 and panel width 400 give a label
                            ' width of 150, an input Left of 150 and an input Width of 400 − 150 −
                            ' 20 = 230.
                            .Controls("textcontrol").Left = 100 + textboxProp.MiddlePoint
                            .Controls("textcontrol").Width = .Width - .Controls("textcontrol").Left - 20
                            .Controls("label").Width = 100 + textboxProp.MiddlePoint

                            .Update()

                            oSmallprop = textboxProp

                        End With

                    End If


                    'NumericBox Property Control
                    If oPanel.Tag = "NumericBox" Then

                        Dim numericboxProp As New daltaDex.AppSettings_NumericBox
                        numericboxProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = numericboxProp.DataType
                            .DisplayOnly = numericboxProp.DisplayOnly

                            .FieldName = numericboxProp.FieldName
                            .Location = numericboxProp.Location

                            .MiddlePoint = numericboxProp.MiddlePoint
                            .Size = numericboxProp.Size
                            .ToolTip = numericboxProp.ToolTip

                            .DefaultValue = numericboxProp.DefaultValue
                            .SQLScript = numericboxProp.SQLScript

                            If numericboxProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = numericboxProp.FieldName
                            End If
                            If numericboxProp.DefaultValue Is Nothing Then numericboxProp.DefaultValue = ""
                            If numericboxProp.DefaultValue = "" Then
                                .Controls("textcontrol").Text = "0"
                            Else
                                .Controls("textcontrol").Text = numericboxProp.DefaultValue
                            End If

                            .Width = numericboxProp.Size.Width
                            .Height = numericboxProp.Size.Height
                            .Left = numericboxProp.Location.X
                            .Top = numericboxProp.Location.Y


                            .Controls("textcontrol").Left = 100 + numericboxProp.MiddlePoint
                            .Controls("textcontrol").Width = .Width - .Controls("textcontrol").Left - 20
                            .Controls("label").Width = 100 + numericboxProp.MiddlePoint

                            .Update()
                            oSmallprop = numericboxProp
                        End With

                    End If
                    'CheckBox Property Control

                    If oPanel.Tag = "CheckBox" Then

                        Dim checkboxProp As New daltaDex.AppSettings_CheckBox
                        checkboxProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)
                            .DataType = checkboxProp.DataType
                            .DisplayOnly = checkboxProp.DisplayOnly
                            .FieldName = checkboxProp.FieldName
                            .Location = checkboxProp.Location
                            .MiddlePoint = checkboxProp.MiddlePoint
                            .Size = checkboxProp.Size
                            .ToolTip = checkboxProp.ToolTip
                            If checkboxProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = checkboxProp.FieldName
                            End If

                            .Width = checkboxProp.Size.Width
                            .Height = checkboxProp.Size.Height
                            .Left = checkboxProp.Location.X
                            .Top = checkboxProp.Location.Y

                            .Controls("textcontrol").Left = 100 + checkboxProp.MiddlePoint
                            .Controls("textcontrol").Width = .Width - .Controls("textcontrol").Left - 20
                            .Controls("label").Width = 100 + checkboxProp.MiddlePoint

                            .Update()
                            oSmallprop = checkboxProp

                        End With

                    End If

                    'Picture Property Control
                    If oPanel.Tag = "PictureBox" Then

                        Dim pictureboxProp As New daltaDex.AppSettings_PictureBox
                        pictureboxProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = pictureboxProp.DataType
                            .DisplayOnly = pictureboxProp.DisplayOnly
                            .FieldName = pictureboxProp.FieldName
                            .Location = pictureboxProp.Location
                            .Format = pictureboxProp.Format
                            .Size = pictureboxProp.Size
                            .Scanner = pictureboxProp.ShowScanner
                            .ToolTip = pictureboxProp.ToolTip

                            If .PreviousFormat <> pictureboxProp.Format Then
                                ' Both formats place the arrow, pb, clear and scan buttons at the
                                ' same fixed pixel positions. "None Format" starts the input at 40
                                ' and makes the label span the designer width minus 40 at 50 high.
                                ' Other formats start the input at 100 and use a 100 by 20 label.
                                If pictureboxProp.Format = "None Format" Then
                                    ' The size written into the settings object here is the one
                                    ' the later Width/Height assignments apply. After a format
                                    ' change, the panel therefore ends up at designer width minus
                                    ' 100 by 20; for example, a 500-pixel designer gives 400 by
                                    ' 20.
                                    pictureboxProp.Size = New Size(CO_panelDesigner.Width - 100, 20)
                                    .Size = New Size(CO_panelDesigner.Width - 40, 50)
                                    .Controls("textcontrol").Top = 90
                                    .Controls("textcontrol").Height = 200
                                    .Controls("textcontrol").Left = 40
                                    .Controls("textcontrol").Width = .Width - 40
                                    .Controls("arrow").Left = 327
                                    .Controls("pb").Left = 50
                                    .Controls("clear").Left = 145
                                    .Controls("scan").Left = 236
                                    .Controls("arrow").Top = 33
                                    .Controls("pb").Top = 33
                                    .Controls("clear").Top = 23
                                    .Controls("scan").Top = 33
                                    .Controls("label").Width = CO_panelDesigner.Width - 40

                                    .Controls("label").Height = 50

                                Else
                                    pictureboxProp.Size = New Size(CO_panelDesigner.Width - 100, 20)
                                    .Size = New Size(CO_panelDesigner.Width - 40, 50)
                                    .Controls("textcontrol").Top = 90
                                    .Controls("textcontrol").Height = 200
                                    .Controls("textcontrol").Left = 100
                                    .Controls("textcontrol").Width = .Width - 40
                                    .Controls("arrow").Top = 33
                                    .Controls("pb").Top = 33
                                    .Controls("clear").Top = 23
                                    .Controls("scan").Top = 33
                                    .Controls("arrow").Left = 327
                                    .Controls("pb").Left = 50
                                    .Controls("clear").Left = 145
                                    .Controls("scan").Left = 236
                                    .Controls("label").Width = 100
                                    .Controls("label").Height = 20
                                End If

                            End If

                            .PreviousFormat = pictureboxProp.Format
                            ' Scanner button visibility follows ShowScanner on every save, whether
                            ' or not the format changed.
                            If pictureboxProp.ShowScanner = True Then .Controls("scan").Visible = True Else .Controls("scan").Visible = False

                            ' The picture label falls back to the fixed text "Text" rather than to
                            ' the panel's Tag.
                            If pictureboxProp.FieldName Is Nothing Then
                                .Controls("label").Text = "Text"
                            Else
                                .Controls("label").Text = pictureboxProp.FieldName
                            End If

                            .Width = pictureboxProp.Size.Width
                            .Height = pictureboxProp.Size.Height
                            .Left = pictureboxProp.Location.X
                            .Top = pictureboxProp.Location.Y


                            oSmallprop = pictureboxProp
                        End With

                    End If


                    'Combobox Property Control
                    If oPanel.Tag = "ComboBox" Then

                        Dim comboboxProp As New daltaDex.AppSettings_ComboBox
                        comboboxProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)
                            .DataType = comboboxProp.DataType
                            .DisplayOnly = comboboxProp.DisplayOnly

                            .FieldName = comboboxProp.FieldName
                            .Location = comboboxProp.Location
                            .Size = comboboxProp.Size

                            .ToolTip = comboboxProp.ComboValues.Replace(",", vbCrLf)
                            .ToolTip = comboboxProp.ToolTip
                            .SQLScript = comboboxProp.SQLScript

                            ' Extend changes the input width only when it differs from
                            ' PreviousExtend. The width is derived from the input's current Left,
                            ' before it is moved further down. For example, with Left 200, Extend
                            ' gives width 50 and shows the arrow, while no Extend gives width 230
                            ' and hides it.
                            If .PreviousExtend <> comboboxProp.Extend Then
                                If comboboxProp.Extend Then
                                    .Controls("textcontrol").Width = .Controls("textcontrol").Left - 150
                                    .Controls("arrow").Visible = True
                                Else
                                    .Controls("textcontrol").Width = .Controls("textcontrol").Left + 30
                                    .Controls("arrow").Visible = False
                                End If
                            End If
                            .PreviousExtend = comboboxProp.Extend
                            If comboboxProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = comboboxProp.FieldName
                            End If
                            'Add Values in .Items.add
                            With DirectCast(.Controls("textcontrol"), ComboBox)
                                .Items.Clear()
                                .Items.AddRange(comboboxProp.ComboValues.Split(New String() {","}, StringSplitOptions.None))
                            End With

                            ' Normalising happens before the panel's DefaultValue is set, so the
                            ' panel stores "" instead of Nothing. The preview shows the word
                            ' "Combobox" when there is no default.
                            If comboboxProp.DefaultValue Is Nothing Then comboboxProp.DefaultValue = ""
                            If comboboxProp.DefaultValue = "" Then
                                .Controls("textcontrol").Text = "Combobox"
                            Else
                                .Controls("textcontrol").Text = comboboxProp.DefaultValue
                            End If

                            .DefaultValue = comboboxProp.DefaultValue
                            .ComboValues = comboboxProp.ComboValues

                            .Width = comboboxProp.Size.Width
                            .Height = comboboxProp.Size.Height
                            .Left = comboboxProp.Location.X
                            .Top = comboboxProp.Location.Y

                            ' Only the input's Left and the label width follow MiddlePoint here.
                            ' The input width stays as set by the Extend logic, unlike the other
                            ' kinds, which recompute it from the panel width.
                            .Controls("textcontrol").Left = 100 + comboboxProp.MiddlePoint
                            .Controls("label").Width = 100 + comboboxProp.MiddlePoint
                            .Update()
                            oSmallprop = comboboxProp

                        End With

                    End If


                    'Comment Property Control
                    If oPanel.Tag = "Comments" Then
                        Dim CommentbosProp As New daltaDex.AppSettings_CommentsBox
                        CommentbosProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)
                            .DataType = CommentbosProp.DataType
                            .DisplayOnly = CommentbosProp.DisplayOnly
                            .FieldName = CommentbosProp.FieldName
                            .Format = CommentbosProp.Format

                            .Location = CommentbosProp.Location
                            .Size = CommentbosProp.Size
                            .ToolTip = CommentbosProp.ToolTip

                            .RegEx = CommentbosProp.RegEx
                            .Casing = CommentbosProp.Casing
                            .MaxLength = CommentbosProp.MaxLength

                            If CommentbosProp.FieldName Is Nothing Then
                                .Controls("label").Text = "Comments"
                            Else
                                .Controls("label").Text = CommentbosProp.FieldName
                            End If
                            If .Width <> CommentbosProp.Size.Width Then
                                .Width = CommentbosProp.Size.Width
                                .LocationForce = True
                            End If
                            If .Height <> CommentbosProp.Size.Height Then
                                .Height = CommentbosProp.Size.Height
                                .LocationForce = True
                            End If
                            .Left = CommentbosProp.Location.X
                            .Top = CommentbosProp.Location.Y

                            oSmallprop = CommentbosProp
                        End With

                    End If

                    'Date Property Control
                    If oPanel.Tag = "Date" Then

                        Dim dateProp As New daltaDex.AppSettings_DateBox
                        dateProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = dateProp.DataType
                            .DisplayOnly = dateProp.DisplayOnly
                            .DefaultValue = dateProp.DefaultValue
                            .SQLScript = dateProp.SQLScript
                            .FieldName = dateProp.FieldName
                            .Location = dateProp.Location
                            .Size = dateProp.Size
                            .ToolTip = dateProp.ToolTip
                            If dateProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = dateProp.FieldName
                            End If

                            If dateProp.DefaultValue Is Nothing Then dateProp.DefaultValue = ""
                            If dateProp.DefaultValue = "" Then
                                ' FormatDateTime follows the machine's culture, so the
                                ' placeholder text depends on its date settings.
                                .Controls("textcontrol").Text = FormatDateTime(New DateTime(1973, 3, 30), DateFormat.ShortDate)
                            Else
                                .Controls("textcontrol").Text = dateProp.DefaultValue
                            End If

                            .Width = dateProp.Size.Width
                            .Height = dateProp.Size.Height
                            .Left = dateProp.Location.X
                            .Top = dateProp.Location.Y

                            .Controls("textcontrol").Left = 100 + dateProp.MiddlePoint
                            .Controls("textcontrol").Width = .Width - .Controls("textcontrol").Left - 20
                            .Controls("label").Width = 100 + dateProp.MiddlePoint

                            .Update()
                            oSmallprop = dateProp

                        End With

                    End If


                    'Label Property Control
                    If oPanel.Tag = "Label" Then

                        Dim labelProp As New daltaDex.AppSettings_Label
                        labelProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = labelProp.DataType

                            .FieldName = labelProp.FieldName
                            .Location = labelProp.Location
                            .Size = labelProp.Size
                            .ToolTip = labelProp.ToolTip

                            If labelProp.FieldName Is Nothing Then
                                .Controls("label").Text = "Label"
                            Else
                                .Controls("label").Text = labelProp.FieldName
                            End If


                            .Width = labelProp.Size.Width
                            .Height = labelProp.Size.Height
                            .Left = labelProp.Location.X
                            .Top = labelProp.Location.Y

                            oSmallprop = labelProp

                        End With

                    End If

                    'Lookup Property Control
                    If oPanel.Tag = "Lookup" Then

                        Dim lookupProp As New daltaDex.AppSettings_Lookup
                        lookupProp = CO_propGrid.SelectedObject
                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = lookupProp.DataType

                            .GPLink = lookupProp.GPLink
                            .FieldName = lookupProp.FieldName


                            Select Case lookupProp.GPLink
                                Case "Customer"
                                    lookupProp.MaxLength = 15
                                Case "Vendor"
                                    lookupProp.MaxLength = 15
                                Case "GL Account"
                                    lookupProp.MaxLength = 64
                                Case "Item"
                                    lookupProp.MaxLength = 30
                            End Select
                            .MaxLength = lookupProp.MaxLength
                            .Location = lookupProp.Location
                            .Size = lookupProp.Size

                            .ToolTip = lookupProp.ToolTip

                            If lookupProp.FieldName Is Nothing Then
                                .Controls("label").Text = oPanel.Tag
                            Else
                                .Controls("label").Text = lookupProp.FieldName
                            End If

                            .Width = lookupProp.Size.Width
                            .Height = lookupProp.Size.Height
                            .Left = lookupProp.Location.X
                            .Top = lookupProp.Location.Y

                            .Controls("textcontrol").Left = 100 + lookupProp.MiddlePoint
                            .Controls("textcontrol").Width = .Width - .Controls("textcontrol").Left - 20
                            .Controls("label").Width = 100 + lookupProp.MiddlePoint

                            .Update()
                            oSmallprop = lookupProp

                        End With

                    End If

                    'file Property Control
                    If oPanel.Tag = "File" Then

                        Dim fileProp As New daltaDex.AppSettings_Files
                        fileProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DisplayOnly = fileProp.DisplayOnly
                            .FieldName = fileProp.FieldName
                            .Location = fileProp.Location
                            .Size = fileProp.Size
                            .ToolTip = fileProp.ToolTip

                            If fileProp.FieldName Is Nothing Then
                                .Controls("label").Text = "File"
                            Else
                                .Controls("label").Text = fileProp.FieldName
                            End If

                            .Width = fileProp.Size.Width
                            .Height = fileProp.Size.Height
                            .Left = fileProp.Location.X
                            .Top = fileProp.Location.Y
                            oSmallprop = fileProp
                        End With

                    End If

                    'Grid Property Control
                    If oPanel.Tag = "Grid" Then

                        Dim gridProp As New daltaDex.AppSettings_Grid
                        gridProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = gridProp.DataType
                            .MaxLength = gridProp.MaxLength

                            .DisplayOnly = gridProp.DisplayOnly
                            .SQLScript = gridProp.SQLScript

                            .FieldName = gridProp.FieldName
                            .Location = gridProp.Location
                            .Size = gridProp.Size
                            .ToolTip = gridProp.ToolTip

                            If gridProp.FieldName Is Nothing Then
                                .Controls("label").Text = "Grid"
                            Else
                                .Controls("label").Text = gridProp.FieldName
                            End If

                            .Width = gridProp.Size.Width
                            .Height = gridProp.Size.Height
                            .Left = gridProp.Location.X
                            .Top = gridProp.Location.Y
                            oSmallprop = gridProp
                        End With

                    End If
                    'TreeView Property Control
                    If oPanel.Tag = "Tree" Then

                        Dim treeviewProp As New daltaDex.AppSettings_TreeView
                        treeviewProp = CO_propGrid.SelectedObject

                        With CType(oPanel, daltaDex.advPanel)

                            .DataType = treeviewProp.DataType
                            .MaxLength = treeviewProp.MaxLength
                            .DisplayOnly = treeviewProp.DisplayOnly
                            .FieldName = treeviewProp.FieldName
                            .SQLScript = treeviewProp.SQLScript
                            .Location = treeviewProp.Location

                            .Size = treeviewProp.Size
                            .ToolTip = treeviewProp.ToolTip

                            If treeviewProp.FieldName Is Nothing Then
                                .Controls("label").Text = "Tree"
                            Else
                                .Controls("label").Text = treeviewProp.FieldName
                            End If
                            .Width = treeviewProp.Size.Width
                            .Height = treeviewProp.Size.Height
                            .Left = treeviewProp.Location.X
                            .Top = treeviewProp.Location.Y

                            oSmallprop = treeviewProp
                        End With

                    End If


                    ' Handing the settings object back lets the grid display values adjusted
                    ' above, such as a Nothing default turned into "", a forced lookup MaxLength
                    ' or a reset picture size.
                    CO_propGrid.SelectedObject = oSmallprop
                    If oSmallprop.GetType Is GetType(daltaDex.advPanel) Then
                        Call CO_ComboItemText(oSmallprop)
                    End If

                End If

            End If

            'Elastic window Property Control
            If oPanel.GetType Is GetType(TabPage) Then

                If Not oPanel Is Nothing Then

                    Dim tabProperty As New daltaDex.AppSettings_ElasticWindow
                    tabProperty = CO_propGrid.SelectedObject
                    oPanelControl = oPanel

                    With oPanelControl

                        .Name = tabProperty.TabName
                        .ToolTipText = tabProperty.Description

                        ' Val reads the leading number from the first five characters of the size
                        ' text. For example, "800 px" becomes "800 p" and gives 800, while text
                        ' without leading digits gives 0. The same number also goes to
                        ' CO_ChangeElasticSize.
                        .Width = Val(Strings.Left(CO_cmbElasticWindowSize.Text, 5))

                        CO_ChangeElasticSize(Val(Strings.Left(CO_cmbElasticWindowSize.Text, 5)))

                        ' Name and Text both take TabName, so renaming the window changes the
                        ' tab's identifier as well as its visible caption.
                        .Text = tabProperty.TabName

                        ' Reassigning the settings object makes the grid show its current state
                        ' after the tab has been updated.
                        CO_propGrid.SelectedObject = tabProperty


                    End With
                End If
            End If

            ' One repaint of the designer surface follows whichever branch ran, so all layout
            ' changes appear together.
            CO_panelDesigner.Refresh()
            Exit Sub

        Catch ex As Exception

            ' The exception is logged with the form and method names and is not rethrown. The
            ' caller sees no failure, and any assignments made before the error stay in effect.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("frmElasticDesigner", "SaveProperties", "", ex.Message)

        End Try

    End Sub

End Class
End Namespace
