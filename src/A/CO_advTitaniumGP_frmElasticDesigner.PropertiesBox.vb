' Fills the designer's property grid for the selected designer panel. ShowPropertiesBox casts the
' incoming object to an advPanel and picks a settings class from the panel's ControlType string.
' It copies the fields that apply to that kind of control onto a new instance of that class. That
' instance becomes the grid's SelectedObject, after which the designer panel is repainted and
' CO_ComboItemText is run on the same panel. Any exception along the way is caught and passed to
' the shared logging routine, so the caller never receives it.
Namespace A


Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' aControl is typed Object but must be an advPanel. Each recognised ControlType maps to one
    ''' settings class, and only the members that class defines are copied across.
    ''' </summary>
    Private Sub ShowPropertiesBox(ByVal aControl As Object)
        Try
            ' Fallback when no ControlType branch matches: the grid then shows a bare Object with
            ' no editable properties.
            Dim myObj = New Object
            Dim aPanel As daltaDex.advPanel
            ' Implicit conversion from Object. A non-advPanel argument raises InvalidCastException
            ' here, and Nothing raises NullReferenceException at the first ControlType read; both
            ' end up in the Catch.
            aPanel = aControl
            ' The branches are separate If blocks rather than ElseIf, so every test runs; should
            ' more than one match, the last assignment to myObj wins.
            If aPanel.ControlType = "Textbox" Then
                Dim app As New daltaDex.AppSettings_Textbox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.DefaultValue = aPanel.DefaultValue
                app.SQLScript = aPanel.SQLScript
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                app.MiddlePoint = aPanel.MiddlePoint
                ' Casing is copied for this type and TreeView, and MaxLength for this type,
                ' TreeView and Grid.
                app.Casing = aPanel.Casing
                app.MaxLength = aPanel.MaxLength

                myObj = app
            End If
            If aPanel.ControlType = "NumericBox" Then
                Dim app As New daltaDex.AppSettings_NumericBox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.DefaultValue = aPanel.DefaultValue
                app.SQLScript = aPanel.SQLScript
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.MiddlePoint = aPanel.MiddlePoint
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "CheckBox" Then
                Dim app As New daltaDex.AppSettings_CheckBox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.MiddlePoint = aPanel.MiddlePoint
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "PictureBox" Then
                Dim app As New daltaDex.AppSettings_PictureBox
                app.Format = aPanel.Format
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                ' The panel's Scanner value is exposed in the grid under the name ShowScanner.
                app.ShowScanner = aPanel.Scanner
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            ' The same constant serves here as the ControlType value and, below, as the Name key
            ' of the panel's child ComboBox.
            If aPanel.ControlType = daltaDex.Constants.c_Combobox Then
                Dim app As New daltaDex.AppSettings_ComboBox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.DefaultValue = aPanel.DefaultValue
                app.FieldName = aPanel.FieldName
                app.Extend = aPanel.Extend
                app.Location = aPanel.Location
                app.MiddlePoint = aPanel.MiddlePoint
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                app.SQLScript = aPanel.SQLScript
                Dim aList As String = ""
                ' Looks the child up by name. If no child carries that name, the indexer gives
                ' Nothing, and the loop below throws an exception that is caught and logged.
                Dim aCombo As ComboBox = aPanel.Controls(daltaDex.Constants.c_Combobox)
                For Each Item In aCombo.Items
                    ' Appends each item followed by a tilde, so items A and B give "A~B~".
                    aList = aList + Item + "~"
                Next

                ' The value list shown in the grid is taken from the panel's stored ComboValues
                ' property.
                app.ComboValues = aPanel.ComboValues
                myObj = app
            End If
            If aPanel.ControlType = "Comments" Then
                Dim app As New daltaDex.AppSettings_CommentsBox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.FieldName = aPanel.FieldName
                app.Format = aPanel.Format
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "Label" Then
                Dim app As New daltaDex.AppSettings_Label
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "DateBox" Then
                Dim app As New daltaDex.AppSettings_DateBox
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.DefaultValue = aPanel.DefaultValue
                app.SQLScript = aPanel.SQLScript
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.MiddlePoint = aPanel.MiddlePoint
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "Files" Then
                Dim app As New daltaDex.AppSettings_Files
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "Grid" Then
                Dim app As New daltaDex.AppSettings_Grid
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.SQLScript = aPanel.SQLScript
                app.DisplayOnly = aPanel.DisplayOnly
                app.MaxLength = aPanel.MaxLength
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "Lookup" Then
                Dim app As New daltaDex.AppSettings_Lookup
                app.ControlName = aPanel.advName
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.FieldName = aPanel.FieldName
                ' Lookup is the only branch that copies GPLink.
                app.GPLink = aPanel.GPLink
                app.Location = aPanel.Location
                app.MiddlePoint = aPanel.MiddlePoint
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If
            If aPanel.ControlType = "TreeView" Then
                Dim app As New daltaDex.AppSettings_TreeView
                app.ControlName = aPanel.advName
                app.SQLScript = aPanel.SQLScript
                app.DataType = aPanel.DataType
                app.DisplayOnly = aPanel.DisplayOnly
                app.Casing = aPanel.Casing
                app.MaxLength = aPanel.MaxLength
                app.FieldName = aPanel.FieldName
                app.Location = aPanel.Location
                app.Size = aPanel.Size
                app.ToolTip = aPanel.ToolTip
                myObj = app
            End If

            ' PropertyGrid lists the public properties of whichever object it is given, so the
            ' rows shown depend on the settings class chosen above.
            CO_propGrid.SelectedObject = myObj

            ' Repaints the design surface once the grid has been rebound.
            CO_panelDesigner.Refresh()
            ' Runs for every control type, not only combo boxes, and only after the grid has been
            ' bound.
            CO_ComboItemText(aPanel)
        Catch ex As Exception
            ' Only the exception message is logged, under the error category, with the two middle
            ' arguments empty. If the failure happens before the grid is bound, the grid keeps
            ' showing its previous object.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("error", "", "", ex.Message)
        End Try
    End Sub


End Class
End Namespace
