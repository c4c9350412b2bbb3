' Two functions build placeholder fields for the designer surface, one numeric and one checkbox.
' Each builds an advPanel that holds a disabled grab-handle picture, a caption label and a
' disabled input control, adds it to CO_panelDesigner, shows its properties and makes it
' draggable. Both functions share the running position CO_iLastTop. A panel placed at the default
' left uses that top, and each add that gets past layout raises it by the panel height plus
' CO_iDefaultLeft, so new fields stack downward. If an exception occurs, the partly built panel is
' still returned, perhaps before it has been added to the designer.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits Form

#Region " Add Boxes "
    ''' <summary>
    ''' Placement depends only on xLeft: passing CO_iDefaultLeft stacks the panel at CO_iLastTop and
    ''' ignores xTop. Passing CO_iDefaultWidth or CO_iDefaultHeight selects the default size.
    ''' </summary>
    Private Function CO_AddNumericBox(Optional ByVal xLeft As Integer = 0, Optional ByVal xTop As Integer = 0, Optional ByVal xWidth As Integer = 0, Optional ByVal xHeight As Integer = 0) As daltaDex.advPanel
        Dim p As New daltaDex.advPanel
        Dim tb As New TextBox
        Dim l As New Label
        Dim pic As New PictureBox
        Try
            ' Mouse and paint handlers are attached first, so the panel is wired up before it
            ' reaches the designer.
            AddHandler p.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler p.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler p.Paint, AddressOf CO_aPanelPaint
            p.advName = CO_GetNewPanelName()

            p.ControlType = daltaDex.advPanel.ControlTypes.Numeric
            ' The field name comes from the overload that takes the control type, while advName
            ' comes from the overload without an argument.
            p.FieldName = CO_GetNewPanelName(p.ControlType)
            p.DefaultValue = ""
            p.DataType = daltaDex.advPanel.DataTypes.Numeric

            p.MaxLength = CO_iDefaultFieldSize
            p.DisplayOnly = CO_bDefaultReadOnly

            If xLeft = CO_iDefaultLeft Then p.LocationReset = CO_bDefaultLocationReset Else p.LocationReset = CO_bDefaultLocationReset

            ' The panel fills the designer width minus CO_iDefaultRightSpace. For example, a
            ' 500-wide designer with a right space of 20 gives a width of 480.
            If xWidth = CO_iDefaultWidth Then p.Width = (Me.CO_panelDesigner.Width - CO_iDefaultRightSpace)
            If xWidth <> CO_iDefaultWidth Then p.Width = xWidth

            If xHeight = CO_iDefaultHeight Then p.Height = (CO_iDefaultHeight)
            If xHeight <> CO_iDefaultHeight Then p.Height = xHeight

            If xLeft = CO_iDefaultLeft Then
                p.Top = CO_iLastTop
                p.Left = CO_iDefaultLeft
            Else
                p.Top = xTop
                p.Left = xLeft
            End If

            ' Negative coordinates are clamped to 1, so a drop at Top -5 lands at Top 1.
            If p.Top < 0 Then p.Top = 1
            If p.Left < 0 Then p.Left = 1

            p.Decimals = CO_iDefaultDecimals

            pic.Image = My.Resources.edHandler
            pic.Width = CO_iDefaultSizeGrabHandle
            pic.Height = CO_iDefaultSizeGrabHandle
            pic.Left = CO_iDefaultLeft
            pic.Top = CO_iDefaultTop
            ' The grab handle, caption and input are all disabled, so they take no user input
            ' while in the designer.
            pic.Enabled = False
            p.Controls.Add(pic)

            l.Text = p.FieldName
            l.TextAlign = ContentAlignment.MiddleLeft
            l.Width = CO_iDefaultCaptionWidth
            l.Top = CO_iDefaultTop
            l.Left = CO_iDefaultLeft
            l.Height = CO_iDefaultHeight
            l.Enabled = False
            l.Name = "lblCaption"
            p.Controls.Add(l)

            tb.Left = CO_iDefaultLeft
            tb.Top = CO_iDefaultTop
            ' The textbox width follows the panel width computed above, not the designer width.
            tb.Width = p.Width - CO_iDefaultRightSpace
            tb.Enabled = False
            tb.Name = "txtFieldName"

            ' A blank or whitespace-only DefaultValue falls back to
            ' CO_sDefaultNumericDefaultValue.
            tb.Text = If(p.DefaultValue.Trim <> "", p.DefaultValue, CO_sDefaultNumericDefaultValue)

            tb.TextAlign = HorizontalAlignment.Right

            ' Anchoring to the right keeps the textbox against the panel's right edge when the
            ' panel is resized.
            tb.Anchor = AnchorStyles.Right


            p.Controls.Add(tb)

            ' This advance runs even for explicitly placed panels, so the next stacked field goes
            ' below them.
            CO_iLastTop += (p.Height + CO_iDefaultLeft)

            tb.ReadOnly = True

            Me.CO_panelDesigner.Controls.Add(p)

            Me.ShowPropertiesBox(p)
            Me.CO_MakeDraggable(p)

            Return p

        Catch ex As Exception
            ' The caller gets the panel even on failure. It may lack children, designer membership
            ' or draggability.
            Return p
        End Try
    End Function
    ''' <summary>
    ''' This mirrors CO_AddNumericBox, but with Bool data type, no decimals, no default value and a
    ''' caption-less CheckBox as the input.
    ''' </summary>
    Private Function CO_AddCheckBox(Optional ByVal xLeft As Integer = 0, Optional ByVal xTop As Integer = 0, Optional ByVal xWidth As Integer = 0, Optional ByVal xHeight As Integer = 0) As daltaDex.advPanel
        Dim cb As New CheckBox
        Dim p As New daltaDex.advPanel
        Dim pic As New PictureBox
        cb.Text = ""
        Try
            AddHandler p.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler p.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler p.Paint, AddressOf CO_aPanelPaint
            p.advName = CO_GetNewPanelName()
            Dim l As New Label

            p.ControlType = daltaDex.advPanel.ControlTypes.CheckBox
            p.FieldName = CO_GetNewPanelName(p.ControlType)
            p.DataType = daltaDex.advPanel.DataTypes.Bool
            p.MaxLength = CO_iDefaultFieldSize
            p.DisplayOnly = CO_bDefaultReadOnly
            If xLeft = CO_iDefaultLeft Then
                p.LocationReset = CO_bDefaultLocationReset
            Else
                p.LocationReset = CO_bDefaultLocationReset
            End If

            If xWidth = CO_iDefaultWidth Then
                p.Width = Me.CO_panelDesigner.Width - CO_iDefaultRightSpace
            Else
                p.Width = xWidth
            End If
            If xHeight = CO_iDefaultHeight Then
                p.Height = CO_iDefaultHeight
            Else
                p.Height = xHeight
            End If

            If xLeft = CO_iDefaultLeft Then
                p.Top = CO_iLastTop
                p.Left = CO_iDefaultLeft
            Else
                p.Top = xTop
                p.Left = xLeft
            End If

            If p.Top < 0 Then p.Top = 1
            If p.Left < 0 Then p.Left = 1

            pic.Image = My.Resources.edHandler
            pic.Width = CO_iDefaultSizeGrabHandle
            pic.Height = CO_iDefaultSizeGrabHandle
            pic.Left = CO_iDefaultLeft
            pic.Top = CO_iDefaultTop
            pic.Enabled = False
            p.Controls.Add(pic)
            l.Text = p.FieldName
            l.TextAlign = ContentAlignment.MiddleLeft
            l.Width = CO_iDefaultCaptionWidth
            l.Top = CO_iDefaultTop
            l.Left = CO_iDefaultLeft
            l.Height = CO_iDefaultHeight
            l.Enabled = False
            l.Name = "lblCaption"
            p.Controls.Add(l)


            cb.Top = CO_iDefaultLeft
            cb.Left = CO_iDefaultTop
            cb.Name = "txtFieldName"
            p.Controls.Add(cb)

            ' This uses the same stacking advance as the numeric field, keeping both field types
            ' in one vertical sequence.
            CO_iLastTop += (p.Height + CO_iDefaultLeft)

            cb.Enabled = False

            Me.CO_panelDesigner.Controls.Add(p)

            Me.ShowPropertiesBox(p)
            Me.CO_MakeDraggable(p)

            Return p

        Catch ex As Exception
            ' As with numeric fields, a partly built panel is returned on error.
            Return p
        End Try
    End Function
#End Region
End Class
End Namespace
