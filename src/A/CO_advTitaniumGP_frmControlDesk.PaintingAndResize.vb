' Handles the control desk form's grid painting, resize layout and panel switching. The grid's
' CellPainting handler draws its own look for rows whose module cell holds a fixed padded text.
' The Resize handler places the version label, the home buttons and the button flow panel
' according to the form's height and width. Each navigation button calls CO_PanelsOff, shows one
' panel, sets the caption and brings the version label to the front. CO_TGPUpdate_Verify compares
' a file's version with the running assembly's version and sets an icon to match.
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " Control Desk Properties "

#End Region


#Region " Form Event Handlers "

    ''' <summary>
    ''' Paints columns 0 through 6 of rows whose module cell matches the text as a light blue band,
    ''' drawing only top and bottom grid lines so the row reads as one strip. Any other cell keeps
    ''' default painting because e.Handled stays False.
    ''' </summary>
    Private Sub CO_dgvValidate_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles CO_dgvValidate.CellPainting
        ' Header cells carry index -1, so this empty branch leaves them to default painting and
        ' keeps Rows(-1) from being read.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then

        ElseIf CO_dgvValidate.Rows(e.RowIndex).Cells(CO_C_Sys_Module).Value = "LIC        " AndAlso (e.ColumnIndex >= 0 And e.ColumnIndex <= 6) Then
            Using CO_gridBrush = New SolidBrush(CO_dgvValidate.GridColor), CO_selectedBrush = New SolidBrush(Color.LightBlue), CO_gridPen = New Pen(CO_gridBrush)
                e.Graphics.FillRectangle(CO_selectedBrush, e.CellBounds)

                ' CellBounds.Right and Bottom lie one pixel past the cell, so a cell at Left 0
                ' with width 100 has its last pixel at 99, hence the minus one.
                e.Graphics.DrawLine(CO_gridPen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                e.Graphics.DrawLine(CO_gridPen, e.CellBounds.Left, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Top)
                ' Only column 6 gets a right edge, leaving no vertical lines inside the band.
                If e.ColumnIndex = 6 Then
                    e.Graphics.DrawLine(CO_gridPen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom)
                End If
                ' Only the module cell has its value redrawn, in bold, 2 pixels in from the
                ' top-left corner, because default painting is skipped for the whole band.
                If e.ColumnIndex = CO_C_Sys_Module Then
                    Using CO_boldFont As New Font("Times New Roman", 9, FontStyle.Bold)
                        e.Graphics.DrawString(CStr(e.Value), CO_boldFont, Brushes.Black, e.CellBounds.X + 2, e.CellBounds.Y + 2)
                    End Using
                End If

                ' Without this the grid would paint the cell again over the custom fill and lines.
                e.Handled = True
            End Using
        End If
    End Sub

    Private Sub CO_frmControlDesk_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    ''' <summary>
    ''' The label is hidden first and shown again only when the height is above 700 and the home
    ''' panel is visible. From 525 to 700 its top follows the height, so a height of 600 puts it at
    ''' 520.
    ''' </summary>
    Private Sub CO_frmControlDesk_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Try
            CO_lblVersion.Visible = False
            If Me.Height > 700 Then

                CO_lblVersion.Top = 635
                If CO_pnlHome.Visible = True Then
                    CO_lblVersion.Visible = True
                End If
            ElseIf Me.Height < 525 Then
                CO_lblVersion.Top = 383
            Else

                CO_lblVersion.Top = Me.Height - 80
            End If

            ' Above 900 the button moves from 286 to 345 only if it still sits at 286. From 805 to
            ' 900 it tracks the width, so a width of 850 gives Left 165.
            If Me.Width > 900 Then
                If CO_btnHome1.Left = 286 Then
                    CO_btnHome1.Left = 345
                End If
            ElseIf Me.Width < 805 Then
                CO_btnHome1.Left = 200
            Else
                CO_btnHome1.Left = Me.Width - 685
            End If

            ' From 755 to 910 the width is tracked, so a form width of 850 gives a panel width of
            ' 131. Above 910 the panel only widens from exactly 197 to 236.
            If Me.Width > 910 Then
                If CO_flpButtons.Width = 197 Then
                    CO_flpButtons.Width = 236
                End If
            ElseIf Me.Width < 755 Then
                CO_flpButtons.Width = 151
            Else
                CO_flpButtons.Width = Me.Width - 719
            End If

            ' At 585 or less, a height of 500 gives 315. At 585 the formula yields 400, matching
            ' the fixed value above it.
            If Me.Height > 585 Then
                CO_flpButtons.Height = 400
            Else
                CO_flpButtons.Height = Me.Height - 185
            End If

            ' Only button 2 is checked against button 1. Buttons 2 to 17 are assumed to move
            ' together, so a match on button 2 skips all of them.
            If CO_btnHome2.Left <> CO_btnHome1.Left Then
                CO_btnHome2.Left = CO_btnHome1.Left
                CO_btnHome3.Left = CO_btnHome1.Left
                CO_btnHome4.Left = CO_btnHome1.Left
                CO_btnHome5.Left = CO_btnHome1.Left
                CO_btnHome6.Left = CO_btnHome1.Left
                CO_btnHome7.Left = CO_btnHome1.Left
                CO_btnHome8.Left = CO_btnHome1.Left
                CO_btnHome9.Left = CO_btnHome1.Left
                CO_btnHome10.Left = CO_btnHome1.Left
                CO_btnHome11.Left = CO_btnHome1.Left
                CO_btnHome12.Left = CO_btnHome1.Left
                CO_btnHome13.Left = CO_btnHome1.Left
                CO_btnHome14.Left = CO_btnHome1.Left
                CO_btnHome15.Left = CO_btnHome1.Left
                CO_btnHome16.Left = CO_btnHome1.Left
                CO_btnHome17.Left = CO_btnHome1.Left
            End If


        Catch ex As Exception
            ' Any layout error is dropped and the legacy Err object is reset, so resizing never
            ' raises.
            Err.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the file exists and its version is strictly newer than the running
    ''' assembly's. An equal version sets the security icon and an older one the stop icon. A
    ''' missing file leaves the icon unchanged and returns False.
    ''' </summary>
    Private Function CO_TGPUpdate_Verify(Optional ByVal blnShowMessage As Boolean = False) As Boolean
        Dim blnValid As Boolean
        Dim strFile As String
        Dim verCurrent As Version
        Dim verNew As Version
        Dim clrMessage As Color

        Try
            verCurrent = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            strFile = CO_txtNewDLLLocation.Text.Trim()
            If strFile.EndsWith("\") = False Then
                strFile &= "\"
            End If
            strFile &= ""
            CO_lblNewTGPMsg.Text = ""
            blnValid = False

            If FileIO.FileSystem.FileExists(strFile) Then
                ' The Version constructor throws on a null or badly formed version string, which
                ' sends control to the general catch.
                verNew = New Version(FileVersionInfo.GetVersionInfo(strFile).FileVersion.ToString())
                Select Case verNew.CompareTo(verCurrent)
                    Case 0
                        blnValid = False
                        CO_picNewTGP.Image = My.Resources.tab_icon_security
                    Case 1
                        blnValid = True
                        CO_picNewTGP.Image = My.Resources.tab_icon_accept
                    Case -1
                        blnValid = False
                        CO_picNewTGP.Image = My.Resources.tab_action_stop
                End Select
            Else
                CO_lblNewTGPMsg.Text = ""
            End If

        Catch exNotSupported As NotSupportedException
            blnValid = False
            CO_picNewTGP.Image = My.Resources.tab_action_stop
            CO_lblNewTGPMsg.Text = ""
            If blnShowMessage Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(exNotSupported.Message & "", "", _
                                                          CO_advTitaniumGP_TitaniumGP.CO_cMsgTitle, CO_advTitaniumGP_TitaniumGP.CO_cMsgReg, _
                                                          "", clrMessage, "")
            End If
        Catch ex As Exception
            blnValid = False
            If blnShowMessage Then
                Dim blnResult As Boolean
                blnResult = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "", _
                                                                      CO_advTitaniumGP_TitaniumGP.CO_cMsgTitle, CO_advTitaniumGP_TitaniumGP.CO_cMsgReg, _
                                                                      "", clrMessage, "")
            End If
        Finally
            ' Runs on every path, so no Err state set here outlives the call.
            Err.Clear()
        End Try

        Return blnValid
    End Function

    ''' <summary>
    ''' One handler serves all 17 home buttons. SuspendLayout and ResumeLayout batch the panel swap
    ''' into a single layout pass.
    ''' </summary>
    Private Sub CO_btnHome1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnHome1.Click, _
                                        CO_btnHome2.Click, CO_btnHome3.Click, CO_btnHome5.Click, _
                                        CO_btnHome6.Click, CO_btnHome8.Click, CO_btnHome10.Click, CO_btnHome7.Click, _
                                        CO_btnHome9.Click, CO_btnHome4.Click, CO_btnHome11.Click, CO_btnHome12.Click, _
                                        CO_btnHome13.Click, CO_btnHome14.Click, CO_btnHome15.Click, CO_btnHome16.Click, CO_btnHome17.Click

        Try
            Me.SuspendLayout()

            CO_PanelsOff()
            CO_pnlHome.Visible = True

            Me.Text = "Titanium GP"
            CO_lblVersion.BringToFront()
            ' Home is the only navigation that sets the label visible. The other buttons only
            ' bring it to the front.
            CO_lblVersion.Visible = True


            Me.ResumeLayout()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnUserPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnUserPreferences.Click
        Try
            Me.SuspendLayout()

            CO_PanelsOff()
            CO_pnlUser.Visible = True
            Me.Text = "Titanium GP - User Preferences"
            CO_lblVersion.BringToFront()

            Me.ResumeLayout()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnSystemConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnSystemConfig.Click
        Try
            CO_PanelsOff()
            CO_pnlConfig.Visible = True

            ' The flag is set and the ItemCheck handler attached each time the configuration panel
            ' is shown.
            CO_lvConfigEventsOn = True
            AddHandler CO_lvConfig.ItemCheck, AddressOf CO_lvConfig_ItemCheck

            Me.Text = "Titanium - System Configuration"
            CO_lblVersion.BringToFront()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnFormConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnFormConfig.Click
        Try
            CO_PanelsOff()
            CO_pnlForms.Visible = True
            Me.Text = "Titanium GP - Form Configuration"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnDash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnDash.Click
        Try
            CO_PanelsOff()
            CO_pnlDash.Visible = True
            Me.Text = "Titanium GP - Dashboard"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnSearch.Click
        Try
            CO_PanelsOff()
            CO_pnlSearch.Visible = True
            Me.Text = "Titanium GP - Search"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnNextID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnNextID.Click
        Dim clrMessage As Color

        ' When this flag is True the message is shown and the handler exits before CO_PanelsOff,
        ' so the current panel stays on screen.
        If CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID = True Then
            Dim blnContinue As Boolean
            blnContinue = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please contact the Help Desk to upgrade your system to use this feature.", _
                                                                    "Feature Unavailable", _
                                                                    CO_advTitaniumGP_TitaniumGP.CO_cMsgTitle, CO_advTitaniumGP_TitaniumGP.CO_cMsgReg, _
                                                                    "", clrMessage, "")
            Exit Sub
        End If


        Try
            CO_PanelsOff()

            CO_pnlNextID.Visible = True

            Me.Text = "Titanium GP - Next Sequence ID"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CO_btnCloud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCloud.Click
        Try
            CO_PanelsOff()
            CO_pnlCloud.Visible = True
            Me.Text = "Titanium GP - Cloud Center"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try

    End Sub


#End Region

End Class
End Namespace
