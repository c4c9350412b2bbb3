' Turns the designer form's current state into two text scripts for the table behind the selected
' tree node. CO_sSQL receives a header, one line per checked key checkbox and one line per
' designer field panel, then optional timestamp, row-id and index parts and two closing blocks.
' CO_sSQLExtended receives table-level entries and the per-field property calls. Every text piece
' comes from a VDECompanyNameFromUser lookup, named below by the number that ends its key, so the
' code decides only which pieces appear and in what order. Both scripts are shared form fields and
' are cleared at the start of each full run, so anything that reads them must do so after this
' function returns.
Imports Microsoft.Dexterity.Applications
Imports daltaDex
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

#Region " Extras "
    ''' <summary>
    ''' Builds the table script for the selected tree node. With bExtendedOnly False it returns the column
    ''' script, then the ...3 separator, then the extended-property script. With bExtendedOnly True it returns
    ''' only the extended-property script. It returns "" when no window name resolves or when any
    ''' step in the Try fails. It overwrites the shared CO_sSQL, CO_sSQLExtended and CO_iLastTop
    ''' fields every time it gets past the window check.
    ''' </summary>
    Private Function CO_CreateSQL(Optional ByVal bExtendedOnly As Boolean = False) As String
        ' Set by one of the two branches below. When it ends up empty, the function shows a
        ' message and returns before any shared field is touched.
        Dim sWinName As String
        ' Holds the table name wrapped in fixed lookup pieces. Most later uses strip fragments 27
        ' and 132 again with nested Replace calls, so the scripts mostly carry the bare name.
        Dim sTablename As String
        ' Computed once at the start but read only near the end, where it adds one extra fragment
        ' to the main script.
        Dim bPerson As Boolean

        ' The test is an exact string comparison, so values such as " 2" or "02" also count as
        ' different from "2" and switch the flag on.
        bPerson = (CO_Load_OT_Parm("SY", "40000") <> "2")

        ' The node's Tag is compared with two looked-up values, and it is used directly as the
        ' object key only when it matches neither. And does not short-circuit, so both comparisons
        ' always run. This check and both branches sit before the Try. An error here, such as
        ' reading Tag when no node is selected, is therefore not handled by the Catch below and
        ' reaches the caller.
        If Me.CO_tvElasticWindows.SelectedNode.Tag <> CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner129") And Me.CO_tvElasticWindows.SelectedNode.Tag <> CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner130") Then
            ' The window name is the result of CO_GetGPWindowfromElasticObj for the Tag, converted
            ' to text, with every occurrence of fragment 131 removed. If nothing is left, the
            ' empty check below ends the run.
            sWinName = CO_GetGPWindowfromElasticObj(Me.CO_tvElasticWindows.SelectedNode.Tag).ToString.Replace(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131"), "")
            ' Wrapping the Tag between fragments 27 and 132 lets later code recover it. A Tag of
            ' "X" gives fragment 27 + "X" + fragment 132, and removing both fragments returns "X",
            ' as long as "X" contains neither fragment.
            sTablename = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") + Me.CO_tvElasticWindows.SelectedNode.Tag + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132")
        Else
            ' For the two special Tag values, the window name is looked up from the node's visible
            ' text instead of its Tag.
            sWinName = CO_GetWindowfromTree(Me.CO_tvElasticWindows.SelectedNode.Text)
            ' This name also carries the first tab page's trimmed caption after fragment 97, and
            ' it starts with fragment 133 rather than 27. The later stripping removes only
            ' fragments 27 and 132.
            sTablename = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner133") + sWinName + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner97") + Me.CO_tabControlDemo.TabPages(0).Text.Trim + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132")
        End If
        ' Apart from the Catch, an empty window name is the only early exit. It returns "" and
        ' leaves CO_sSQL, CO_sSQLExtended and CO_iLastTop holding whatever an earlier run left in
        ' them.
        If sWinName = "" Then
            ' The empty If body throws away the message's return value, so the run ends the same
            ' way whatever the user answers.
            If CO_advMessage(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advMessageTitle"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner21"), , , "", Color.Gold, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpConstants4")) Then
            End If
            CO_CreateSQL = ""

            Exit Function
        End If

        Try
            ' The field is shared with the rest of the form and every step below appends to it, so
            ' it must be cleared first or an earlier run's text would remain at the front.
            CO_sSQL = ""

            ' Two fixed header fragments start the script. The user line, time line and table line
            ' follow, each closed with fragment 3.
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner134")
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner135")


            'Gather User Info 
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner22") + Dynamics.Globals.UserName.Value.ToString + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3")
            ' Now.ToString follows the current culture's date and time format, so the same moment
            ' is written differently on machines with different regional settings.
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner23") + Now.ToString + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3")
            ' Adds fragment 3 on its own, between the time line and the table line.
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3")
            ' This is the only place CO_sSQL receives the unstripped table name. Every later
            ' mention of the table in the main script uses the stripped form.
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner24") + sTablename + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3")
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner25")

            ' The property script is rebuilt from nothing on each run. The table-level entries
            ' that depend on no checkbox, tab or combo are written first.
            CO_sSQLExtended = ""

            'Save Window Name
            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner26") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner136")
            ' The same stripped name goes between fragments 28 and 137. Fragment 30 then closes
            ' this group, as it closes each table-level group below.
            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner28") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner137")
            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner30")

            'Get Tab Name
            If Me.CO_tabControlDemo.TabPages(0).ToolTipText.Trim <> "" Then
                CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner31") & Me.CO_tabControlDemo.TabPages(0).ToolTipText.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner138") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner137")
                CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner30")
            End If
            ' Written on every run, unlike the tooltip entry above. The stripped name sits between
            ' fragments 33 and 139.
            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner33") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner139")

            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner35") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner137")
            CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner30")

            'Tab Image
            If Me.CO_cmbTabImage.SelectedIndex > 0 Then
                CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner37") & Me.CO_cmbTabImage.SelectedItem.ToString.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner138") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner137")
                CO_sSQLExtended = CO_sSQLExtended & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner30")
            End If

            'Indexes

            If Me.CO_CheckBox1.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox1.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox1.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If
            If Me.CO_CheckBox2.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox2.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox2.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If
            If Me.CO_CheckBox3.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox3.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox3.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If
            If Me.CO_CheckBox4.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox4.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox4.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If
            If Me.CO_CheckBox5.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox5.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox5.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If
            If Me.CO_CheckBox6.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(Me.CO_CheckBox6.Text, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & CO_RDataType(Me.CO_CheckBox6.Text) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner39")
            End If

            'Gather Control information. This is not required for Inquiry Windows (Receipts, Invoices, SOP Shipment, etc..)
            Dim dtFields As New DataTable
            ' The table declared just above only orders the designer's field panels. Each row
            ' holds a panel's advName and its Top.
            Dim dctrl As DataColumn
            Dim oRow As DataRow
            Dim drV As DataRowView
            Dim aFieldPanel As advPanel
            Dim ctrl As System.Windows.Forms.Control
            Dim i As Integer
            Dim bIsControlType As Boolean
            ' Type.GetType resolves each column's type from a looked-up name. The pair from keys
            ' 40/41 stores the panel name and the pair from 42/43 stores the Top value, as the row
            ' filling below shows.
            dctrl = dtFields.Columns.Add(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner40"), Type.GetType(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner41")))
            dctrl = dtFields.Columns.Add(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner42"), Type.GetType(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner43")))
            ' The loop covers every direct child of the designer panel. With no children it does
            ' not run, the table stays empty, and no designer field reaches either script.
            For i = 0 To Me.CO_panelDesigner.Controls.Count - 1
                ' GetType Is GetType(advPanel) matches the exact type only, so a control whose
                ' class derives from advPanel is not collected.
                If Me.CO_panelDesigner.Controls(i).GetType Is GetType(advPanel) Then
                    aFieldPanel = CType(Me.CO_panelDesigner.Controls(i), advPanel)
                    oRow = dtFields.NewRow()

                    ' A row records only the name and vertical position. The panel itself is found
                    ' again later by matching this name.
                    oRow(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner40")) = aFieldPanel.advName
                    oRow(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner42")) = aFieldPanel.Top
                    dtFields.Rows.Add(oRow)
                End If
            Next
            ' The sort expression comes from key 44. The loop below follows this view rather than
            ' the Controls collection, so this order is the order of field lines and field
            ' properties in both scripts.
            dtFields.DefaultView.Sort = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner44")

            ' Set on every run that reaches this point. Nothing later in this function changes it.
            CO_iLastTop = 200

            ' For each sorted row, the inner loop scans all controls again to find the panel with
            ' that name. With 20 panels and no other controls, that is up to 400 checks.
            For Each drV In dtFields.DefaultView

                ' The loop variable is a plain control, so each control is converted to advPanel
                ' only after the type check below has passed. Controls of other types are skipped.
                For Each ctrl In Me.CO_panelDesigner.Controls
                    If ctrl.GetType Is GetType(advPanel) Then
                        aFieldPanel = CType(ctrl, advPanel)
                        ' Names are compared as stored in the row. If two panels share an advName,
                        ' there are two rows, but each scan stops at the first matching panel that
                        ' has a FieldName. That panel is written twice and the other one never.
                        If aFieldPanel.advName = drV(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner40")) Then
                            ' A panel without a FieldName produces no output, and the scan
                            ' continues to later panels that carry the same name.
                            If aFieldPanel.FieldName IsNot Nothing Then
                                ' Select Case compares ControlType untrimmed, while the property
                                ' checks below trim it first. A type with extra spaces therefore
                                ' gets properties but no field line. A type that matches no Case
                                ' also gets no line, since there is no Case Else.
                                Select Case aFieldPanel.ControlType
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner50")
                                        ' Every Case writes fragment 27, the trimmed FieldName and
                                        ' fragment 47, padded by CO_PadString, then fragment 131
                                        ' and DataType; only the tail differs. This Case and those
                                        ' for keys 53, 56 and 61 add MaxLength between fragments
                                        ' 48 and 49. A MaxLength of 30 gives fragment 48 + "30" +
                                        ' fragment 49.
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner48") & aFieldPanel.MaxLength.ToString().Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner49")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner55")
                                        ' The Cases for keys 55, 58, 77 and 64 end with fragment
                                        ' 52 and write no length.
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner52")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner58")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner52")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner77")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner52")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner53")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner48") & aFieldPanel.MaxLength.ToString().Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner49")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner56")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner48") & aFieldPanel.MaxLength.ToString().Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner49")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner61")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner48") & aFieldPanel.MaxLength.ToString().Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner49")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner64")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner52")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner45")
                                        ' Keys 45 and 60 each end with their own tail, fragment
                                        ' 141 or 142, and write no length.
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner141")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner60")
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner142")
                                    Case CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner62")
                                        ' Key 62 writes the length like the first group but closes
                                        ' with fragment 143 instead of 49.
                                        CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpFunctions8") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27") & aFieldPanel.FieldName.Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner47"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner131") & aFieldPanel.DataType & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner48") & aFieldPanel.MaxLength.ToString().Trim & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner143")
                                End Select
                                ' A Nothing ControlType skips only the type-specific properties;
                                ' the link, tooltip and later checks still run. Each type test
                                ' below is a separate If. They all compare the same trimmed value
                                ' against different keys, so a field gets the properties of
                                ' whichever key it equals.
                                If aFieldPanel.ControlType IsNot Nothing Then
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner45"))
                                    ' Every property call passes the unstripped sTablename, the
                                    ' shared CO_sTableType, the untrimmed FieldName and True, and
                                    ' its result is appended to the property script.
                                    If bIsControlType Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner45"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner8"), CO_sTableType, aFieldPanel.FieldName, True)
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner53"))
                                    If bIsControlType Then
                                        CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner67"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner68"), CO_sTableType, aFieldPanel.FieldName, True)
                                        ' ComboValues is written with every fragment 70 replaced
                                        ' by fragment 71. A Nothing list skips only this entry,
                                        ' not the one written just above.
                                        If aFieldPanel.ComboValues IsNot Nothing Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner69"), aFieldPanel.ComboValues.Replace(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner70"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner71")), CO_sTableType, aFieldPanel.FieldName, True)
                                    End If
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner56"))
                                    If bIsControlType Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner67"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner72"), CO_sTableType, aFieldPanel.FieldName, True)
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner61"))
                                    If bIsControlType Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner67"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner73"), CO_sTableType, aFieldPanel.FieldName, True)
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner77"))
                                    If bIsControlType Then
                                        If aFieldPanel.Format IsNot Nothing Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner78"), aFieldPanel.Format, CO_sTableType, aFieldPanel.FieldName, True)
                                        ' Only a True Scanner reaches this call. CType of True to
                                        ' String gives "True", so that is the only value this
                                        ' entry can carry.
                                        If aFieldPanel.Scanner Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner9"), CType(aFieldPanel.Scanner, String), CO_sTableType, aFieldPanel.FieldName, True)
                                    End If
                                    bIsControlType = (aFieldPanel.ControlType.Trim = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner64"))
                                    If bIsControlType Then
                                        If aFieldPanel.Format IsNot Nothing Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner78"), aFieldPanel.Format, CO_sTableType, aFieldPanel.FieldName, True)
                                    End If
                                End If
                                ' The nested single-line If tests for Nothing before calling Trim,
                                ' so a Nothing link never reaches Trim. A link of only spaces is
                                ' skipped.
                                If aFieldPanel.GPLink IsNot Nothing Then If aFieldPanel.GPLink.Trim <> "" Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner80"), aFieldPanel.GPLink, CO_sTableType, aFieldPanel.FieldName, True)

                                ' The tooltip is written trimmed. Like the link, a tooltip of only
                                ' spaces adds nothing.
                                If aFieldPanel.ToolTip IsNot Nothing Then If aFieldPanel.ToolTip.Trim <> "" Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner81"), aFieldPanel.ToolTip.ToString.Trim, CO_sTableType, aFieldPanel.FieldName, True)

                                ' Only True reaches the call, and True.ToString.ToUpper gives
                                ' "TRUE", so that text is the only value written here.
                                If aFieldPanel.DisplayOnly Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner82"), aFieldPanel.DisplayOnly.ToString.ToUpper.Trim, CO_sTableType, aFieldPanel.FieldName, True)

                                ' Position and size are saved only for panels flagged
                                ' LocationReset whose Width is exactly 1.
                                If aFieldPanel.LocationReset = True Then
                                    If aFieldPanel.Width = 1 Then
                                        ' The value joins Top, Left, Width, Height and Height
                                        ' again, with fragment 84 between each pair. For Top 40,
                                        ' Left 12, Width 1 and Height 20, the numbers appear as
                                        ' 40, 12, 1, 20, 20.
                                        CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner83"), aFieldPanel.Top.ToString.Trim + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner84") + aFieldPanel.Left.ToString.Trim + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner84") + aFieldPanel.Width.ToString.Trim + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner84") + aFieldPanel.Height.ToString.Trim + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner84") + aFieldPanel.Height.ToString.Trim, CO_sTableType, aFieldPanel.FieldName, True)
                                    End If
                                End If

                                ' A Casing equal to the tgpConstants4 value is left out. Any other
                                ' non-Nothing Casing is written trimmed.
                                If aFieldPanel.Casing IsNot Nothing Then If aFieldPanel.Casing <> CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpConstants4") Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner85"), aFieldPanel.Casing.ToString.Trim, CO_sTableType, aFieldPanel.FieldName, True)

                                ' The emptiness check uses the raw value, but the written value is
                                ' trimmed. A DefaultValue of only spaces passes the check and is
                                ' written as an empty string.
                                If aFieldPanel.DefaultValue IsNot Nothing Then If aFieldPanel.DefaultValue <> "" Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner86"), aFieldPanel.DefaultValue.ToString.Trim, CO_sTableType, aFieldPanel.FieldName, True)

                                ' The script text is trimmed and every fragment 88 in it replaced
                                ' by fragment 89 before it is stored as a property.
                                If aFieldPanel.SQLScript IsNot Nothing Then If aFieldPanel.SQLScript <> "" Then CO_sSQLExtended = CO_sSQLExtended + CO_SaveExtendedProperty(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner87"), aFieldPanel.SQLScript.ToString.Trim.Replace(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner88"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner89")), CO_sTableType, aFieldPanel.FieldName, True)
                                ' Exit For leaves only the inner control scan. The outer loop
                                ' moves on to the next sorted row.
                                Exit For
                            End If
                        End If
                    End If
                Next
            Next
            ' These two optional lines start with fragment 90 instead of the tgpFunctions8 prefix
            ' used for the other fields, and they always follow every designer field.
            If Me.CO_chkTimeStamp.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner90") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner91"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner92")
            End If
            If Me.CO_chkRowID.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner90") & CO_PadString(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner93"), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner16")) & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner94")
            End If
            'Create Indexes
            If Me.CO_chkIndexes.Checked Then
                ' The index part begins with fixed fragments and then a name built from the
                ' stripped table name and CheckBox1's caption. That caption is used here even when
                ' CheckBox1 is unchecked.
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner95")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner144") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner97") & Me.CO_CheckBox1.Text & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner145")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner98")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner99")
                ' Each checked box adds its caption between fragments 100 and 101. Unchecked boxes
                ' add nothing, so the entries keep box order with no gaps.
                If Me.CO_CheckBox1.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox1.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                If Me.CO_CheckBox2.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox2.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                If Me.CO_CheckBox3.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox3.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                If Me.CO_CheckBox4.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox4.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                If Me.CO_CheckBox5.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox5.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                If Me.CO_CheckBox6.Checked Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner100") + Me.CO_CheckBox6.Text + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner101")
                ' If the script now ends with the character of fragment 102, exactly one character
                ' is cut: a 150-character script ending in it becomes 149 characters. The same
                ' test runs when no box was checked, against whatever fragment 99 left at the end.
                If Strings.Right(CO_sSQL, 1) = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner102") Then CO_sSQL = Strings.Left(CO_sSQL, Len(CO_sSQL) - 1)

                ' Fragment 103 closes the list. The six fixed fragments after it are added
                ' whenever this part is on, whatever the checkboxes say.
                CO_sSQL = CO_sSQL + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner103")
                'Add Recommended Indexes
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner104")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner105")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner106")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner107")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner108")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner109")
            End If
            ' The flag computed at the start adds its fragment here, between the index part and
            ' the timestamp part.
            If bPerson Then CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner112")
            ' The timestamp checkbox is read a second time. Besides the field line added earlier,
            ' it adds a block that names the stripped table twice.
            If Me.CO_chkTimeStamp.Checked Then
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner113")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner114") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner145")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner116") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner117")
                CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner118")
            End If
            'ADD ROW position Number
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner119") + Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "")
            'ADD Setup to create WINDOW_MAPPING record
            CO_sSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner123") + Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner126")


            ' By now the main script ends with two unconditional blocks, keys 119 and 123, each
            ' carrying the stripped name. The property script gets its leading header with the
            ' stripped name only when it holds more than trailing spaces, as RTrim checks.
            If RTrim(CO_sSQLExtended) <> "" Then
                CO_sSQLExtended = CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner128") & Replace(Replace(sTablename, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner27"), ""), CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner132"), "") & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3") + CO_sSQLExtended
            End If
            ' With bExtendedOnly set, the main script is still built in full and left in CO_sSQL;
            ' only the return value differs.
            If bExtendedOnly Then
                CO_CreateSQL = CO_sSQLExtended
            Else
                ' The two scripts are joined with fragment 3, the same piece that ends each header
                ' line.
                CO_CreateSQL = CO_sSQL & CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner3") & CO_sSQLExtended
            End If
        Catch ex As Exception
            ' Any exception inside the Try shows its message and stack trace, joined by fragment
            ' 6, and the function returns "". CO_sSQL and CO_sSQLExtended keep whatever was
            ' appended before the failure, so they do not match a completed run.
            Dim b As Boolean
            b = CO_advMessage(CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner14") + ex.Message + CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner6") + ex.StackTrace, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_frmElasticDesigner140"), , , "", Color.Gold, CO_advTitaniumGP_TitaniumGP.VDECompanyNameFromUser("CO_advTitaniumGP_tgpConstants4"))
            CO_CreateSQL = ""
            Exit Function
        End Try

    End Function

#End Region
End Class
End Namespace
